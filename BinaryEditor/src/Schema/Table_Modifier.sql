-- Table_Modifier.db: table locations read from a DHP database (Database Utilities > Fill Database Table).
CREATE TABLE TableLocations (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  OSID INTEGER,
  Table_Name TEXT,
  Table_Description TEXT,
  Start_Position TEXT,
  Multiplier DOUBLE,
  Element_Size INTEGER,
  Unit_Value TEXT,
  Allow_Negatives INTEGER,
  Column_Count INTEGER,
  Column_Header_String TEXT,
  Column_Header_Start INTEGER,
  Column_Header_Step INTEGER,
  Row_Count INTEGER,
  Row_Header_String TEXT,
  Row_Header_Start INTEGER,
  Row_Header_Step INTEGER
);

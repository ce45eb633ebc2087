-- Main database (TTDB.mdb): table definitions, OSID data and the category tree.
-- Text compares and sorts without regard to case, as in Access.
CREATE TABLE TableData (
  [Index] INTEGER PRIMARY KEY AUTOINCREMENT,
  MapNumber INTEGER,
  TableName TEXT COLLATE NOCASE,
  StartPosition TEXT COLLATE NOCASE,
  ElementSize INTEGER,
  Factor DOUBLE,
  Units TEXT COLLATE NOCASE,
  DisplayWholeNumbers INTEGER,
  AllowNegative INTEGER,
  ColumnCount INTEGER,
  ColumnHeaders TEXT,
  RowCount INTEGER,
  RowHeaders TEXT,
  TableDescription TEXT,
  MainCategory TEXT COLLATE NOCASE,
  SubCategory TEXT COLLATE NOCASE,
  OKtoExport INTEGER,
  DateAdded TEXT,
  LastModified TEXT
);

CREATE TABLE OSIDData (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  OSID INTEGER,
  MapNumber INTEGER,
  Application TEXT,
  FlashCRC TEXT,
  OSIDLoc TEXT,
  MBTSLoc TEXT,
  GFSLoc TEXT,
  MAFLoc TEXT,
  VELoc TEXT,
  VERowCount TEXT,
  YearModel TEXT
);

CREATE TABLE CategoryList (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Category TEXT COLLATE NOCASE,
  Subcategory TEXT COLLATE NOCASE,
  Comment TEXT
);

INSERT INTO CategoryList (Category, Subcategory) VALUES
  ('Accessories', 'Fans'), ('Accessories', 'IAC'), ('Accessories', 'A/C'), ('Accessories', 'ALT'), ('Accessories', 'EGR'),
  ('Fuel', 'Fuel Pump'), ('Fuel', 'Base Fueling'), ('Fuel', 'PE'), ('Fuel', 'MAP'), ('Fuel', 'MAF'), ('Fuel', 'Fuel Injector'),
  ('Fuel', 'Startup'), ('Fuel', 'Open Loop & Closed Loop'), ('Fuel', 'Acceleration Enrichment'),
  ('Fuel', 'Deceleration Enleanment'), ('Fuel', 'Diagnostics'),
  ('Spark', 'Base Timing'), ('Spark', 'Knock Sensor'), ('Spark', 'Speed/Timing Limiter'), ('Spark', 'Decel Modifiers'),
  ('Spark', 'Dwell Modifiers'), ('Spark', 'Misfire'), ('Spark', 'Diagnostics'),
  ('Transmission', 'Gear Ratio'), ('Transmission', 'Shift Switch'), ('Transmission', 'Shift Point - Cruise'),
  ('Transmission', 'Shift Point - Hot'), ('Transmission', 'Shift Point - Normal'),
  ('Transmission', 'Shift Point - Performance'), ('Transmission', 'Shift Point - Urban'), ('Transmission', 'Shift Time'),
  ('Transmission', 'Shift Pressure'), ('Transmission', 'TCC'), ('Transmission', 'Diagnostics'),
  ('Supercharger', 'Boost Control'),
  ('Torque Management', 'Fuel'), ('Torque Management', 'Spark'), ('Torque Management', 'Transmission'),
  ('Diagnostics', 'Main'),
  ('Uncatagorized', 'Main');

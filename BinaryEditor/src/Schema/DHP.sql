-- DHP database (*.dbf): operating systems and their calibration parameters, read by the imports.
-- The program reads OSData and CalParameters by column position too; FieldN columns hold the
-- places it does not read.
CREATE TABLE OSData (
  intOSDataID INTEGER PRIMARY KEY AUTOINCREMENT,
  intDevID INTEGER,
  strVinMake TEXT,
  strVinModel TEXT,
  chrVinEngine TEXT,
  intPCMID INTEGER,
  Field6 TEXT,
  Field7 TEXT,
  Field8 TEXT,
  chrVinYear TEXT
);

CREATE TABLE CalParameters (
  intCalParameterID INTEGER PRIMARY KEY AUTOINCREMENT,
  intDevID INTEGER,
  txtCalParameterTitle TEXT,
  txtCalParameterDescription TEXT,
  Field4 TEXT,
  intCalCategory INTEGER,
  intCalSubCategory INTEGER,
  Field7 TEXT,
  dblCalMinValue DOUBLE,
  Field9 TEXT,
  dblCalIncrementValue DOUBLE,
  Field11 TEXT,
  intColumnCount INTEGER,
  txtColumnLabel TEXT,
  intRowCount INTEGER,
  txtRowLabel TEXT,
  Field16 TEXT,
  Field17 TEXT,
  txtHexAddress TEXT,
  txtUnits TEXT,
  intLength INTEGER,
  Field21 TEXT,
  Field22 TEXT
);

CREATE TABLE CalCategories (
  intCalCategoryID INTEGER PRIMARY KEY AUTOINCREMENT,
  txtCalCategory TEXT
);

CREATE TABLE CalSubCategories (
  intCalSubCategoryID INTEGER PRIMARY KEY AUTOINCREMENT,
  txtCalSubCategory TEXT
);

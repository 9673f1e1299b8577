-- LOGS.mdb (error log in DataPath, written by clsExceptionHandler) for a new installation; column types as in ClientDB09A.sql (LONGTEXT for memo).
CREATE TABLE BugLog (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  ODate DATETIME,
  Product TEXT(50) COLLATE NOCASE,
  Version TEXT(50) COLLATE NOCASE,
  Bug TEXT(255) COLLATE NOCASE,
  Details LONGTEXT COLLATE NOCASE
);

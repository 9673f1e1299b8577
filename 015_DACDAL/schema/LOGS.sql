-- LOGS.mdb (error log in DataPath, written by clsExceptionHandler) for a new installation; Jet-style column types as in ClientDB09A.sql.
CREATE TABLE BugLog (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  ODate DATETIME,
  Product TEXT(50) COLLATE NOCASE,
  Version TEXT(50) COLLATE NOCASE,
  Bug TEXT(255) COLLATE NOCASE,
  Details MEMO COLLATE NOCASE
);

-- pscorporationV3.mdb, the Corporation Tax product's database from 2015 (beside pscorporation.mdb in CT\Paths\taxData),
-- which the program opens at its start, as 001 reads it outside that product's own import: a company's job status and
-- accounting period (clsProgramTAX.GetCTServiceStatus). Column types as in ClientDB09A.sql.

CREATE TABLE HEAD_CM (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT
);

CREATE TABLE HEAD_SERVICE (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  CM_ID LONG,
  Service_RepID TEXT(255) COLLATE NOCASE,
  STATUS LONG,
  AP_FROM TEXT(50) COLLATE NOCASE,
  AP_TO TEXT(50) COLLATE NOCASE
);

-- pscorporationV3.mdb, the Corporation Tax product's database from 2015 (beside pscorporation.mdb in CT\Paths\taxData),
-- which the program opens at its start, as 001 reads and writes it outside that product's own import: a company's job
-- status and accounting period (clsProgramTAX.GetCTServiceStatus, clsProgramCT.GetServiceStatus), the returns counted
-- against the CT licence (clsProgramCT.CheckLicense) and the company details kept in step with the client
-- (clsProgramCT.UpdateV3Head_CM). Column types as in ClientDB09A.sql.

CREATE TABLE HEAD_CM (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  REPID TEXT(255) COLLATE NOCASE,
  Company_Name TEXT(255) COLLATE NOCASE,
  Company_RegNo TEXT(50) COLLATE NOCASE,
  Add_2 TEXT(255) COLLATE NOCASE,
  Add_3 TEXT(255) COLLATE NOCASE,
  Add_4 TEXT(255) COLLATE NOCASE,
  Add_5 TEXT(255) COLLATE NOCASE,
  Postcode TEXT(50) COLLATE NOCASE,
  Client_ID TEXT(50) COLLATE NOCASE,
  REFERENCE TEXT(50) COLLATE NOCASE
);

CREATE TABLE HEAD_SERVICE (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  CM_ID LONG,
  Service_RepID TEXT(255) COLLATE NOCASE,
  STATUS LONG,
  AP_FROM DATETIME,
  AP_TO DATETIME,
  DateCreated DATETIME
);

-- pscorporation.mdb, the Corporation Tax product's database to 2015 (another product of the suite, in CT\Paths\taxData),
-- which the program opens at its start, as 001 reads and writes it outside that product's own import: a company's job
-- status and period (clsProgramTAX.GetCTServiceStatus), its archive flag (clsArchive), and the return a CT600 job
-- creates, with its licence count (clsProgramCT). Column types as in ClientDB09A.sql.

CREATE TABLE COMPANY (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  REPID TEXT(255) COLLATE NOCASE,
  STATUS LONG,
  Period_From DATETIME,
  Period_To DATETIME,
  YEARENDED YESNO DEFAULT 0,
  Company_Name TEXT(255) COLLATE NOCASE,
  COMPANY_REGNO TEXT(50) COLLATE NOCASE,
  Add_2 TEXT(255) COLLATE NOCASE,
  Add_3 TEXT(255) COLLATE NOCASE,
  Add_4 TEXT(255) COLLATE NOCASE,
  Add_5 TEXT(255) COLLATE NOCASE,
  Postcode TEXT(50) COLLATE NOCASE,
  YEAR1 LONG,
  YEAR2 LONG,
  CT600FULL YESNO DEFAULT 0,
  Client_ID TEXT(50) COLLATE NOCASE,
  DateCreated DATETIME,
  PartCreate YESNO DEFAULT 0,
  Comp_Type LONG,
  REFERENCE TEXT(50) COLLATE NOCASE,
  Split_YearRef TEXT(50) COLLATE NOCASE
);

-- The return's first page, full (periods from 1 April 2015 and full returns) or short; PERSONNO is COMPANY.RefNo.
CREATE TABLE [_600FL_1] (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  PERSONNO LONG,
  Company_Name TEXT(255) COLLATE NOCASE,
  Company_RegNo TEXT(50) COLLATE NOCASE,
  Comp_Type LONG,
  Add_2 TEXT(255) COLLATE NOCASE,
  Add_3 TEXT(255) COLLATE NOCASE,
  Add_4 TEXT(255) COLLATE NOCASE,
  Add_5 TEXT(255) COLLATE NOCASE,
  Postcode TEXT(50) COLLATE NOCASE,
  PERIOD_FROM DATETIME,
  PERIOD_TO DATETIME,
  REFERENCE TEXT(50) COLLATE NOCASE
);

CREATE TABLE [_600ST_1] (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  PERSONNO LONG,
  Company_Name TEXT(255) COLLATE NOCASE,
  Company_RegNo TEXT(50) COLLATE NOCASE,
  Comp_Type LONG,
  Add_2 TEXT(255) COLLATE NOCASE,
  Add_3 TEXT(255) COLLATE NOCASE,
  Add_4 TEXT(255) COLLATE NOCASE,
  Add_5 TEXT(255) COLLATE NOCASE,
  Postcode TEXT(50) COLLATE NOCASE,
  PERIOD_FROM DATETIME,
  PERIOD_TO DATETIME,
  REFERENCE TEXT(50) COLLATE NOCASE
);

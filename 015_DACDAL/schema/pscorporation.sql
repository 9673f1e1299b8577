-- pscorporation.mdb, the Corporation Tax product's database to 2015 (another product of the suite, in CT\Paths\taxData),
-- which the program opens at its start, as 001 reads it outside that product's own import: a company's job status and
-- period (clsProgramTAX.GetCTServiceStatus) and its archive flag (clsArchive). Column types as in ClientDB09A.sql.

CREATE TABLE COMPANY (
  RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
  REPID TEXT(255) COLLATE NOCASE,
  STATUS LONG,
  Period_From TEXT(50) COLLATE NOCASE,
  Period_To TEXT(50) COLLATE NOCASE,
  YEARENDED YESNO DEFAULT 0
);

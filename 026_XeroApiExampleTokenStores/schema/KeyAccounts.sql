-- KeyAccounts.mdb (the Accounts Production database in AP 2010 DataPath) as the Xero token store reads it: the
-- client's Xero links (Type 7), which it reads and updates. The store makes its tokens table itself.
-- As 001 reads and writes it (clsProgramAP): the company and accounts period an Accounts Production job creates, its
-- two extra tables, and the periods counted against the licence and read for the job's status.

CREATE TABLE ImportLink (
  CompGUID TEXT(255) COLLATE NOCASE,
  [Type] LONG,
  XeroGUID TEXT(255) COLLATE NOCASE,
  XeroComp TEXT(255) COLLATE NOCASE
);

CREATE TABLE SYS_COMPANY (
  Refno INTEGER PRIMARY KEY AUTOINCREMENT,
  TypeOfACC LONG,
  Company_Name TEXT(255) COLLATE NOCASE,
  Address1 TEXT(50) COLLATE NOCASE,
  Address2 TEXT(50) COLLATE NOCASE,
  Address3 TEXT(50) COLLATE NOCASE,
  Address4 TEXT(50) COLLATE NOCASE,
  Postcode TEXT(50) COLLATE NOCASE,
  Start_Date DATETIME,
  Finish_Date DATETIME,
  VAT TEXT(50) COLLATE NOCASE,
  Status LONG,
  Date_Created DATETIME,
  Registered_No TEXT(50) COLLATE NOCASE,
  RegAddress1 TEXT(50) COLLATE NOCASE,
  RegAddress2 TEXT(50) COLLATE NOCASE,
  RegAddress3 TEXT(50) COLLATE NOCASE,
  RegAddress4 TEXT(50) COLLATE NOCASE,
  RegPostcode TEXT(50) COLLATE NOCASE,
  UseRegisterdAdd YESNO DEFAULT 0,
  Corporate YESNO DEFAULT 0,
  LocationReg TEXT(255) COLLATE NOCASE,
  Nationality LONG,
  Archive YESNO DEFAULT 0
);

CREATE TABLE SYS_COMPANYEXTRA (
  Refno INTEGER PRIMARY KEY AUTOINCREMENT,
  COMP_ID LONG,
  FRSSE LONG,
  ClientID TEXT(50) COLLATE NOCASE,
  REPID TEXT(255) COLLATE NOCASE,
  PartCreate YESNO DEFAULT 0,
  PMTypeChange YESNO DEFAULT 0
);

CREATE TABLE SYS_COMPANYEXTRA1 (
  Refno INTEGER PRIMARY KEY AUTOINCREMENT,
  Comp_ID LONG,
  Guarantee LONG,
  CharRegNo TEXT(50) COLLATE NOCASE,
  CharTru YESNO DEFAULT 0,
  Dormant YESNO DEFAULT 0
);

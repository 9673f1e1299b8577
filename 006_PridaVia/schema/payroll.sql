-- The tables of a payroll company database that Lanviria Communications (006) and its libraries
-- (013, 014) read and write, with the columns they use. SQLite DDL with the Access (Jet) types of
-- the original database as the OleDb stand-in reads them (text compared without case); the
-- database file keeps its .mdb name.

CREATE TABLE SYS_COMPANY (
    Refno INTEGER PRIMARY KEY AUTOINCREMENT,
    Company_Name TEXT(100) COLLATE NOCASE,
    Address1 TEXT(50) COLLATE NOCASE,
    Address2 TEXT(50) COLLATE NOCASE,
    Address3 TEXT(50) COLLATE NOCASE,
    Address4 TEXT(50) COLLATE NOCASE,
    Postcode TEXT(10) COLLATE NOCASE,
    TelNo TEXT(30) COLLATE NOCASE,
    FaxNo TEXT(30) COLLATE NOCASE,
    RepID TEXT(50) COLLATE NOCASE,
    serial_no TEXT(50) COLLATE NOCASE,
    ContactTitle TEXT(20) COLLATE NOCASE,
    ContactForename TEXT(50) COLLATE NOCASE,
    ContactSurname TEXT(50) COLLATE NOCASE,
    AEStagingDate DATETIME,
    AEDefer YESNO DEFAULT 0,
    AEDeferDate DATETIME,
    DOCXSAVELOCATION TEXT(255) COLLATE NOCASE
);

CREATE TABLE PAY_PENSIONS (
    REFNO INTEGER PRIMARY KEY AUTOINCREMENT,
    NAME TEXT(100) COLLATE NOCASE
);

-- An empty address line is '' (the letters read the address lines as text).
CREATE TABLE PAY_EMPLOYEE (
    Refno INTEGER PRIMARY KEY AUTOINCREMENT,
    Employee_ID TEXT(20) COLLATE NOCASE,
    DEPT TEXT(10) COLLATE NOCASE,
    TITLE TEXT(20) COLLATE NOCASE,
    FORENAME TEXT(50) COLLATE NOCASE,
    SURNAME TEXT(50) COLLATE NOCASE,
    ADDRESS1 TEXT(50) COLLATE NOCASE DEFAULT '',
    ADDRESS2 TEXT(50) COLLATE NOCASE DEFAULT '',
    ADDRESS3 TEXT(50) COLLATE NOCASE DEFAULT '',
    ADDRESS4 TEXT(50) COLLATE NOCASE DEFAULT '',
    POSTCODE TEXT(10) COLLATE NOCASE DEFAULT '',
    DOB DATETIME,
    AESTATUS LONG DEFAULT 0,
    AEASSESMENTDATE DATETIME,
    DeferDate DATETIME,
    PENSIONLINK LONG,
    AENotificationSent LONG DEFAULT 0
);

-- Lookup lists; TYPE 'DP' holds the departments (CODE as PAY_EMPLOYEE.DEPT, DESC as shown).
CREATE TABLE SYS_LOOKUP (
    RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
    [TYPE] TEXT(2) COLLATE NOCASE,
    CODE TEXT(10) COLLATE NOCASE,
    [DESC] TEXT(50) COLLATE NOCASE
);

-- The employees the payroll program picked for the letters, in its order.
CREATE TABLE TEMP_TABLE (
    Refno INTEGER PRIMARY KEY AUTOINCREMENT,
    Employee_ID TEXT(20) COLLATE NOCASE
);

-- One row for each document made for an employee.
CREATE TABLE sys_DocumentTrace (
    RefNo INTEGER PRIMARY KEY AUTOINCREMENT,
    Emp_RefNo LONG,
    Template TEXT(255) COLLATE NOCASE,
    DateCreated DATETIME,
    CreatedBy TEXT(50) COLLATE NOCASE,
    Location TEXT(255) COLLATE NOCASE,
    StageNumber LONG,
    StageText TEXT(50) COLLATE NOCASE,
    FileName TEXT(255) COLLATE NOCASE
);

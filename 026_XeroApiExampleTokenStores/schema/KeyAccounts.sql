-- KeyAccounts.mdb (the Accounts Production database in AP 2010 DataPath) as the Xero token store reads it: the
-- client's Xero links (Type 7), which it reads and updates. The store makes its tokens table itself.

CREATE TABLE ImportLink (
  CompGUID TEXT(255) COLLATE NOCASE,
  [Type] LONG,
  XeroGUID TEXT(255) COLLATE NOCASE,
  XeroComp TEXT(255) COLLATE NOCASE
);

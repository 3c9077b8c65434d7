-- User log database (pmsur10.accdb).
CREATE TABLE invmaxno (
  IType TEXT COLLATE NOCASE,
  Sno TEXT COLLATE NOCASE,
  PRIMARY KEY (IType)
);
CREATE TABLE Userlog (
  UserLogNumber NUMERIC,
  UserName TEXT COLLATE NOCASE,
  Udate DATETIME,
  Utime DATETIME,
  Rtype TEXT COLLATE NOCASE,
  Recno TEXT COLLATE NOCASE,
  Cname TEXT COLLATE NOCASE,
  ValueText TEXT COLLATE NOCASE,
  EntryMode NUMERIC,
  RemarksStyle NUMERIC
);
CREATE TABLE userlogproduct (
  UserLogNumber NUMERIC,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Rate NUMERIC,
  Discount NUMERIC,
  [Action] NUMERIC,
  ProductPos NUMERIC
);

-- Schema of WCORG.mdb, the list of companies and the auditors they share (SQLite, read through the
-- OleDb stand-in in stubs/OleDb). Text compares without case as in Jet; number columns default to
-- 0 as Jet's do; AutoNumber ids are INTEGER PRIMARY KEY AUTOINCREMENT.

-- One row per company; the company's own data is in Database\Comp<CompanyID>.mdb.
CREATE TABLE Organisation (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    CompanyID INT DEFAULT 0,
    CompanyName TEXT COLLATE NOCASE,
    Flag_N1 INT DEFAULT 0,
    Flag_N2 INT DEFAULT 0,
    Flag_C1 TEXT COLLATE NOCASE,
    Flag_C2 TEXT COLLATE NOCASE,
    Del_Flag INT DEFAULT 0
);

CREATE TABLE AuditMas (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    AuditID INT DEFAULT 0,
    AuditFirm TEXT COLLATE NOCASE,
    AuditorReportName TEXT COLLATE NOCASE,
    AddLine1 TEXT COLLATE NOCASE,
    AddLine2 TEXT COLLATE NOCASE,
    City TEXT COLLATE NOCASE,
    StateCode INT DEFAULT 0,
    StateName TEXT COLLATE NOCASE,
    CountryCode INT DEFAULT 0,
    CountryName TEXT COLLATE NOCASE,
    PIN TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Phone TEXT COLLATE NOCASE,
    MembershipNum TEXT COLLATE NOCASE,
    AccountNumber TEXT COLLATE NOCASE,
    Flag_Del INT DEFAULT 0
);

-- The auditor of each company.
CREATE TABLE AuditLinking (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    AuditID INT DEFAULT 0,
    compID INT DEFAULT 0
);

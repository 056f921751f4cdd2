-- Schema of Template.mdb, the company template that a new company copies to Comp<N>.mdb (SQLite,
-- read through the OleDb stand-in in stubs/OleDb). Text compares without case as in Jet; number
-- columns default to 0 as Jet's do; AutoNumber ids are INTEGER PRIMARY KEY AUTOINCREMENT.

-- The taxonomy: the element tree shown and tagged (MasterTreeCalNew), the original tree that
-- element details are looked up in (MasterTree), a pristine copy (MasterTreeTemplate) and the
-- calculation tree (CalculationTree). PatentID is the parent's Id (0 for the root), Path the Ids
-- from the root down to the element ("\1\30\42"), Extra3 the statement letter of a root child
-- (B, BS, BN, C, I, IN, N) or SubItem, TagWeitht the calculation weight.
CREATE TABLE MasterTreeCalNew (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    PatentID INT DEFAULT 0,
    Depth INT DEFAULT 0,
    TagOrder INT DEFAULT 0,
    Name TEXT COLLATE NOCASE,
    ActualName TEXT COLLATE NOCASE,
    Definition TEXT COLLATE NOCASE,
    TagType TEXT COLLATE NOCASE,
    TagWeitht TEXT COLLATE NOCASE,
    Extra1 TEXT COLLATE NOCASE,
    Extra2 TEXT COLLATE NOCASE,
    Extra3 TEXT COLLATE NOCASE,
    DataType TEXT COLLATE NOCASE,
    PeriodType TEXT COLLATE NOCASE,
    Balance TEXT COLLATE NOCASE,
    ItemType TEXT COLLATE NOCASE,
    Mandatory TEXT COLLATE NOCASE,
    NameSpace TEXT COLLATE NOCASE,
    Path TEXT COLLATE NOCASE,
    Type TEXT COLLATE NOCASE,
    ScheduleOf INT DEFAULT 0
);
CREATE TABLE MasterTree (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    PatentID INT DEFAULT 0,
    Depth INT DEFAULT 0,
    TagOrder INT DEFAULT 0,
    Name TEXT COLLATE NOCASE,
    ActualName TEXT COLLATE NOCASE,
    Definition TEXT COLLATE NOCASE,
    TagType TEXT COLLATE NOCASE,
    TagWeitht TEXT COLLATE NOCASE,
    Extra1 TEXT COLLATE NOCASE,
    Extra2 TEXT COLLATE NOCASE,
    Extra3 TEXT COLLATE NOCASE,
    DataType TEXT COLLATE NOCASE,
    PeriodType TEXT COLLATE NOCASE,
    Balance TEXT COLLATE NOCASE,
    ItemType TEXT COLLATE NOCASE,
    Mandatory TEXT COLLATE NOCASE,
    NameSpace TEXT COLLATE NOCASE,
    Path TEXT COLLATE NOCASE,
    Type TEXT COLLATE NOCASE,
    ScheduleOf INT DEFAULT 0
);
CREATE TABLE MasterTreeTemplate (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    PatentID INT DEFAULT 0,
    Depth INT DEFAULT 0,
    TagOrder INT DEFAULT 0,
    Name TEXT COLLATE NOCASE,
    ActualName TEXT COLLATE NOCASE,
    Definition TEXT COLLATE NOCASE,
    TagType TEXT COLLATE NOCASE,
    TagWeitht TEXT COLLATE NOCASE,
    Extra1 TEXT COLLATE NOCASE,
    Extra2 TEXT COLLATE NOCASE,
    Extra3 TEXT COLLATE NOCASE,
    DataType TEXT COLLATE NOCASE,
    PeriodType TEXT COLLATE NOCASE,
    Balance TEXT COLLATE NOCASE,
    ItemType TEXT COLLATE NOCASE,
    Mandatory TEXT COLLATE NOCASE,
    NameSpace TEXT COLLATE NOCASE,
    Path TEXT COLLATE NOCASE,
    Type TEXT COLLATE NOCASE,
    ScheduleOf INT DEFAULT 0
);
CREATE TABLE CalculationTree (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    PatentID INT DEFAULT 0,
    Depth INT DEFAULT 0,
    TagOrder INT DEFAULT 0,
    Name TEXT COLLATE NOCASE,
    ActualName TEXT COLLATE NOCASE,
    Definition TEXT COLLATE NOCASE,
    TagType TEXT COLLATE NOCASE,
    TagWeitht TEXT COLLATE NOCASE,
    Extra1 TEXT COLLATE NOCASE,
    Extra2 TEXT COLLATE NOCASE,
    Extra3 TEXT COLLATE NOCASE,
    DataType TEXT COLLATE NOCASE,
    PeriodType TEXT COLLATE NOCASE,
    Balance TEXT COLLATE NOCASE,
    ItemType TEXT COLLATE NOCASE,
    Mandatory TEXT COLLATE NOCASE,
    NameSpace TEXT COLLATE NOCASE,
    Path TEXT COLLATE NOCASE,
    Type TEXT COLLATE NOCASE,
    ScheduleOf INT DEFAULT 0
);

-- Amounts tagged from the worksheet for the current and the previous year.
CREATE TABLE LinkedAmount (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    LinkId INT DEFAULT 0,
    Amount1 DOUBLE DEFAULT 0,
    Relation1 TEXT COLLATE NOCASE,
    LabelName TEXT COLLATE NOCASE,
    LabelRelation TEXT COLLATE NOCASE,
    FlagN1 TEXT COLLATE NOCASE
);
CREATE TABLE PreviousLinkedAmount (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    LinkId INT DEFAULT 0,
    Amount1 DOUBLE DEFAULT 0,
    Relation1 TEXT COLLATE NOCASE,
    LabelName TEXT COLLATE NOCASE,
    LabelRelation TEXT COLLATE NOCASE,
    FlagN1 TEXT COLLATE NOCASE
);

-- Text, dates and tuple rows of the notes; SubTupleID stays Null unless the row is a sub-tuple's.
CREATE TABLE NotesToAccount (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    LinkId INT DEFAULT 0,
    ParentTupleID INT DEFAULT 0,
    SubTupleID INT,
    GroupId INT DEFAULT 0,
    TagName TEXT COLLATE NOCASE,
    Data TEXT COLLATE NOCASE,
    HTMLofString TEXT COLLATE NOCASE,
    Flag1 INT DEFAULT 0
);

CREATE TABLE CompanyMas (
    Id INT DEFAULT 0,
    CompanyName TEXT COLLATE NOCASE,
    CIN TEXT COLLATE NOCASE,
    CompanyPAN TEXT COLLATE NOCASE,
    AddLine1 TEXT COLLATE NOCASE,
    AddLine2 TEXT COLLATE NOCASE,
    City TEXT COLLATE NOCASE,
    District TEXT COLLATE NOCASE,
    State TEXT COLLATE NOCASE,
    Country TEXT COLLATE NOCASE,
    PIN TEXT COLLATE NOCASE,
    StateCode INT DEFAULT 0,
    CountryCode INT DEFAULT 0,
    CompType INT DEFAULT 0,
    PsNominalValue DOUBLE DEFAULT 0,
    SubsidiaryAvail INT DEFAULT 0,
    CompanyListed INT DEFAULT 0,
    HoldingCompany INT DEFAULT 0,
    RelatedParty INT DEFAULT 0,
    SubsidiaryCompany INT DEFAULT 0,
    NatureOfReport TEXT COLLATE NOCASE,
    TypeOfIncomeStatement TEXT COLLATE NOCASE,
    TypeOfBalanceSheet TEXT COLLATE NOCASE,
    TypeOfCashFlow TEXT COLLATE NOCASE,
    LevelOfRounding INT DEFAULT 0,
    Flag_N1 INT DEFAULT 0,
    Flag_N2 INT DEFAULT 0,
    Flag_N3 INT DEFAULT 0,
    Flag_N4 INT DEFAULT 0,
    Flag_N5 INT DEFAULT 0,
    Flag_N6 INT DEFAULT 0,
    Flag_C1 TEXT COLLATE NOCASE,
    Flag_C2 TEXT COLLATE NOCASE
);

CREATE TABLE Users (
    UserName TEXT COLLATE NOCASE,
    UserPassword TEXT COLLATE NOCASE,
    DisplayUserName TEXT COLLATE NOCASE,
    Flag_N1 INT DEFAULT 0,
    Flag_N2 INT DEFAULT 0,
    Flag_C1 TEXT COLLATE NOCASE,
    Flag_C2 TEXT COLLATE NOCASE
);

-- Designation holds a DesignationMas.DesignationCode, DOB a number from DateTimeToNumber, Flag4 1
-- when the director is deleted.
CREATE TABLE DirectorMas (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    DIN TEXT COLLATE NOCASE,
    FName TEXT COLLATE NOCASE,
    MName TEXT COLLATE NOCASE,
    LName TEXT COLLATE NOCASE,
    Designation INT DEFAULT 0,
    Gender TEXT COLLATE NOCASE,
    DOB DOUBLE DEFAULT 0,
    PAN TEXT COLLATE NOCASE,
    PassPortNo TEXT COLLATE NOCASE,
    AddLine1 TEXT COLLATE NOCASE,
    AddLine2 TEXT COLLATE NOCASE,
    City TEXT COLLATE NOCASE,
    DistrictName TEXT COLLATE NOCASE,
    State TEXT COLLATE NOCASE,
    Country TEXT COLLATE NOCASE,
    PINCode TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Phone TEXT COLLATE NOCASE,
    CityCode INT DEFAULT 0,
    DistrictCode INT DEFAULT 0,
    StateCode INT DEFAULT 0,
    CountryCode INT DEFAULT 0,
    Flag4 INT DEFAULT 0,
    Flag_N1 INT DEFAULT 0,
    Flag_N2 INT DEFAULT 0,
    Flag_N3 INT DEFAULT 0,
    Flag_N4 INT DEFAULT 0,
    Flag_N5 INT DEFAULT 0,
    Flag_N6 INT DEFAULT 0,
    Flag_C1 TEXT COLLATE NOCASE,
    Flag_C2 TEXT COLLATE NOCASE,
    Flag_C3 TEXT COLLATE NOCASE,
    Flag_C4 TEXT COLLATE NOCASE,
    Flag_C5 TEXT COLLATE NOCASE,
    Flag_C6 TEXT COLLATE NOCASE
);

CREATE TABLE DesignationMas (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Designation TEXT COLLATE NOCASE,
    DesignationCode INT DEFAULT 0
);

CREATE TABLE Countrymas (
    CountryCode INT DEFAULT 0,
    CountryName TEXT COLLATE NOCASE
);

CREATE TABLE StateMas (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    State TEXT COLLATE NOCASE,
    StateCode INT DEFAULT 0
);

-- The worksheet columns that tagging fills in by itself.
CREATE TABLE AutoFill (
    LabelCol INT DEFAULT 0,
    AfterRow INT DEFAULT 0,
    AfterCol INT DEFAULT 0,
    AutoFillFlag INT DEFAULT 0
);

-- Running-time counters written by the main window.
CREATE TABLE CpyErrors (
    CF TEXT COLLATE NOCASE,
    TRT TEXT COLLATE NOCASE,
    ST TEXT COLLATE NOCASE
);

-- The fixed-assets schedule edited in its own grid.
CREATE TABLE FixedAssets (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Name TEXT COLLATE NOCASE,
    Flag1 DOUBLE DEFAULT 0,
    Flag2 DOUBLE DEFAULT 0,
    Flag3 TEXT COLLATE NOCASE,
    Flag4 DOUBLE DEFAULT 0
);

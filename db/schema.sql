-- The work group's database: every table and column that the program's SQL and its DataRow
-- reads name. The data server creates one SQLite database per work group from this file.
--
-- Types: INT reads back as Integer, INTEGER as Long, DOUBLE as Double, TEXT as String,
-- DATETIME as Date, BOOLEAN as Boolean, TINYINT as Byte (DataDestTypeID: frmDataDest's type
-- list holds Byte values). JobNo and ProjectNumber are auto-numbers; the program numbers all
-- other keys itself. A saved DataSet needs the key of its table (see UpdateData).
-- WITHOUT ROWID makes SQLite refuse a row without its key, as the work group's database does.

CREATE TABLE Jobs (
    JobNo INTEGER PRIMARY KEY AUTOINCREMENT,
    JobTypeID INT,             -- frmActiveJobCard labels column 1 "Job Type": keep it second
    JobStatus TEXT,
    PremiseID TEXT,
    ImportDefNo INT,
    ReqDate DATETIME,
    IssuedBy TEXT,
    IssueDate DATETIME,
    AssignedTo TEXT,
    AssignedDate DATETIME,
    DoneBy TEXT,
    StartDate DATETIME,
    CompleteDate DATETIME,
    MobileGPS TEXT,
    SyncFlag INT,
    NextJobNo INT,
    PrevJobNo INT,
    AccountNo TEXT,
    ClientName TEXT,
    Address TEXT,
    UnitNo TEXT,
    Building TEXT,
    StreetNo TEXT,
    Street TEXT,
    Suburb TEXT,
    latitude DOUBLE,
    longitude DOUBLE,
    TelNo TEXT,
    CellNo TEXT,
    email TEXT,
    Request TEXT,
    RequestBy TEXT,
    JobInfo TEXT
);

CREATE TABLE JobTypes (
    JobTypeID INT PRIMARY KEY,
    JobType TEXT,
    JobMinutes INT,
    IsFieldTask BOOLEAN,
    SMStemplate TEXT,
    Emailtemplate TEXT,
    Lettertemplate TEXT,
    DefaultDelay INT,
    Xpos INT,
    Ypos INT
) WITHOUT ROWID;

CREATE TABLE JobTemplates (
    JobTypeID INT,
    HeaderID INT,
    InfoHeader TEXT,
    PageNo INT,
    RankNo INT,
    InputboxType TEXT,
    PRIMARY KEY (JobTypeID, HeaderID)
) WITHOUT ROWID;

CREATE TABLE InfoOptions (
    JobTypeID INT,
    HeaderID INT,
    OptionID INT,
    InfoOption TEXT,
    RankNo INT,
    PRIMARY KEY (JobTypeID, HeaderID, OptionID)
) WITHOUT ROWID;

CREATE TABLE Pagerules (
    JobTypeID INT,
    FromPage INT,
    HeaderID INT,
    InfoValue TEXT,
    ToPage INT,
    Method TEXT,
    RankNo INT,
    PRIMARY KEY (JobTypeID, FromPage, HeaderID)
) WITHOUT ROWID;

CREATE TABLE Brules (
    FromJobTypeID INT,
    RuleNo INT,
    ToJobTypeID INT,
    HeaderID INT,
    Method TEXT,
    InfoValue TEXT,
    DelayDays INT,
    PRIMARY KEY (FromJobTypeID, RuleNo)
) WITHOUT ROWID;

CREATE TABLE ExportRules (
    JobTypeID INT,
    ExportRuleNo INT,
    FunctionName TEXT,
    ParameterList TEXT,
    HeaderID INT,
    InfoValue TEXT,
    Method TEXT,
    PRIMARY KEY (JobTypeID, ExportRuleNo)
) WITHOUT ROWID;

CREATE TABLE FunctionNames (
    FunctionName TEXT PRIMARY KEY,
    SQLstring TEXT,
    DataDestNo INT
) WITHOUT ROWID;

CREATE TABLE DataDestinations (
    DataDestNo INT PRIMARY KEY,
    DataDestName TEXT,
    DataDestTypeID TINYINT,
    Filepath TEXT,
    Servername TEXT,
    Databasename TEXT,
    Username TEXT,
    Password TEXT
) WITHOUT ROWID;

CREATE TABLE ImportDefs (
    ImportDefNo INT PRIMARY KEY,
    ImportName TEXT,
    DataDestNo INT,
    Query TEXT,
    Frequency INT
) WITHOUT ROWID;

CREATE TABLE ImportDefFields (
    ImportDefNo INT,
    FieldNo INT,
    JobsFieldName TEXT,
    SetColNo INT,
    Formula TEXT,
    PRIMARY KEY (ImportDefNo, FieldNo)
) WITHOUT ROWID;

-- UserName to LastJobDate: the workforce; PayNo to LastDate: the PowerMap columns
-- (frmPersons, frmDepotPersons).
CREATE TABLE Persons (
    UserName TEXT PRIMARY KEY,
    Name TEXT,
    Password TEXT,
    IsActive BOOLEAN,
    LastJobNo INT,
    LastJobDate DATETIME,
    PayNo TEXT,
    FirstName TEXT,
    Surname TEXT,
    pcode TEXT,
    DivisionID INT,
    LastDate DATETIME
) WITHOUT ROWID;

CREATE TABLE PersonJobTypes (
    UserName TEXT,
    JobTypeID INT,
    ZoneID INT,
    RankNo INT,
    PRIMARY KEY (UserName, JobTypeID, ZoneID)
) WITHOUT ROWID;

-- DateNumber: a day as a whole number, Date.ToOADate (days since 1899-12-30).
CREATE TABLE PersonHolidays (
    Username TEXT,
    DateNumber INT,
    PRIMARY KEY (Username, DateNumber)
) WITHOUT ROWID;

CREATE TABLE Holidays (
    DateNumber INT PRIMARY KEY,
    HolidayName TEXT
) WITHOUT ROWID;

CREATE TABLE Defaults (
    Header TEXT PRIMARY KEY,
    DefaultVal TEXT
) WITHOUT ROWID;

CREATE TABLE Zones (
    ZoneID INT PRIMARY KEY,    -- frmJobPersons reads the zone id from the first column
    Zone TEXT
) WITHOUT ROWID;

CREATE TABLE ZonePoints (
    ZoneID INT,
    PointNo INT,
    Latitude DOUBLE,
    Longitude DOUBLE,
    PRIMARY KEY (ZoneID, PointNo)
) WITHOUT ROWID;

CREATE TABLE Projects (
    ProjectNumber INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjectName TEXT,
    CreatedBy TEXT,
    DateCreated DATETIME,
    ProjectDescription TEXT,
    PlannedStartDate DATETIME,
    IsComplete BOOLEAN,
    LinkField1 TEXT,
    LinkField2 TEXT,
    LinkField3 TEXT
);

CREATE TABLE ProjectActivities (
    ProjectNumber INT,
    ActivityCode TEXT,
    Status INT,
    Workdays INT,
    PRIMARY KEY (ProjectNumber, ActivityCode)
) WITHOUT ROWID;

CREATE TABLE ActivityNames (
    ActivityCode TEXT PRIMARY KEY,
    ActivityName TEXT,
    ImportDefNo INT
) WITHOUT ROWID;

CREATE TABLE ActivityPrerequisites (
    ActivityCode TEXT,
    MilestoneCode TEXT,
    PRIMARY KEY (ActivityCode, MilestoneCode)
) WITHOUT ROWID;

CREATE TABLE Divisions (
    DivisionID INT PRIMARY KEY,
    Division TEXT
) WITHOUT ROWID;

CREATE TABLE Depots (
    DepotID INT PRIMARY KEY,
    Depot TEXT
) WITHOUT ROWID;

CREATE TABLE TaskTypes (
    TaskTypeID INT PRIMARY KEY,
    TaskType TEXT
) WITHOUT ROWID;

CREATE TABLE DepotPersons (
    TaskTypeID INT,
    DepotID INT,
    PayNo TEXT,
    PRIMARY KEY (TaskTypeID, DepotID)
) WITHOUT ROWID;

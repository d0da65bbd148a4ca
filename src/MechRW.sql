-- The picture database, for the SQLite engine behind the OLE DB stand-in (stubs/OleDb.vb).
-- Make the database file where Options offers it, beside the program:
--   sqlite3 src/bin/Debug/net48/MechRW.accdb < src/MechRW.sql
-- Text compares without regard to case, as in Access. WAL lets one connection write while
-- another still reads, as Access allows.
PRAGMA journal_mode = WAL;

CREATE TABLE VEHICLE (
    Code TEXT COLLATE NOCASE PRIMARY KEY,
    ShortSpec00Text TEXT COLLATE NOCASE,
    ShortSpec01Text TEXT COLLATE NOCASE,
    CustomerName TEXT COLLATE NOCASE
);

CREATE TABLE RWC (
    RWCID INTEGER PRIMARY KEY AUTOINCREMENT,
    RWCNo TEXT COLLATE NOCASE,
    VehicleCode TEXT COLLATE NOCASE,
    Created DATETIME,
    Modified DATETIME,
    FirstVisitDate DATETIME,
    SecondVisitDate DATETIME,
    Passed BOOLEAN NOT NULL DEFAULT 0,
    Cancelled BOOLEAN NOT NULL DEFAULT 0,
    CancelReason TEXT
);

CREATE TABLE Picture (
    PictureID INTEGER PRIMARY KEY AUTOINCREMENT,
    FileName TEXT,
    VehicleCode TEXT COLLATE NOCASE,
    RWCCode TEXT COLLATE NOCASE,
    Created DATETIME,
    Modified DATETIME,
    MechanicVehicleCreationNumber INTEGER,
    FileTimeStamp DATETIME
);

CREATE TABLE PictureAudit (
    PictureID INTEGER,
    ActionText TEXT,
    ActionDate DATETIME
);

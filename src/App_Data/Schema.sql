-- The hospital database of the Drug Marking page (SQLite).
-- Dates are stored as text, yyyy-MM-dd HH:mm:ss (birth dates yyyy-MM-dd).

CREATE TABLE Patient (
    PatientNo   TEXT PRIMARY KEY,
    PatientName TEXT NOT NULL,
    Gender      TEXT,
    BirthDate   TEXT
);

CREATE TABLE Admission (
    IpNo           TEXT PRIMARY KEY,
    PatientNo      TEXT NOT NULL REFERENCES Patient (PatientNo),
    AdmitDate      TEXT NOT NULL,
    DoctorName     TEXT,
    NursingStation TEXT,
    RoomType       TEXT NOT NULL DEFAULT '',
    Room           TEXT,
    BedCode        TEXT,
    BedNo          TEXT
);

-- A drug order; an external medicine has ExternalCode > 0 and ItCode ''.
CREATE TABLE DrugOrder (
    IpNo          TEXT NOT NULL REFERENCES Admission (IpNo),
    PdcSlNo       INTEGER NOT NULL,
    MultiDoseSlno INTEGER NOT NULL DEFAULT 1,
    ItCode        TEXT NOT NULL DEFAULT '',
    ExternalCode  INTEGER NOT NULL DEFAULT 0,
    OutletCode    TEXT NOT NULL,
    ItemName      TEXT NOT NULL,
    PdcDrSlno     INTEGER NOT NULL DEFAULT 0,
    DoCode        TEXT NOT NULL DEFAULT '',
    Dosage        TEXT NOT NULL DEFAULT '',
    Dose          TEXT NOT NULL DEFAULT '',
    Sos           TEXT NOT NULL DEFAULT 'N',
    OnceOnly      TEXT NOT NULL DEFAULT 'N',
    DblVerifReq   TEXT NOT NULL DEFAULT 'N',
    OpnKey        INTEGER NOT NULL DEFAULT 0,
    ReqQty        REAL NOT NULL DEFAULT 1,
    Category      TEXT NOT NULL DEFAULT '',
    ScheduledTime TEXT NOT NULL,
    StopTime      TEXT,
    FinishTime    TEXT,
    RequestDate   TEXT NOT NULL,
    PRIMARY KEY (IpNo, PdcSlNo, MultiDoseSlno, ItCode, ExternalCode)
);

-- A dose that a nurse marked and saved.
CREATE TABLE DrugGiven (
    GivenId            INTEGER PRIMARY KEY AUTOINCREMENT,
    IpNo               TEXT NOT NULL,
    PdcSlNo            INTEGER NOT NULL,
    PdcDrSlno          INTEGER,
    MultiDoseSlno      INTEGER NOT NULL,
    ItCode             TEXT NOT NULL,
    ExternalCode       INTEGER NOT NULL,
    ScheduledTime      TEXT NOT NULL,
    GivenTime          TEXT NOT NULL,
    PdnDosage          TEXT NOT NULL DEFAULT '',
    PdcDosage          TEXT NOT NULL DEFAULT '',
    DoCode             TEXT NOT NULL DEFAULT '',
    Sos                TEXT NOT NULL DEFAULT 'N',
    OnceOnly           TEXT NOT NULL DEFAULT 'N',
    OpnKey             INTEGER NOT NULL DEFAULT 0,
    ReqQty             REAL NOT NULL DEFAULT 0,
    PtcGiven           TEXT,
    GivenBy            TEXT,
    UserCode           TEXT NOT NULL,
    ScheduleFrom       TEXT,
    HoCode             TEXT,
    DoubleVerified     TEXT NOT NULL DEFAULT 'N',
    DoubleVerifiedUser TEXT NOT NULL DEFAULT '',
    IsTestDose         INTEGER NOT NULL DEFAULT 0,
    TestDoseRemark     TEXT NOT NULL DEFAULT '',
    GivenRemarks       TEXT NOT NULL DEFAULT '',
    Omit               TEXT NOT NULL DEFAULT 'N',
    FOREIGN KEY (IpNo, PdcSlNo, MultiDoseSlno, ItCode, ExternalCode)
        REFERENCES DrugOrder (IpNo, PdcSlNo, MultiDoseSlno, ItCode, ExternalCode)
);

CREATE TABLE UserProfile (
    UserCode        TEXT PRIMARY KEY,
    UserName        TEXT NOT NULL UNIQUE,
    Password        TEXT NOT NULL,
    CanDoubleVerify TEXT NOT NULL DEFAULT 'N'
);

CREATE TABLE HospitalSetting (
    HoCode               TEXT PRIMARY KEY,
    NursesTimeToMarkDrug TEXT
);

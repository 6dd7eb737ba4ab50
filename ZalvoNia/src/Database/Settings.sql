-- The settings database (ZalvoNia.db): AppInfo, UserAccess, MfgItems, ModelItems, in SQLite's
-- dialect (install.sh builds it with sqlite3; tests build theirs the same way).
-- Declared types are Jet's: the OleDb stand-in (stubs/OleDb) reads INTEGER back as Integer and
-- YESNO as Boolean. Yes/No columns are never NULL and text compares and sorts without case, as in Jet.

-- Exactly one row; the program updates it without a WHERE.
CREATE TABLE AppInfo (
    ExclusiveUse      YESNO NOT NULL DEFAULT 0,
    SecurityEnabled   YESNO NOT NULL DEFAULT 0,
    SecurityOptionSet YESNO NOT NULL DEFAULT 0
);
INSERT INTO AppInfo (ExclusiveUse, SecurityEnabled, SecurityOptionSet) VALUES (0, 0, 0);

-- UserAccessLevel: 1 admin, 2 pilot, 3 view-only. The Admin user has the password that
-- ManageUsers.ResetAdmin restores.
CREATE TABLE UserAccess (
    ID              INTEGER PRIMARY KEY AUTOINCREMENT,
    UserName        TEXT COLLATE NOCASE,
    UserPassword    TEXT COLLATE NOCASE,
    UserAccessLevel INTEGER
);
INSERT INTO UserAccess (UserName, UserPassword, UserAccessLevel) VALUES ('Admin', 'admin', 1);

CREATE TABLE MfgItems (
    ID              INTEGER PRIMARY KEY AUTOINCREMENT,
    MfgAirframeName TEXT COLLATE NOCASE,
    MfgEngineName   TEXT COLLATE NOCASE,
    MfgPropName     TEXT COLLATE NOCASE,
    MfgAPUName      TEXT COLLATE NOCASE
);

CREATE TABLE ModelItems (
    ID                INTEGER PRIMARY KEY AUTOINCREMENT,
    ModelAirframeName TEXT COLLATE NOCASE,
    ModelEngineName   TEXT COLLATE NOCASE,
    ModelPropName     TEXT COLLATE NOCASE,
    ModelAPUName      TEXT COLLATE NOCASE
);

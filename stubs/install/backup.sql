-- Stand-in for the client catalog backup.mdb (Jet 4.0) of an RBS client distribution folder.
-- layout.sh makes the SQLite file "backup.mdb" from it. Column types are the Jet types the code
-- expects, spelled for the ADODB/DAO stand-in: YESNO (Boolean), DATETIME (Date), TEXT, MEMO,
-- INTEGER, LONG, DOUBLE. Yes/No columns default to 0 (Jet's Yes/No is never Null).
-- Left out on purpose, so that createnewfields upgrades the catalog at the first start:
--   Preferences.PatchRefPath; Schedule.PatchNumber, PatchThreshold, PatchMode, Shutdown,
--   UseTaskScheduler, WindowsUserName, WindowsPassword, SchedulerFlags, FileSelection, PurgeDeleted.
-- Encrypted values are EncryptString (DESBytes stand-in) output of:
--   ServerURL 'backup.example.com', OverridePW 'Admin123', Dialup1 '5550100',
--   Authentication 'ENG-4410' (account "Engineering" in server.sql).

CREATE TABLE Preferences (
  ServerURL TEXT, FTPURL TEXT, FTPPort LONG, FTPLogin TEXT, FTPPassword TEXT,
  OverridePW TEXT, ModemType INTEGER, Dialup1 TEXT, Dialup2 TEXT, Authentication TEXT,
  HowHeard TEXT, TempPath TEXT, EncryptMethod INTEGER, AutoRun YESNO DEFAULT 0,
  FirstName TEXT, LastName TEXT, Company TEXT, Address1 TEXT, Address2 TEXT, City TEXT,
  State TEXT, Zipcode TEXT, Country TEXT, Telephone TEXT, FAX TEXT, EMail TEXT, EncryptPW TEXT);

CREATE TABLE SetNames (
  ID LONG PRIMARY KEY NOT NULL, Name TEXT, BUType INTEGER, AutoSelect YESNO DEFAULT 0);

CREATE TABLE Schedule (
  SetNameID LONG, Frequency INTEGER, StartTime DATETIME, ServerTime DATETIME, Window INTEGER,
  StoreMethod INTEGER, Permanent YESNO DEFAULT 0, PurgeDays INTEGER, SizeLimit DOUBLE,
  SetsOnServer INTEGER, CompLevel INTEGER, EncryptMethod INTEGER,
  Every YESNO DEFAULT 0, First YESNO DEFAULT 0, Second YESNO DEFAULT 0, Third YESNO DEFAULT 0,
  Fourth YESNO DEFAULT 0, Fifth YESNO DEFAULT 0, Sun YESNO DEFAULT 0, Mon YESNO DEFAULT 0,
  Tue YESNO DEFAULT 0, Wed YESNO DEFAULT 0, Thu YESNO DEFAULT 0, Fri YESNO DEFAULT 0,
  Sat YESNO DEFAULT 0, SetDate DATETIME);

CREATE TABLE BackupSet (
  ID INTEGER PRIMARY KEY, SetNameID LONG, FilePath TEXT, FileName TEXT, FileExt TEXT,
  Type INTEGER, Status INTEGER, Permanent TEXT, Temp_Status INTEGER);

CREATE TABLE Catalog (
  ID INTEGER PRIMARY KEY, SetNameID LONG, FilePath TEXT, FileName TEXT, DateStamp DATETIME);

CREATE TABLE BackupAudit (
  ID INTEGER PRIMARY KEY, SetNameID LONG, DateStamp DATETIME, Status INTEGER,
  Permanent YESNO DEFAULT 0);

CREATE TABLE BackupAuditLog (
  ID INTEGER PRIMARY KEY, SetNameID LONG, DateStamp DATETIME, LogText MEMO);

-- Defaults that "clear selections" copies back (INSERT INTO X SELECT XDflt.*).
CREATE TABLE SetNamesDflt (
  ID LONG PRIMARY KEY NOT NULL, Name TEXT, BUType INTEGER, AutoSelect YESNO DEFAULT 0);

CREATE TABLE BackupsetDflt (
  ID INTEGER PRIMARY KEY, SetNameID LONG, FilePath TEXT, FileName TEXT, FileExt TEXT,
  Type INTEGER, Status INTEGER, Permanent TEXT, Temp_Status INTEGER);

CREATE TABLE ScheduleDflt (
  SetNameID LONG, Frequency INTEGER, StartTime DATETIME, ServerTime DATETIME, Window INTEGER,
  StoreMethod INTEGER, Permanent YESNO DEFAULT 0, PurgeDays INTEGER, SizeLimit DOUBLE,
  SetsOnServer INTEGER, CompLevel INTEGER, EncryptMethod INTEGER,
  Every YESNO DEFAULT 0, First YESNO DEFAULT 0, Second YESNO DEFAULT 0, Third YESNO DEFAULT 0,
  Fourth YESNO DEFAULT 0, Fifth YESNO DEFAULT 0, Sun YESNO DEFAULT 0, Mon YESNO DEFAULT 0,
  Tue YESNO DEFAULT 0, Wed YESNO DEFAULT 0, Thu YESNO DEFAULT 0, Fri YESNO DEFAULT 0,
  Sat YESNO DEFAULT 0, SetDate DATETIME);

INSERT INTO Preferences (ServerURL, FTPPort, OverridePW, ModemType, Dialup1, Authentication,
  HowHeard, TempPath, EncryptMethod, AutoRun, FirstName, LastName, Company, City, EMail)
VALUES ('DE8E0FAB7564944A89DB94F048C5F4136648F90BB26EBE44', 2121, '10A4902DDE7BAE06E1AFF64C6368B36F',
  2, '325B52860DE8708E', '37439940D63AE599E1AFF64C6368B36F',
  '101000000000000000000000000', 'C:\Temp\RBackup\', 2, 1,
  'Pat', 'Doe', 'Example Co', 'Springfield', 'pat@example.com');

-- Set 1 is a block-level (BitBackup) set, weekly Mon/Wed/Fri 22:00, auto-select on.
-- Set 2 is a full set, monthly on the 1st and 3rd Saturday 02:30, quota 2 GB, purge after 30 days.
INSERT INTO SetNames VALUES (1, 'Documents', 4, 1);
INSERT INTO SetNames VALUES (2, 'Mail Archive', 3, 0);

INSERT INTO Schedule (SetNameID, Frequency, StartTime, ServerTime, Window, StoreMethod, Permanent,
  PurgeDays, SizeLimit, SetsOnServer, CompLevel, EncryptMethod, Every, Mon, Wed, Fri)
VALUES (1, 1, '1899-12-30 22:00:00', '1899-12-30 22:00:00', 3, 1, 1, 0, 0, 20, 6, 0, 1, 1, 1, 1);
INSERT INTO Schedule (SetNameID, Frequency, StartTime, ServerTime, Window, StoreMethod, Permanent,
  PurgeDays, SizeLimit, SetsOnServer, CompLevel, EncryptMethod, First, Third, Sat)
VALUES (2, 2, '1899-12-30 02:30:00', '1899-12-30 02:30:00', 0, 1, 0, 30, 2048, 0, 9, 0, 1, 1, 1);

INSERT INTO BackupSet (SetNameID, FilePath, FileName, FileExt, Type, Status, Permanent, Temp_Status) VALUES
  (1, 'C:\Documents and Settings\User\My Documents\', '*.*', '', 1, 2, 'Y', 0),
  (1, 'USER_TYPE', 'Word Document', '.doc .dot', 1, 2, 'Y', 0),
  (1, 'USER_TYPE', 'Excel Worksheet', '.xls', 1, 2, 'Y', 0),
  (1, 'USER_TYPE', 'Temporary File', '.tmp', 1, 1, 'Y', 0),
  (1, 'WILDCARDS', '~*', '', 1, 1, 'N', 0),
  (1, 'WILDCARDS', '*.bak', '', 1, 1, 'N', 0),
  (1, 'WILDCARDS', '?Temp?', '', 1, 1, 'N', 0),
  (1, 'WILDCARDS', '%Temporary Internet Files%', '', 1, 1, 'N', 0),
  (1, 'WILDCARDS', '%Cookies%', '', 1, 1, 'N', 0),
  (2, 'C:\Mail\', '*.pst', '', 1, 2, 'Y', 0),
  (2, 'WILDCARDS', '*.lock', '', 1, 1, 'N', 0);

INSERT INTO Catalog (SetNameID, FilePath, FileName, DateStamp) VALUES
  (1, 'C:\Documents and Settings\User\My Documents\', 'report.doc', '2009-03-02 22:05:00'),
  (1, 'C:\Documents and Settings\User\My Documents\', 'budget.xls', '2009-03-02 22:06:00');

INSERT INTO BackupAudit (SetNameID, DateStamp, Status, Permanent) VALUES
  (1, '2009-03-02 22:10:00', 0, 1),
  (1, '2009-03-04 22:10:00', 0, 0);

INSERT INTO BackupAuditLog (SetNameID, DateStamp, LogText) VALUES
  (1, '2009-03-04 22:10:00', 'Backup completed: 2 files.');

INSERT INTO SetNamesDflt VALUES (1, 'My Documents', 1, 0);
INSERT INTO BackupsetDflt VALUES
  (1, 1, 'C:\Documents and Settings\User\My Documents\', '*.*', '', 1, 2, 'Y', 0),
  (2, 1, 'WILDCARDS', '~*', '', 1, 1, 'N', 0);
INSERT INTO ScheduleDflt (SetNameID, Frequency, StartTime, ServerTime, Window, StoreMethod, Permanent,
  PurgeDays, SizeLimit, SetsOnServer, CompLevel, EncryptMethod)
VALUES (1, 0, '1899-12-30 21:00:00', '1899-12-30 21:00:00', 0, 1, 1, 0, 0, 20, 6, 0);

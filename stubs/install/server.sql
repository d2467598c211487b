-- Stand-in for the RBS server database behind the DSN named in the registry (DSName).
-- layout.sh makes a SQLite file from it and replaces @ROOT@ with the laid-out folder.
-- Accounts: the account groups (LoadAccountCombo lists those with Closed=0; the catalog's
-- Authentication is "ENG-4410"). FTPUsers: the users' root folders that EscrowCheck walks;
-- the last one does not exist.

CREATE TABLE Accounts (
  AccountID INTEGER PRIMARY KEY, AccountName TEXT, AuthenticationKey TEXT, Closed INTEGER DEFAULT 0);

CREATE TABLE FTPUsers (
  UserID INTEGER PRIMARY KEY, UserName TEXT, AccountID INTEGER, RootDirectory TEXT);

INSERT INTO Accounts VALUES (1, 'Sales', 'SALES-7731', 0);
INSERT INTO Accounts VALUES (2, 'Engineering', 'ENG-4410', 0);
INSERT INTO Accounts VALUES (3, 'Old Branch', 'OLD-0001', 1);

INSERT INTO FTPUsers VALUES (1, 'alice', 1, '@ROOT@/ftproot/alice');
INSERT INTO FTPUsers VALUES (2, 'bob', 2, '@ROOT@/ftproot/bob');
INSERT INTO FTPUsers VALUES (3, 'carol', 2, '@ROOT@/ftproot/carol-removed');

CREATE TABLE Kategorien (KategorieID TEXT(50), Bezeichnung TEXT(255), Sort INTEGER, Beschreibung MEMO, Frei1 TEXT(255), Frei2 TEXT(255), Frei3 TEXT(255), Frei4 TEXT(255), Frei5 TEXT(255));
CREATE TABLE DiskList (DiskID TEXT(50), internTyp INTEGER, DrIcon INTEGER, ArchivDatum DATETIME, DiskBezeichnung TEXT(255), DrAvailableFreeSpace DOUBLE, DrDriveFormat TEXT(255), DrDriveType INTEGER, DrName TEXT(255), DrTotalFreeSpace DOUBLE, DrTotalSize DOUBLE, DrVolumeLabel TEXT(255), DiskNotiz MEMO, OrigDriveLetter TEXT(255), ACAlbum TEXT(255), ACArtist TEXT(255), ACGenre TEXT(255), ACNote MEMO, ACYear TEXT(255), DNo1 TEXT(255), Dno2 INTEGER, FolderArr MEMO, Coverbild TEXT(255), KateID TEXT(50), Filter MEMO, Aufbewahrung TEXT(255));
CREATE INDEX DiskList_DiskID ON DiskList (DiskID);
CREATE TABLE Settings (Entry TEXT(255), sVal TEXT(255), sImg OLEOBJECT);
CREATE INDEX Settings_Entry ON Settings (Entry);
CREATE TABLE Logins (LoginName TEXT(255), LoginComputer TEXT(255), LoginDatum DOUBLE, LoginZeit DOUBLE);
CREATE TABLE UserLog (LoginName TEXT(255), LoginComputer TEXT(255), LoginDatum DOUBLE, LoginZeit DOUBLE, LogoutDatum DOUBLE, LogoutZeit DOUBLE);
CREATE TABLE UNC (ID COUNTER, Computer TEXT(255), LastContact DOUBLE);

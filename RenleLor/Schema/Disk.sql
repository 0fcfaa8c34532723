CREATE TABLE DiskFiles (DiskID TEXT(50), Nmmr INTEGER, Ordner TEXT(255), Dateiname TEXT(255), Extens TEXT(255), Groesse DOUBLE, Attr TEXT(255), LastWrite DATETIME, PicW INTEGER, PicH INTEGER, PicRes INTEGER, SuchIndex MEMO, ID3Album TEXT(255), ID3Artist TEXT(255), ID3Genre TEXT(255), ID3Title TEXT(255), ID3Track TEXT(255), ID3Year TEXT(255), ID3Bitrate INTEGER, ID3Duration TEXT(255), ACTrackNo INTEGER, ACTitle TEXT(255), ACDuration TEXT(255), Notiz MEMO, PrevExist INTEGER, MInfo INTEGER);
CREATE INDEX DiskFiles_Ordner ON DiskFiles (Ordner);
CREATE INDEX DiskFiles_Nmmr ON DiskFiles (Nmmr);
CREATE TABLE OrdnerNotizen (DiskID TEXT(50), Ordner TEXT(255), Notiz MEMO);

-- Schema of the template doch_zaznam.zal (the program copies it to <database>.doch_zaznam.zal).
-- The build makes the file with sqlite3 from this text. Column types are the ones the DAO stand-in
-- (stubs/DAO) reads back as DAO types: JET_SHORT = dbInteger, JET_LONG = dbLong, JET_BYTE = dbByte,
-- JET_BOOL = dbBoolean, JET_DATE = dbDate, JET_TEXT(n) = dbText of size n. Text columns compare without
-- case as Jet does (NOCASE here; the stand-in's own collation is not known to the sqlite3 tool).
CREATE TABLE MSysDaoFields(tbl TEXT COLLATE NOCASE, fld TEXT COLLATE NOCASE, azl INTEGER, dflt, PRIMARY KEY(tbl, fld));
CREATE TABLE MSysDaoProps(idx INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT COLLATE NOCASE UNIQUE, type INTEGER, value);
CREATE TABLE zaloha("pindex" JET_SHORT, "type" JET_SHORT, "date" JET_DATE, "zonline" JET_BOOL, "poradie" JET_LONG, "type_1" JET_BYTE);
CREATE TABLE zaloha1("pindex" JET_SHORT, "type" JET_SHORT, "datum" JET_DATE, "zonline" JET_BOOL, "poradie" JET_LONG, "type_1" JET_BYTE);
CREATE TABLE localIP("uzivatel" JET_TEXT(20) COLLATE NOCASE, "port" JET_SHORT);
CREATE TABLE Doch_zaznam_pos("Subor" JET_TEXT(250) COLLATE NOCASE, "PIndex" JET_SHORT, "datum" JET_DATE);
CREATE TABLE zmeny("uzivatel" JET_TEXT(50) COLLATE NOCASE, "datumopravy" JET_DATE, "ukoho" JET_TEXT(50) COLLATE NOCASE, "den" JET_DATE, "popis" JET_TEXT(150) COLLATE NOCASE);
INSERT INTO MSysDaoFields(tbl, fld, azl, dflt) VALUES('zaloha', 'type_1', 0, '0');
INSERT INTO MSysDaoFields(tbl, fld, azl, dflt) VALUES('zaloha1', 'type_1', 0, '0');

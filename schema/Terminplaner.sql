-- Schema of the planner's old database (TerminplanerDataSet), plain SQL for the Jet stand-in (SQLite).
-- Make an empty database: sqlite3 file.mdb < schema/Terminplaner.sql
-- Types: TEXT(n)/TEXT = Jet Text/Memo, INT = Long, DATETIME = Date/Time, BIT = Yes/No, BLOB = OLE object,
-- INTEGER PRIMARY KEY AUTOINCREMENT = AutoNumber.

CREATE TABLE Einstellungen (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    intervall TEXT(50),
    start TEXT(50),
    stunden TEXT(50),
    groupfarbe TEXT(50),
    alledaten BLOB
);

CREATE TABLE Objekte (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    KDID INT,
    Objekt TEXT(255),
    Mieter TEXT(255),
    Etage TEXT(255),
    Kontakt TEXT(255),
    "Gerätetyp" TEXT(255),
    Monteur TEXT(255),
    letzteWartung DATETIME,
    "nächsteWartung" DATETIME,
    Bemerkung TEXT
);

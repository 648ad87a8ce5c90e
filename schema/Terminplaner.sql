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

CREATE TABLE Termine (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Uhrzeitvon DATETIME,
    Uhrzeitbis DATETIME,
    Was TEXT(255),
    Info TEXT,
    AlleTage BIT,
    Datakey DATETIME,
    Wer TEXT(255),
    Erinnerung DATETIME,
    RecID TEXT(255),
    RecByte BLOB,
    Alarm BIT,
    Alarmint INT,
    AlarmUni INT,
    NumByte BLOB
);

CREATE TABLE Terminarten (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Art TEXT(255),
    Color INT,
    Dauer INT
);

CREATE TABLE Personen (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Key TEXT(255),
    Person TEXT(255),
    "E-Mail" TEXT(255),
    sichtbar BIT,
    Allander BLOB
);

CREATE TABLE Kategorie (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Kategorie TEXT(255)
);

CREATE TABLE Gebuchtals (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    gebucht TEXT(255),
    farbe INT
);

CREATE TABLE Aufgaben (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Date DATETIME,
    Notiz TEXT,
    Owner TEXT(255),
    Alles BLOB
);

CREATE TABLE Adressen (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Bemerkung TEXT,
    Anrede TEXT(255),
    Firma TEXT(255),
    Vorname TEXT(255),
    Nachname TEXT(255),
    Strasse TEXT(255),
    PLZOrt TEXT(255),
    Ort TEXT(255),
    TelefonZentrale TEXT(255),
    TelefonDurchwahl TEXT(255),
    Mobil TEXT(255),
    Kontonummer TEXT(255),
    Bank TEXT(255),
    EMail TEXT(255),
    Anlagedatum DATETIME,
    WWWAdresse TEXT(255),
    Rubrik TEXT(255),
    KDNR TEXT(255)
);

-- Schema of the new version's database (TerminplanerDataSetNeu), plain SQL for the Jet stand-in (SQLite).
-- Make an empty database: sqlite3 file.ri11 < schema/TerminplanerNeu.sql
-- Types as in Terminplaner.sql: TEXT(n)/TEXT = Jet Text/Memo, INT = Long, DATETIME = Date/Time, BIT = Yes/No,
-- BLOB = OLE object, INTEGER PRIMARY KEY AUTOINCREMENT = AutoNumber.

CREATE TABLE Einstellungen (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    intervall TEXT(255),
    Arbeitstart DATETIME,
    Arbeitende DATETIME,
    AnzeigeStart DATETIME,
    AnzeigeEnde DATETIME,
    weekdays INT,
    synctime INT,
    kalendername TEXT(255),
    bilderzeigen BIT,
    UserZahl INT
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

CREATE TABLE Kategorie (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Kategorie TEXT(255)
);

CREATE TABLE Gebuchtals (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    gebucht TEXT(255),
    farbe INT
);

CREATE TABLE Terminarten (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Art TEXT(255),
    Color INT,
    Dauer INT
);

CREATE TABLE Personen (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Kategorie INT,
    Person TEXT(255),
    sichtbar BIT,
    Farbe INT,
    Foto BLOB,
    gesperrt BIT,
    imurlaupsplaner BIT,
    GoogleSyn BIT
);

CREATE TABLE Aufgaben (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Datum DATETIME,
    Notiz TEXT,
    Wer INT,
    Erledigt BIT,
    AufgabenTyp INT
);

CREATE TABLE Feiertage (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Datum DATETIME,
    Feiertag TEXT(255)
);

CREATE TABLE Termine (
    Nummer INTEGER PRIMARY KEY AUTOINCREMENT,
    AlleTage BIT,
    Info TEXT,
    Uhrzeitbis DATETIME,
    Uhrzeitvon DATETIME,
    Betreff TEXT(255),
    Wer INT,
    Ort TEXT(255),
    Datakey DATETIME,
    ReminderInfo TEXT,
    Terminart INT,
    Strasse TEXT(255),
    Firma TEXT(255),
    Telefon TEXT(255),
    vonAngelegt INT,
    TerminStatus INT,
    GoogleID TEXT(255),
    RecurrenceInfo TEXT,
    TerminTyp INT,
    Erledigt BIT,
    ResourceIDs TEXT(255),
    EventType INT,
    ETag TEXT(255)
);

-- The object table, as in the old database; the import of an older version (Importieren) replaces it by the old one.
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

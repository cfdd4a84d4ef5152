-- Schema and first rows of the image database (SQLite, opened through the SQLite3 ODBC driver).
-- build.sh makes bin/daten_initial_v1.dat from this file; the first-start wizard copies that
-- file to daten.mdb in the data folder. Tables and columns as the program's SQL uses them.

CREATE TABLE patient (
    nummer INTEGER PRIMARY KEY AUTOINCREMENT,
    patnummer INTEGER,
    istaktuell INTEGER DEFAULT 1,
    Nachname TEXT,
    Vorname TEXT,
    titel TEXT,
    patgeburtsdatum TEXT,
    patgeschlecht TEXT,
    patversicherungsnr TEXT,
    strasse TEXT,
    postleitzahl TEXT,
    ort TEXT,
    staat TEXT,
    pattelefon TEXT,
    pattelefon1 TEXT,
    patfax TEXT,
    patmobiltel TEXT,
    patemail TEXT,
    verw_patpict TEXT
);

CREATE TABLE T_Texte (
    nummer INTEGER PRIMARY KEY AUTOINCREMENT,
    Mandant INTEGER,
    pat_nummer INTEGER,
    Datum DATETIME DEFAULT CURRENT_TIMESTAMP,
    Kategorie INTEGER,
    KarteiNummer INTEGER,
    [Text] TEXT,
    texte TEXT,
    Filenamen TEXT,
    Kurzinfo TEXT,
    Gruppe TEXT,
    PfadFile TEXT,
    Sort INTEGER,
    Gruppe1 TEXT,
    Gruppe2 TEXT,
    Gruppe3 TEXT,
    Gruppe4 TEXT
);

CREATE TABLE s_texte (
    nummer INTEGER PRIMARY KEY AUTOINCREMENT,
    Art INTEGER,
    stext TEXT,
    sortierung INTEGER,
    sBeschreibung TEXT
);

CREATE TABLE s_tabreiter (
    nummer INTEGER PRIMARY KEY AUTOINCREMENT,
    art INTEGER,
    sortierung INTEGER,
    stext TEXT
);

CREATE TABLE s_mandant (
    mandant INTEGER PRIMARY KEY,
    PWD_System TEXT
);

CREATE TABLE s_parameter (
    Bezeichnung TEXT,
    textangabe TEXT
);

CREATE TABLE lizenz (
    Lizenz TEXT,
    SerNr INTEGER,
    Lizenzgeber TEXT
);

CREATE TABLE v_modul (
    ModulNr INTEGER PRIMARY KEY,
    Modul TEXT,
    Modul_Bezeichnung TEXT,
    Aktiv INTEGER DEFAULT 0,
    aktiv_datum TEXT,
    Lizenz INTEGER DEFAULT 0,
    Parameter TEXT,
    Demo_Aktiv INTEGER DEFAULT 0,
    Demo_bis TEXT
);

CREATE TABLE version (
    EDA_DBVERSION INTEGER,
    Datenbank TEXT
);

-- Tabs 1-10 (captions as in the main window) and the ten sample tabs.
INSERT INTO s_tabreiter (art, sortierung, stext) VALUES
    (1, 1, '1'), (1, 2, '2'), (1, 3, '3'), (1, 4, '4'), (1, 5, '5'),
    (1, 6, '6'), (1, 7, '7'), (1, 8, '8'), (1, 9, '9'), (1, 10, '10'),
    (2, 1, ''), (2, 2, ''), (2, 3, ''), (2, 4, ''), (2, 5, ''),
    (2, 6, ''), (2, 7, ''), (2, 8, ''), (2, 9, ''), (2, 10, '');

-- Practice 1 without a settings password.
INSERT INTO s_mandant (mandant, PWD_System) VALUES (1, '');

-- No licence: serial number 0.
INSERT INTO lizenz (Lizenz, SerNr, Lizenzgeber) VALUES ('', 0, '');

-- The modules, not active and with no licence number (-1, which no serial number's check gives);
-- the program starts the demo month itself.
INSERT INTO v_modul (ModulNr, Modul, Modul_Bezeichnung, Lizenz) VALUES
    (8001, 'EDA-BASIS', 'EDA - Basis', -1),
    (8002, 'EDA-MODUL2', 'EDA - Modul 2', -1),
    (8003, 'EDA-VIDEO', 'EDA - Videocapture', -1),
    (8004, 'EDA-TWAIN', 'EDA - TWAIN', -1),
    (8005, 'EDA-WLAN', 'EDA - WLan', -1);

-- Schema version 6: PfadFile, sBeschreibung, Sort and Gruppe1-4 are already there.
INSERT INTO version (EDA_DBVERSION, Datenbank) VALUES (6, 'SQLITE');

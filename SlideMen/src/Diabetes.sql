-- Schema der Datenbank (SQLite). Der OLE-DB-Stand-in (stubs/OleDb) legt damit die Datei an, die
-- die Jet-Verbindungszeichenfolge als Data Source nennt, wenn sie noch fehlt. Datumsspalten halten 'yyyy-MM-dd'.

CREATE TABLE Diabetes_Werte_Tabelle (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    BenutzerLoginName VARCHAR(50),
    Datum DATE,
    Uhrzeit VARCHAR(10),
    Blutzucker INTEGER DEFAULT 0,
    IE_1 DOUBLE DEFAULT 0,
    IE_2 DOUBLE DEFAULT 0,
    IE_3 DOUBLE DEFAULT 0,
    BE DOUBLE DEFAULT 0,
    Insulinart_1 VARCHAR(50),
    Insulinart_2 VARCHAR(50),
    Insulinart_3 VARCHAR(50),
    Bemerkung_BE VARCHAR(200),
    Besondere_Aktivitäten VARCHAR(100),
    Wochenzahl INTEGER,
    Tabletten_Dosis DOUBLE DEFAULT 0,
    Tabletten_Dosis_2 DOUBLE DEFAULT 0,
    Tabletten_Dosis_3 DOUBLE DEFAULT 0,
    Tabletten_Name VARCHAR(50),
    Tabletten_Name_2 VARCHAR(50),
    Tabletten_Name_3 VARCHAR(50),
    Temperatur VARCHAR(5)
);

CREATE TABLE Diabetes_Persoenliche_Daten_Tabelle (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    BenutzerLoginName VARCHAR(50),
    Benutzerpasswort VARCHAR(50),
    Benutzer_Vorname VARCHAR(50),
    Benutzer_Nachname VARCHAR(50),
    Geschlecht VARCHAR(50),
    Diabetes_Typ VARCHAR(50),
    Bezeichnung_Normalinsulin VARCHAR(50),
    Bezeichnung_Verzoegerunginsulin VARCHAR(50),
    Bezeichnug_weiteres_Insulin VARCHAR(50),
    Tabletten VARCHAR(50),
    Tabletten_2 VARCHAR(50),
    Tabletten_3 VARCHAR(50),
    Geburtsdatum DATE,
    Groesse INTEGER DEFAULT 0,
    BE_Faktor_1 VARCHAR(50),
    BE_Faktor_2 VARCHAR(50),
    BE_Faktor_3 VARCHAR(50),
    BE_Faktor_4 VARCHAR(50),
    BE_Faktor_5 VARCHAR(50),
    Zielwert_1 INTEGER DEFAULT 80,
    Zielwert_2 INTEGER DEFAULT 120,
    Zielwert_3 INTEGER DEFAULT 180
);

-- Die Reihenfolge zählt: Einstellungen_laden liest EigenerButton_0..4 als Spalten 3..7 von Select *.
CREATE TABLE Diabetes_Einstellungen_Tabelle (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    BenutzerLoginName VARCHAR(50),
    Startleiste INTEGER DEFAULT 0,
    EigenerButton_0 VARCHAR(100) DEFAULT 'Leer',
    EigenerButton_1 VARCHAR(100) DEFAULT 'Leer',
    EigenerButton_2 VARCHAR(100) DEFAULT 'Leer',
    EigenerButton_3 VARCHAR(100) DEFAULT 'Leer',
    EigenerButton_4 VARCHAR(100) DEFAULT 'Leer',
    GhostModus INTEGER DEFAULT 0,
    Maßeinheit VARCHAR(10) DEFAULT 'mg/dl',
    Terminüberwachung VARCHAR(5) DEFAULT 'JA',
    Tempfeld2 VARCHAR(150) DEFAULT '',
    Tempfeld3 INTEGER DEFAULT 1,
    Tempfeld4 INTEGER DEFAULT 0,
    EMAIL_Vorgabe_von VARCHAR(255) DEFAULT '',
    EMAIL_Vorgabe_an VARCHAR(255) DEFAULT '',
    EMAIL_Vorgabe_Betreff VARCHAR(255) DEFAULT '',
    SMTP_Host VARCHAR(255) DEFAULT '',
    SMTP_Username VARCHAR(255) DEFAULT '',
    Outlook INTEGER DEFAULT 0
);

CREATE TABLE Diabetes_Gewichts_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, BenutzerLoginName VARCHAR(50), Datum DATE, Gewicht DOUBLE);
CREATE TABLE Diabetes_Hba1c_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, BenutzerLoginName VARCHAR(50), Datum DATE, Hba1c DOUBLE);
CREATE TABLE Diabetes_Fructosamin_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, BenutzerLoginName VARCHAR(50), Datum DATE, Fructosamin DOUBLE);
CREATE TABLE Diabetes_Cholesterin_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, BenutzerLoginName VARCHAR(50), Datum DATE, Gesamtcholesterin DOUBLE);
CREATE TABLE Diabetes_Triglyceride_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, BenutzerLoginName VARCHAR(50), Datum DATE, Triglyceride DOUBLE);
CREATE TABLE Diabetes_Kreatinin_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, BenutzerLoginName VARCHAR(50), Datum DATE, Kreatinin DOUBLE);
CREATE TABLE Diabetes_HDL_LDL_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, BenutzerLoginName VARCHAR(50), Datum DATE, HDL DOUBLE, LDL DOUBLE);
CREATE TABLE Diabetes_Blutdruck_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, BenutzerLoginName VARCHAR(50), Datum DATE, Blutdruck_1 INTEGER, Blutdruck_2 INTEGER, Puls INTEGER);

CREATE TABLE Diabetes_Termine_Tabelle (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    BenutzerLoginName VARCHAR(50),
    Datum_Beginn DATE,
    Uhrzeit_Beginn VARCHAR(10),
    Erinnerung INTEGER DEFAULT 0,
    Status VARCHAR(20) DEFAULT 'Offen',
    Bezeichnung VARCHAR(255)
);

CREATE TABLE Diabetes_Nährwerttabelle (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Hersteller VARCHAR(255),
    Produkt VARCHAR(255),
    Produktart VARCHAR(255),
    Fett DOUBLE,
    Eiweiß DOUBLE,
    Kohlenhydrate DOUBLE,
    kcal DOUBLE,
    kj DOUBLE
);

-- Insulinart: 1 Normalinsulin, 2 Verzögerungs-/Basalinsulin, 3 weiteres Insulin
CREATE TABLE Diabetes_Insulin_Tabelle (ID INTEGER PRIMARY KEY AUTOINCREMENT, Insulinart INTEGER, Bezeichnung VARCHAR(50));
INSERT INTO Diabetes_Insulin_Tabelle (Insulinart, Bezeichnung) VALUES
    (1, 'Normalinsulin'), (1, 'Insulin lispro'), (1, 'Insulin aspart'), (1, 'Insulin glulisin'),
    (2, 'NPH-Insulin'), (2, 'Insulin glargin'), (2, 'Insulin detemir'), (2, 'Insulin degludec'),
    (3, 'Mischinsulin 25/75'), (3, 'Mischinsulin 30/70'), (3, 'Mischinsulin 50/50');

-- Stand-in for the schema of a NORRERIO 5/6 inventory database (.mdb/.accdb file, or a database on SQL Server), in
-- the SQLite form that the Access engine stand-in (stubs/AccessEngine.vb) reads. Every table and column the program
-- reads, plus the SQL Server tables and SQLBestand columns. Make an inventory:  sqlite3 a.mdb < stubs/inventory.sql
--
-- Types are chosen for what Mono.Data.Sqlite hands back: INTEGER (ids, keys) -> Int64, INT -> Int32,
-- NUMERIC (amounts, percentages) -> Decimal, DATETIME -> DateTime (store 'yyyy-MM-dd' or 'yyyy-MM-dd HH:mm:ss'),
-- BOOLEAN (Access Yes/No; store 0/1) -> Boolean, TEXT -> String. Text compares without regard to case, as in Access.
-- The inventory is NORRERIO 5/6 for isNORRERIO6ValidDB only with a Syspar row Code='Release', Wert '5…' or higher.

-- Clients. SQLBestand: the inventory on SQL Server (SQLBestand.id), NULL in a file.
CREATE TABLE Mandant (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    MandantName TEXT COLLATE NOCASE,
    Mitglied TEXT COLLATE NOCASE,
    SQLBestand INT,
    Bundesland TEXT COLLATE NOCASE,
    RenteAb TEXT COLLATE NOCASE,               -- an age, or 'G'
    WaisenEndAlter INT,
    ZinsGrundLage TEXT COLLATE NOCASE,
    RechnungsZins NUMERIC,
    AnrSVProzent NUMERIC,
    AnzZahlungen INT,
    HrWert NUMERIC,
    bewertungsverfahren TEXT COLLATE NOCASE    -- the client's own template, empty for the inventory's (aktVorlage60)
);

-- Persons. Mitglied repeats Mandant.Mitglied of the client (mid): the per-client analyses read it from Person.
-- Personengruppe: 'Aktive(r)', 'ehem. Aktive(r)', 'Rentner(in)', 'Versorgungsempfänger', 'Witwe(r)', 'Invalide',
-- 'Waise', 'Waise (lebensl. Zahlung)'. Status 'OK' for a calculated person, else fehlertext says why not.
CREATE TABLE Person (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    mid INTEGER,
    Mitglied TEXT COLLATE NOCASE,
    PersNr TEXT COLLATE NOCASE,
    Name TEXT COLLATE NOCASE,
    Geschlecht TEXT COLLATE NOCASE,
    GebDat DATETIME,
    Personengruppe TEXT COLLATE NOCASE,
    Versorgungsart TEXT COLLATE NOCASE,        -- 'Beamtenversorgung', ...
    Status TEXT COLLATE NOCASE,
    fehlertext TEXT COLLATE NOCASE,
    RenteAb TEXT COLLATE NOCASE,               -- an age, or 'G'
    DatumErstZugang DATETIME,
    DatumAnrBeg DATETIME,
    AbgangAusBv DATETIME,
    Familienzuschlag TEXT COLLATE NOCASE,
    Laufbahn TEXT COLLATE NOCASE,              -- PrConst.Tab_LBS
    Besoldungsgruppe TEXT COLLATE NOCASE,      -- PrConst.Tab_BSG
    Zulage TEXT COLLATE NOCASE,                -- 'Feuerwehr...' for firefighters
    Bemerkungen TEXT COLLATE NOCASE,
    Beteiligung NUMERIC,
    Kuerzfaktor NUMERIC,
    KuerzErrechnen BOOLEAN
);

-- Results, one row per person (persid = Person.id).
CREATE TABLE PersErg (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    persid INTEGER,
    ErgBarwertVorsorge NUMERIC,
    ErgTeilwertVorsorge NUMERIC,
    ErgBarwertATZ NUMERIC,
    ErgTeilwertJub NUMERIC,
    ErgKoPraemieVorsorge NUMERIC,
    ErgRgfGehalt NUMERIC,
    ErgVersorgungssatz NUMERIC,
    ergzinsvorsorge NUMERIC,                   -- a percentage
    ErgAnzZahlungen INT,
    ergbundesland TEXT COLLATE NOCASE,         -- the salary table used
    ErgAnrSVJahre NUMERIC,
    ErgAnrSVProzent NUMERIC,
    ErgDynZeitpunkt TEXT COLLATE NOCASE,
    ErgUnverfallbar BOOLEAN,
    ErgEndalter INT,
    ErgHrWertBeamte NUMERIC,
    ErgRenteBis INT,
    ErgRenteAb TEXT COLLATE NOCASE,
    ergFlukEndAlter INT,
    ErgKuerzfaktor NUMERIC,
    Rententrent NUMERIC,
    Gehaltstrent NUMERIC,
    ErgArNurAktiver BOOLEAN,
    trendMitDynamik BOOLEAN,
    ErgAnrGRVVerfahren TEXT COLLATE NOCASE,
    rente45DJ BOOLEAN
);

-- Dynamised values per person.
CREATE TABLE PersDyn (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    persid INTEGER,
    ArWert NUMERIC,
    IrWert NUMERIC,
    HrWert NUMERIC,
    ArhWert NUMERIC,
    IrhWert NUMERIC,
    StgWert NUMERIC
);

-- Value history per person and reference date.
CREATE TABLE PersTW (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    PersId INTEGER,
    Stichtag DATETIME,
    bwg NUMERIC,
    twg NUMERIC
);

-- Part-time factors per person and year (4 digits).
CREATE TABLE PersTZ (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    PersId INTEGER,
    Jahr INT,
    Faktor NUMERIC
);

-- General calculation bases of a NORRERIO 6 inventory (the first row counts), one column per code.
CREATE TABLE RechengrundlagenAllgemein (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    SQLBestand INT,
    Stichtag DATETIME,
    BilMon INT,
    BundesLand TEXT COLLATE NOCASE,            -- spelled as auswZukuenftigeRentner.bundesLand, e.g. 'Niedersachsen'
    SVAnrechEUR NUMERIC,
    AnrSVProzent NUMERIC,
    HrWert NUMERIC,
    MindestVersbeachten BOOLEAN,
    ErmittlungGRV TEXT COLLATE NOCASE,
    DomiAnr TEXT COLLATE NOCASE,
    DomiZus TEXT COLLATE NOCASE,
    RDynZeitpunkt TEXT COLLATE NOCASE,
    AnspGewErstJ TEXT COLLATE NOCASE,
    Altersgenauigkeit TEXT COLLATE NOCASE,
    RenteAb TEXT COLLATE NOCASE,               -- an age, or 'G'
    RenteAbFWB TEXT COLLATE NOCASE,
    WaisenEndAlter INT,
    AnzZahlungen INT,
    rente45DJ BOOLEAN,
    RentenEinIR BOOLEAN
);

-- Calculation bases per valuation template of a NORRERIO 6 inventory (Bewertungsverfahren = Syspar aktVorlage60,
-- e.g. 'HGB Teilwertverfahren'), one column per code.
CREATE TABLE Rechengrundlagen (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    SQLBestand INT,
    Bewertungsverfahren TEXT COLLATE NOCASE,
    RechnungsZinsVers NUMERIC,
    FBegGrundlage TEXT COLLATE NOCASE,         -- 'individuell', ...
    FBeginn TEXT COLLATE NOCASE,
    Richttafel TEXT COLLATE NOCASE,
    Rententrend NUMERIC,
    Gehaltstrend NUMERIC,
    TrendMitDynamik BOOLEAN,
    mntelVerfahren BOOLEAN,
    bilmogRatierlich BOOLEAN,
    degressivesmntel BOOLEAN,
    altersVerschiebung INT,
    RTmodqxaa NUMERIC,
    RTmodIX NUMERIC,
    RTmodsx NUMERIC,
    RTmodhx NUMERIC,
    RTmodqxr NUMERIC,
    RTmodqxw NUMERIC,
    RTmodyx NUMERIC,
    RTmodqxi NUMERIC,
    RTmodTrendJahre INT,
    flukPension BOOLEAN,
    flEndAlter INT,
    flWert NUMERIC,
    FluktuationVariante TEXT COLLATE NOCASE
);

-- Calculation bases per template of a NORRERIO 5 inventory (Vorlage = Syspar aktVorlage), one row per code.
CREATE TABLE RGVorlagen (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    SQLBestand INT,
    Vorlage TEXT COLLATE NOCASE,
    Code TEXT COLLATE NOCASE,
    Wert TEXT COLLATE NOCASE
);

-- Forecast entries. aktive and la are numbers 0/1 (not Yes/No); gueltig or stichtag dates the entry.
CREATE TABLE Prognose (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    SQLBestand INT,
    gueltig DATETIME,
    stichtag DATETIME,
    aktive INT,
    la INT,
    wert NUMERIC,
    abStichtag BOOLEAN
);

-- System parameters: Code/Wert (at most 50 characters), e.g. 'Release' '6.0.3', 'Stichtag' '31.12.2024',
-- 'aktVorlage60' 'HGB Teilwertverfahren' (NORRERIO 6) or 'aktVorlage' (NORRERIO 5).
CREATE TABLE Syspar (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    SQLBestand INT,
    Code TEXT COLLATE NOCASE,
    Wert TEXT COLLATE NOCASE
);

-- SQL Server only: the inventories held in one database; the tables above point to them through SQLBestand.
CREATE TABLE SQLBestand (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Bestand TEXT COLLATE NOCASE,               -- at most 250 characters
    Stichtag DATETIME,
    StichtagText TEXT COLLATE NOCASE           -- the date as shown, 'dd.MM.yyyy'
);

-- SQL Server only: further tables of an inventory; the program only moves them between inventories (SQLBestand).
CREATE TABLE elakte (id INTEGER PRIMARY KEY AUTOINCREMENT, SQLBestand INT);
CREATE TABLE persJubAllgemein (id INTEGER PRIMARY KEY AUTOINCREMENT, SQLBestand INT);
CREATE TABLE zinsvektor (id INTEGER PRIMARY KEY AUTOINCREMENT, SQLBestand INT);
CREATE TABLE bhtarif (id INTEGER PRIMARY KEY AUTOINCREMENT, SQLBestand INT);

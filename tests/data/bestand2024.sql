-- Test inventory with the reference date 31.12.2024 (made on stubs/inventory.sql): the 2023 inventory a year on.
-- Amt Cedorf is gone, Stadt Dedorf is new; in Stadt Adorf Claus, Carla retired, Dorn, Dieter left and Ising, Ida is
-- new; values, the interest rate and the forecast changed.
INSERT INTO Syspar (Code, Wert) VALUES ('Release', '6.0.3'), ('Stichtag', '31.12.2024'), ('aktVorlage60', 'HGB Teilwertverfahren');
INSERT INTO Mandant (id, MandantName, Mitglied, RenteAb, RechnungsZins, AnzZahlungen, HrWert) VALUES
  (1, 'Stadt Adorf', '100', '67', 1.90, 12, 100),
  (2, 'Gemeinde Bedorf', '200', '67', 1.90, 12, 100),
  (4, 'Stadt Dedorf', '400', '67', 1.90, 12, 100);
INSERT INTO Person (id, mid, Mitglied, PersNr, Name, Geschlecht, GebDat, Personengruppe, Versorgungsart, Status, RenteAb, DatumErstZugang, Laufbahn, Besoldungsgruppe, Zulage, Bemerkungen, Kuerzfaktor, KuerzErrechnen) VALUES
  (1, 1, '100', 'A1', 'Albers, Anna', 'w', '1962-03-15', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '1990-04-01', 'gehobener Dienst', 'A12', '', 'befördert', 1, 0),
  (2, 1, '100', 'A2', 'Bauer, Bernd', 'm', '1960-07-01', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '1985-09-01', 'mittlerer Dienst', 'A08', 'Feuerwehrzulage', '', 1, 0),
  (3, 1, '100', 'A3', 'Claus, Carla', 'w', '1958-01-20', 'Rentner(in)', 'Beamtenversorgung', 'OK', '67', '1980-01-01', 'höherer Dienst', 'A14', '', '', 1, 0),
  (9, 1, '100', 'A4', 'Ising, Ida', 'w', '1990-04-04', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '2024-04-01', 'gehobener Dienst', 'A09', '', '', 1, 0),
  (5, 2, '200', 'B1', 'Ernst, Eva', 'w', '1970-11-11', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '1995-02-01', 'gehobener Dienst', 'A10', '', '', 1, 0),
  (6, 2, '200', 'B2', 'Fink, Frank', 'm', '1948-02-29', 'Witwe(r)', 'Beamtenversorgung', 'OK', '65', '1970-01-01', '', '', '', '', 1, 0),
  (7, 2, '200', 'B3', 'Graf, Gerd', 'm', '1975-06-30', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '2000-06-01', 'gehobener Dienst', 'A09', '', '', 1, 0),
  (10, 4, '400', 'D1', 'Jung, Jan', 'm', '1980-08-08', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '2010-01-01', 'gehobener Dienst', 'A11', '', '', 1, 0);
INSERT INTO PersErg (persid, ErgBarwertVorsorge, ErgTeilwertVorsorge, ErgBarwertATZ, ErgTeilwertJub, ErgKoPraemieVorsorge, ErgRgfGehalt, ErgVersorgungssatz, ergzinsvorsorge, ErgAnzZahlungen, ergbundesland, ErgEndalter) VALUES
  (1, 450000, 400000, 0, 1100, 9500, 56000, 62.0, 1.90, 12, 'Niedersachsen', 67),
  (2, 540000, 530000, 0, 1300, 8200, 42000, 68.0, 1.90, 12, 'Niedersachsen', 62),
  (3, 640000, 640000, 0, 0, 0, 0, 71.75, 1.90, 12, 'Niedersachsen', 67),
  (9, 30000, 10000, 0, 100, 4000, 40000, 1.79, 1.90, 12, 'Niedersachsen', 67),
  (5, 165000, 115000, 0, 850, 6100, 49000, 42.0, 1.90, 12, 'Niedersachsen', 67),
  (6, 115000, 115000, 0, 0, 0, 0, 55, 1.90, 12, 'Niedersachsen', 65),
  (7, 90000, 60000, 0, 500, 5500, 45000, 35.9, 1.90, 12, 'Niedersachsen', 67),
  (10, 80000, 50000, 0, 300, 5000, 50000, 25.0, 1.90, 12, 'Niedersachsen', 67);
INSERT INTO PersDyn (persid, ArWert, IrWert, HrWert) VALUES (1, 1100, 850, 650), (2, 950, 720, 510), (5, 820, 610, 410), (7, 600, 450, 300), (9, 300, 200, 100), (10, 700, 500, 350);
INSERT INTO PersTW (PersId, Stichtag, bwg, twg) VALUES
  (1, '2022-12-31', 380000, 330000), (1, '2023-12-31', 400000, 350000), (1, '2024-12-31', 450000, 400000),
  (2, '2023-12-31', 520000, 500000), (2, '2024-12-31', 540000, 530000),
  (5, '2024-12-31', 165000, 115000);
INSERT INTO PersTZ (PersId, Jahr, Faktor) VALUES (1, 2024, 0.6), (5, 2024, 0.75);
INSERT INTO RechengrundlagenAllgemein (Stichtag, BilMon, BundesLand, SVAnrechEUR, AnrSVProzent, HrWert, ErmittlungGRV, RenteAb, RenteAbFWB, WaisenEndAlter, AnzZahlungen, rente45DJ) VALUES
  ('2024-12-31', 12, 'Niedersachsen', 0, 0, 100, 'pauschal', '67', '62', 18, 12, 0);
INSERT INTO Rechengrundlagen (Bewertungsverfahren, RechnungsZinsVers, FBegGrundlage, Richttafel, Rententrend, Gehaltstrend, TrendMitDynamik, flukPension, flEndAlter, flWert, FluktuationVariante) VALUES
  ('HGB Teilwertverfahren', 1.90, 'Diensteintritt', 'Heubeck 2018 G', 2.0, 3.0, 1, 0, 0, 0, '');
INSERT INTO Prognose (gueltig, aktive, la, wert, abStichtag) VALUES ('2023-12-31', 1, 0, 3.0, 0), ('2024-12-31', 0, 1, 2.0, 0);
-- Added for the analyses: projected values of Albers, Anna for the history of the provision (BWVerlauf).
INSERT INTO PersTW (PersId, Stichtag, bwg, twg) VALUES (1, '2025-12-31', 470000, 420000);

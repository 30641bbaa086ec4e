-- Test inventory with the reference date 31.12.2023 (made on stubs/inventory.sql).
INSERT INTO Syspar (Code, Wert) VALUES ('Release', '6.0.3'), ('Stichtag', '31.12.2023'), ('aktVorlage60', 'HGB Teilwertverfahren');
INSERT INTO Mandant (id, MandantName, Mitglied, RenteAb, RechnungsZins, AnzZahlungen, HrWert) VALUES
  (1, 'Stadt Adorf', '100', '67', 1.82, 12, 100),
  (2, 'Gemeinde Bedorf', '200', '67', 1.82, 12, 100),
  (3, 'Amt Cedorf', '300', '67', 1.82, 12, 100);
INSERT INTO Person (id, mid, Mitglied, PersNr, Name, Geschlecht, GebDat, Personengruppe, Versorgungsart, Status, RenteAb, DatumErstZugang, Laufbahn, Besoldungsgruppe, Zulage, Bemerkungen, Kuerzfaktor, KuerzErrechnen) VALUES
  (1, 1, '100', 'A1', 'Albers, Anna', 'w', '1962-03-15', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '1990-04-01', 'gehobener Dienst', 'A11', '', '', 1, 0),
  (2, 1, '100', 'A2', 'Bauer, Bernd', 'm', '1960-07-01', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '1985-09-01', 'mittlerer Dienst', 'A08', 'Feuerwehrzulage', '', 1, 0),
  (3, 1, '100', 'A3', 'Claus, Carla', 'w', '1958-01-20', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '1980-01-01', 'höherer Dienst', 'A14', '', '', 1, 0),
  (4, 1, '100', 'R1', 'Dorn, Dieter', 'm', '1950-05-05', 'Rentner(in)', 'Beamtenversorgung', 'OK', '65', '1975-01-01', '', '', '', '', 1, 0),
  (5, 2, '200', 'B1', 'Ernst, Eva', 'w', '1970-11-11', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '1995-02-01', 'gehobener Dienst', 'A10', '', '', 1, 0),
  (6, 2, '200', 'B2', 'Fink, Frank', 'm', '1948-02-29', 'Witwe(r)', 'Beamtenversorgung', 'OK', '65', '1970-01-01', '', '', '', '', 1, 0),
  (7, 2, '200', 'B3', 'Graf, Gerd', 'm', '1975-06-30', 'Aktive(r)', 'Beamtenversorgung', 'Fehler', '67', '2000-06-01', 'gehobener Dienst', 'A09', '', '', 1, 0),
  (8, 3, '300', 'C1', 'Hahn, Heidi', 'w', '1965-09-09', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', '1992-01-01', 'mittlerer Dienst', 'A07', '', '', 1, 0);
UPDATE Person SET fehlertext = 'Kein Gehalt erfasst' WHERE id = 7;
INSERT INTO PersErg (persid, ErgBarwertVorsorge, ErgTeilwertVorsorge, ErgBarwertATZ, ErgTeilwertJub, ErgKoPraemieVorsorge, ErgRgfGehalt, ErgVersorgungssatz, ergzinsvorsorge, ErgAnzZahlungen, ergbundesland, ErgEndalter) VALUES
  (1, 400000, 350000, 0, 1000, 9000, 52000, 60.5, 1.82, 12, 'Niedersachsen', 67),
  (2, 520000, 500000, 0, 1200, 8000, 41000, 66.2, 1.82, 12, 'Niedersachsen', 62),
  (3, 610000, 600000, 0, 1500, 7000, 78000, 71.75, 1.82, 12, 'Niedersachsen', 67),
  (4, 300000, 300000, 0, 0, 0, 0, 71.75, 1.82, 12, 'Niedersachsen', 65),
  (5, 150000, 100000, 0, 800, 6000, 48000, 40.1, 1.82, 12, 'Niedersachsen', 67),
  (6, 120000, 120000, 0, 0, 0, 0, 55, 1.82, 12, 'Niedersachsen', 65),
  (7, 0, 0, 0, 0, 0, 0, 0, 1.82, 12, 'Niedersachsen', 67),
  (8, 210000, 180000, 0, 700, 5000, 36000, 45, 1.82, 12, 'Niedersachsen', 67);
INSERT INTO PersDyn (persid, ArWert, IrWert, HrWert) VALUES (1, 1000, 800, 600), (2, 900, 700, 500), (3, 1300, 1000, 700), (5, 800, 600, 400), (8, 700, 500, 300);
INSERT INTO PersTW (PersId, Stichtag, bwg, twg) VALUES
  (1, '2022-12-31', 380000, 330000), (1, '2023-12-31', 400000, 350000),
  (2, '2022-12-31', 500000, 480000), (2, '2023-12-31', 520000, 500000),
  (5, '2023-12-31', 150000, 100000);
INSERT INTO PersTZ (PersId, Jahr, Faktor) VALUES (1, 2023, 0.5), (5, 2023, 0.75);
INSERT INTO RechengrundlagenAllgemein (Stichtag, BilMon, BundesLand, SVAnrechEUR, AnrSVProzent, HrWert, ErmittlungGRV, RenteAb, RenteAbFWB, WaisenEndAlter, AnzZahlungen, rente45DJ) VALUES
  ('2023-12-31', 12, 'Niedersachsen', 0, 0, 100, 'pauschal', '67', '62', 18, 12, 0);
INSERT INTO Rechengrundlagen (Bewertungsverfahren, RechnungsZinsVers, FBegGrundlage, Richttafel, Rententrend, Gehaltstrend, TrendMitDynamik, flukPension, flEndAlter, flWert, FluktuationVariante) VALUES
  ('HGB Teilwertverfahren', 1.82, 'Diensteintritt', 'Heubeck 2018 G', 2.0, 2.5, 1, 0, 0, 0, '');
INSERT INTO Prognose (gueltig, aktive, la, wert, abStichtag) VALUES ('2022-12-31', 1, 0, 1.5, 1), ('2023-12-31', 1, 1, 2.5, 1);
-- Added for the analyses: projected values of Albers, Anna for the history of the provision (BWVerlauf).
INSERT INTO PersTW (PersId, Stichtag, bwg, twg) VALUES (1, '2024-12-31', 420000, 370000), (1, '2025-12-31', 440000, 390000);

-- SQL Server test database (the <database>.mdf of a server folder), step 1, after bestand2023.sql and before
-- bestand2024.sql: its inventories, the 2023 data as SQLBestand 1 with client and person ids moved past the 2024 ones.
INSERT INTO SQLBestand (id, Bestand, Stichtag, StichtagText) VALUES
  (1, 'Abschluss 2023', '2023-12-31', '31.12.2023'),
  (2, 'Abschluss 2024', '2024-12-31', '31.12.2024'),
  (3, 'Planung 2024', '2024-12-31', '31.12.2024');
UPDATE Mandant SET id = id + 1000, SQLBestand = 1;
UPDATE Person SET id = id + 1000, mid = mid + 1000;
UPDATE PersErg SET persid = persid + 1000;
UPDATE PersDyn SET persid = persid + 1000;
UPDATE PersTW SET PersId = PersId + 1000;
UPDATE PersTZ SET PersId = PersId + 1000;
UPDATE Syspar SET SQLBestand = 1;
UPDATE RechengrundlagenAllgemein SET SQLBestand = 1;
UPDATE Rechengrundlagen SET SQLBestand = 1;
UPDATE RGVorlagen SET SQLBestand = 1;
UPDATE Prognose SET SQLBestand = 1;

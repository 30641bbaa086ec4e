-- SQL Server test database, step 2, after bestand2024.sql: the 2024 data as SQLBestand 2 (Planung 2024 stays empty).
UPDATE Mandant SET SQLBestand = 2 WHERE SQLBestand IS NULL;
UPDATE Syspar SET SQLBestand = 2 WHERE SQLBestand IS NULL;
UPDATE RechengrundlagenAllgemein SET SQLBestand = 2 WHERE SQLBestand IS NULL;
UPDATE Rechengrundlagen SET SQLBestand = 2 WHERE SQLBestand IS NULL;
UPDATE RGVorlagen SET SQLBestand = 2 WHERE SQLBestand IS NULL;
UPDATE Prognose SET SQLBestand = 2 WHERE SQLBestand IS NULL;

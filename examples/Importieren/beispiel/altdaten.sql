-- Rows for an old database made from schema/Terminplaner.sql (six copied tables, two Einstellungen rows).
INSERT INTO Kategorie (Kategorie) VALUES ('Kunde'), ('Lieferant');
INSERT INTO Terminarten (Art, Color, Dauer) VALUES ('Wartung', -256, 60);
INSERT INTO Personen ("Key", Person, sichtbar) VALUES ('anna', 'Anna Berg', 1), ('bernd', 'Bernd Kraus', 1);
INSERT INTO Aufgaben ("Date", Notiz, Owner) VALUES ('2027-01-05', 'Angebot schreiben', 'anna');
INSERT INTO Objekte (KDID, Objekt, Mieter) VALUES (1, 'Haus A', 'Meier'), (1, 'Haus B', 'Schulz');
INSERT INTO Adressen (KDNR, Firma, Ort) VALUES ('1', 'Meier GmbH', 'Ulm');
INSERT INTO Einstellungen (intervall, start, stunden, groupfarbe) VALUES ('30', '8', '10', '-16776961'), ('', '1111100', '', '');

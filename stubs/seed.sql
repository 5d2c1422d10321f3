-- Two demo podmioty for the SQL Server stand-in (sqlserver.py --seed), in SQLite's SQL.
-- database: INSERT_GT_Demo
CREATE TABLE adr__Ewid (adr_Id INTEGER PRIMARY KEY, adr_Nazwa TEXT, adr_NIP TEXT);
INSERT INTO adr__Ewid VALUES (1, 'Demo Sp. z o.o.', '1234563218');
INSERT INTO adr__Ewid VALUES (2, 'Kontrahent demo', '1111111111');
CREATE TABLE hb_Parser (Id INTEGER PRIMARY KEY, Name TEXT NOT NULL, ProgId TEXT NOT NULL);
INSERT INTO hb_Parser (Name, ProgId) VALUES ('Bank Demo - wyciągi MT940', 'BankDemo.Parser');
-- database: INSERT_GT_Hurtownia
CREATE TABLE adr__Ewid (adr_Id INTEGER PRIMARY KEY, adr_Nazwa TEXT, adr_NIP TEXT);
INSERT INTO adr__Ewid VALUES (1, 'Hurtownia Demo S.A.', '2222222222');
CREATE TABLE hb_Parser (Id INTEGER PRIMARY KEY, Name TEXT NOT NULL, ProgId TEXT NOT NULL);
INSERT INTO hb_Parser (Name, ProgId) VALUES ('Bank Przykładowy - wyciągi CSV', 'BankPrzyklad.Parser');

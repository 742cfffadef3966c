CREATE TABLE prov (ID INTEGER PRIMARY KEY, sigla TEXT, prov TEXT);
-- comuni.ID INT: intero a 32 bit come il Long dell'archivio Access, confrontato con ClsClima.ID (FrmClimaEst)
CREATE TABLE comuni (ID INT PRIMARY KEY, sigla TEXT, comune TEXT, istat TEXT, codCat TEXT, alt DOUBLE, lat DOUBLE, long DOUBLE, fuso INTEGER, GG DOUBLE, GGnorma DOUBLE, Tprog DOUBLE, Ims DOUBLE, vento DOUBLE);
CREATE TABLE confProv (sigla TEXT, siglaConf TEXT);
CREATE TABLE mesi (sigla TEXT, indNorma INTEGER, mese INTEGER, Te DOUBLE, press DOUBLE);
CREATE TABLE fattOmbra (tipo TEXT, mese INTEGER, orient INTEGER, ind INTEGER, f DOUBLE);
CREATE TABLE fshWith (orient INTEGER, mese INTEGER, f DOUBLE);
INSERT INTO prov (ID, sigla, prov) VALUES (1, 'TO', 'TORINO');
INSERT INTO prov (ID, sigla, prov) VALUES (15, 'MI', 'MILANO');
INSERT INTO prov (ID, sigla, prov) VALUES (21, 'BZ', 'BOLZANO');
INSERT INTO prov (ID, sigla, prov) VALUES (58, 'RM', 'ROMA');
INSERT INTO prov (ID, sigla, prov) VALUES (63, 'NA', 'NAPOLI');
INSERT INTO prov (ID, sigla, prov) VALUES (82, 'PA', 'PALERMO');
INSERT INTO comuni (ID, sigla, comune, istat, codCat, alt, lat, long, fuso, GG, Tprog) VALUES (1272, 'TO', 'Torino', '001272', 'L219', 239, 45.066667, 7.683333, 1, 2617, -8);
INSERT INTO comuni (ID, sigla, comune, istat, codCat, alt, lat, long, fuso, GG, Tprog) VALUES (15146, 'MI', 'Milano', '015146', 'F205', 122, 45.466667, 9.183333, 1, 2404, -5);
INSERT INTO comuni (ID, sigla, comune, istat, codCat, alt, lat, long, fuso, GG, Tprog) VALUES (21008, 'BZ', 'Bolzano', '021008', 'A952', 262, 46.5, 11.35, 1, 2791, -15);
INSERT INTO comuni (ID, sigla, comune, istat, codCat, alt, lat, long, fuso, GG, Tprog) VALUES (58091, 'RM', 'Roma', '058091', 'H501', 20, 41.9, 12.483333, 1, 1415, 0);
INSERT INTO comuni (ID, sigla, comune, istat, codCat, alt, lat, long, fuso, GG, Tprog) VALUES (63049, 'NA', 'Napoli', '063049', 'F839', 17, 40.833333, 14.25, 1, 1034, 2);
INSERT INTO comuni (ID, sigla, comune, istat, codCat, alt, lat, long, fuso, GG, Tprog) VALUES (82053, 'PA', 'Palermo', '082053', 'G273', 14, 38.116667, 13.366667, 1, 751, 5);
-- mesi: UNI 10349:1994 (indNorma 0), prospetto delle temperature medie mensili dei capoluoghi di provincia: Milano.
-- La pressione parziale del vapore (press) del prospetto corrispondente della norma e i dati delle altre province
-- e della UNI 10349:2016 (indNorma 1) non sono riportati: vanno presi dalla norma.
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 1, 1.7);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 2, 4.2);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 3, 9.2);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 4, 14.0);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 5, 17.9);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 6, 22.5);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 7, 25.1);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 8, 24.1);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 9, 20.4);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 10, 14.0);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 11, 7.9);
INSERT INTO mesi (sigla, indNorma, mese, Te) VALUES ('MI', 0, 12, 3.1);

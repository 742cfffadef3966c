-- Archivio del programma (DATI/zenvozo.mdb), creato da ZenvozoIO.ImpostaDB al primo avvio.
-- materiali: una riga per materiale; norma è la fonte del dato (Tag dei pulsanti di FrmDefPonte),
-- spess [m], rho [kg/m³], lambda [W/mK], res [m²K/W], c [J/kgK], mu [-], ms [kg/m²].
CREATE TABLE materiali (
    ID INTEGER PRIMARY KEY,
    cat TEXT,
    descr TEXT,
    norma TEXT,
    azienda TEXT DEFAULT '',
    spess DOUBLE DEFAULT 0,
    rho DOUBLE DEFAULT 0,
    lambda DOUBLE DEFAULT 0,
    res DOUBLE DEFAULT 0,
    c DOUBLE DEFAULT 0,
    mu DOUBLE DEFAULT 0,
    ms DOUBLE DEFAULT 0);
-- UNI EN ISO 10456:2008, prospetto 3 (mu: valore a secco)
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (1, 'CLS', 'Calcestruzzo armato (1% di acciaio)', '10456', 2300, 2.3, 1000, 130);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (2, 'CLS', 'Calcestruzzo armato (2% di acciaio)', '10456', 2400, 2.5, 1000, 130);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (3, 'CLS', 'Calcestruzzo ad alta densità', '10456', 2400, 2.0, 1000, 130);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (4, 'CLS', 'Calcestruzzo a media densità', '10456', 2000, 1.35, 1000, 100);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (5, 'CLS', 'Calcestruzzo a media densità', '10456', 1800, 1.15, 1000, 100);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (6, 'INT', 'Intonaco di gesso isolante', '10456', 600, 0.18, 1000, 10);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (7, 'INT', 'Intonaco di gesso', '10456', 1000, 0.40, 1000, 10);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (8, 'INT', 'Intonaco di gesso', '10456', 1300, 0.57, 1000, 10);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (9, 'INT', 'Intonaco di calce e sabbia', '10456', 1600, 0.80, 1000, 10);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (10, 'INT', 'Intonaco di cemento e sabbia', '10456', 1800, 1.00, 1000, 10);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (11, 'MUR', 'Granito', '10456', 2600, 2.8, 1000, 10000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (12, 'MUR', 'Marmo', '10456', 2800, 3.5, 1000, 10000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (13, 'MUR', 'Pietra arenaria (roccia sedimentaria)', '10456', 2600, 2.3, 1000, 250);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (14, 'MUR', 'Pietra calcarea tenera', '10456', 1800, 1.1, 1000, 40);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (15, 'MUR', 'Pietra calcarea dura', '10456', 2200, 1.7, 1000, 200);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (16, 'SOL', 'Piastrelle di ceramica o gres', '10456', 2300, 1.3, 840, 1000000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (17, 'SOL', 'Piastrelle di cotto', '10456', 2000, 1.0, 800, 40);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (18, 'SOL', 'Linoleum', '10456', 1200, 0.17, 1400, 1000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (19, 'SOL', 'Massetto di cemento e sabbia', '10456', 1800, 1.00, 1000, 10);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (20, 'SOL', 'Parquet di legno di latifoglia', '10456', 700, 0.18, 1600, 200);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (21, 'IMP', 'Bitume puro', '10456', 1050, 0.17, 1000, 50000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (22, 'IMP', 'Membrana bituminosa', '10456', 1100, 0.23, 1000, 50000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (23, 'IMP', 'Polivinilcloruro (PVC)', '10456', 1390, 0.17, 900, 50000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (24, 'IMP', 'Polietilene a bassa densità', '10456', 920, 0.33, 2200, 100000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (25, 'VAR', 'Acciaio', '10456', 7800, 50, 450, 1000000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (26, 'VAR', 'Acciaio inossidabile', '10456', 7900, 17, 500, 1000000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (27, 'VAR', 'Leghe di alluminio', '10456', 2800, 160, 880, 1000000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (28, 'VAR', 'Rame', '10456', 8900, 380, 380, 1000000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (29, 'VAR', 'Vetro sodo-calcico', '10456', 2500, 1.00, 750, 1000000);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (30, 'VAR', 'Legno di conifera', '10456', 500, 0.13, 1600, 50);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (31, 'VAR', 'Legno di latifoglia', '10456', 700, 0.18, 1600, 200);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (32, 'VAR', 'Pannello di compensato', '10456', 500, 0.13, 1600, 200);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (33, 'VAR', 'Lastra di cartongesso', '10456', 900, 0.25, 1000, 10);
-- UNI 10351: valori di progetto
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (34, 'ISO', 'Polistirene espanso sinterizzato in lastre', '10351p2', 20, 0.040, 1450, 60);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (35, 'ISO', 'Polistirene espanso estruso', '10351p2', 30, 0.035, 1450, 150);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (36, 'ISO', 'Poliuretano espanso rigido in lastre', '10351p2', 35, 0.032, 1400, 60);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (37, 'ISO', 'Pannelli di lana di roccia', '10351p2', 40, 0.040, 1030, 1);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (38, 'ISO', 'Pannelli di lana di vetro', '10351p2', 20, 0.040, 1030, 1);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (39, 'ISO', 'Sughero espanso in lastre', '10351p2', 120, 0.045, 1560, 10);
INSERT INTO materiali (ID, cat, descr, norma, rho, lambda, c, mu) VALUES (40, 'MUR', 'Mattoni pieni di laterizio', '10351p2', 1800, 0.72, 840, 7);

-- terreno: tipi di terreno di UNI EN ISO 13370 (prospetto 7), in ordine di cat;
-- cond = conduttività [W/mK], res = fattore di resistenza al vapore mu (UNI EN ISO 10456)
CREATE TABLE terreno (
    cat INTEGER,
    [desc] TEXT,
    cond DOUBLE,
    res DOUBLE);
INSERT INTO terreno (cat, [desc], cond, res) VALUES (1, 'Argilla o limo', 1.5, 50);
INSERT INTO terreno (cat, [desc], cond, res) VALUES (2, 'Sabbia o ghiaia', 2.0, 50);
INSERT INTO terreno (cat, [desc], cond, res) VALUES (3, 'Roccia omogenea', 3.5, 10000);

-- ambConf: ambienti non climatizzati confinanti e fattore di correzione btr (UNI/TS 11300-1)
CREATE TABLE ambConf (
    ID INTEGER PRIMARY KEY,
    descr TEXT,
    btr DOUBLE);
INSERT INTO ambConf (ID, descr, btr) VALUES (1, 'Ambiente con una parete esterna', 0.40);
INSERT INTO ambConf (ID, descr, btr) VALUES (2, 'Ambiente senza serramenti esterni e con almeno due pareti esterne', 0.50);
INSERT INTO ambConf (ID, descr, btr) VALUES (3, 'Ambiente con serramenti esterni e con almeno due pareti esterne (per esempio autorimesse)', 0.60);
INSERT INTO ambConf (ID, descr, btr) VALUES (4, 'Ambiente con tre pareti esterne (per esempio vani scala esterni)', 0.80);
INSERT INTO ambConf (ID, descr, btr) VALUES (5, 'Piano interrato o seminterrato senza finestre o serramenti esterni', 0.50);
INSERT INTO ambConf (ID, descr, btr) VALUES (6, 'Piano interrato o seminterrato con finestre o serramenti esterni', 0.80);
INSERT INTO ambConf (ID, descr, btr) VALUES (7, 'Sottotetto molto ventilato (copertura discontinua senza feltro o assito)', 1.00);
INSERT INTO ambConf (ID, descr, btr) VALUES (8, 'Sottotetto con altri tetti non isolati', 0.90);
INSERT INTO ambConf (ID, descr, btr) VALUES (9, 'Sottotetto con tetto isolato', 0.70);
INSERT INTO ambConf (ID, descr, btr) VALUES (10, 'Aree interne di circolazione senza muri esterni e con ricambio d''aria minore di 0,5 1/h', 0.00);
INSERT INTO ambConf (ID, descr, btr) VALUES (11, 'Aree interne di circolazione liberamente ventilate', 1.00);
INSERT INTO ambConf (ID, descr, btr) VALUES (12, 'Pavimento su spazio aerato', 0.80);

-- catMat: categorie dei materiali (SER e CPT sono aggiunte da FrmDefPonte)
CREATE TABLE catMat (
    cat TEXT,
    descr TEXT);
INSERT INTO catMat (cat, descr) VALUES ('CLS', 'Calcestruzzi');
INSERT INTO catMat (cat, descr) VALUES ('IMP', 'Impermeabilizzanti e membrane');
INSERT INTO catMat (cat, descr) VALUES ('INA', 'Intercapedini d''aria');
INSERT INTO catMat (cat, descr) VALUES ('INT', 'Intonaci');
INSERT INTO catMat (cat, descr) VALUES ('ISO', 'Isolanti');
INSERT INTO catMat (cat, descr) VALUES ('MUR', 'Murature e pietre');
INSERT INTO catMat (cat, descr) VALUES ('SOL', 'Solai e pavimenti');
INSERT INTO catMat (cat, descr) VALUES ('VAR', 'Materiali vari');

-- legenda della relazione, letta in ZenvozoIO.dsZenvozo; le prime tre righe sono le intestazioni
-- della tabella del clima (temperatura, pressione di vapore e umidità relativa esterne)
CREATE TABLE legenda (
    ID INTEGER PRIMARY KEY,
    Grandezza TEXT,
    Simbolo TEXT,
    Font TEXT,
    Pedice TEXT,
    Colore TEXT,
    [Unità di misura] TEXT);
INSERT INTO legenda VALUES (1, 'Temperatura esterna', 'θ', 'Times New Roman', 'e', 'Black', '°C');
INSERT INTO legenda VALUES (2, 'Pressione di vapore esterna', 'p', 'Times New Roman', 'e', 'Black', 'Pa');
INSERT INTO legenda VALUES (3, 'Umidità relativa esterna', 'φ', 'Times New Roman', 'e', 'Black', '%');
INSERT INTO legenda VALUES (4, 'Temperatura interna', 'θ', 'Times New Roman', 'i', 'Black', '°C');
INSERT INTO legenda VALUES (5, 'Pressione di vapore interna', 'p', 'Times New Roman', 'i', 'Black', 'Pa');
INSERT INTO legenda VALUES (6, 'Umidità relativa interna', 'φ', 'Times New Roman', 'i', 'Black', '%');
INSERT INTO legenda VALUES (7, 'Pressione di saturazione', 'p', 'Times New Roman', 'sat', 'Black', 'Pa');
INSERT INTO legenda VALUES (8, 'Temperatura superficiale interna minima', 'θ', 'Times New Roman', 'si,min', 'Blue', '°C');
INSERT INTO legenda VALUES (9, 'Fattore di temperatura superficiale', 'f', 'Times New Roman', 'Rsi', 'Blue', '-');
INSERT INTO legenda VALUES (10, 'Fattore di temperatura minimo per la muffa', 'f', 'Times New Roman', 'Rsi,min', 'Red', '-');
INSERT INTO legenda VALUES (11, 'Flusso termico per unità di lunghezza', 'Φ', 'Times New Roman', 'l', 'Black', 'W/m');
INSERT INTO legenda VALUES (12, 'Fattore di correzione dello scambio termico', 'b', 'Times New Roman', 'tr', 'Black', '-');
INSERT INTO legenda VALUES (13, 'Spessore', 's', 'Times New Roman', '', 'Black', 'm');
INSERT INTO legenda VALUES (14, 'Conduttività termica', 'λ', 'Times New Roman', '', 'Black', 'W/mK');
INSERT INTO legenda VALUES (15, 'Fattore di resistenza al vapore', 'μ', 'Times New Roman', '', 'Black', '-');
INSERT INTO legenda VALUES (16, 'Resistenza superficiale interna', 'R', 'Times New Roman', 'si', 'Black', 'm²K/W');
INSERT INTO legenda VALUES (17, 'Resistenza superficiale esterna', 'R', 'Times New Roman', 'se', 'Black', 'm²K/W');
INSERT INTO legenda VALUES (18, 'Trasmittanza termica', 'U', 'Times New Roman', '', 'Black', 'W/m²K');
INSERT INTO legenda VALUES (19, 'Coefficiente di accoppiamento termico bidimensionale', 'L', 'Times New Roman', '2D', 'Black', 'W/mK');
INSERT INTO legenda VALUES (20, 'Trasmittanza termica lineica interna', 'ψ', 'Times New Roman', 'i', 'DarkBlue', 'W/mK');
INSERT INTO legenda VALUES (21, 'Trasmittanza termica lineica esterna', 'ψ', 'Times New Roman', 'e', 'DarkBlue', 'W/mK');
INSERT INTO legenda VALUES (22, 'Lunghezza', 'l', 'Times New Roman', '', 'Black', 'm');
INSERT INTO legenda VALUES (23, 'Densità', 'ρ', 'Times New Roman', '', 'Black', 'kg/m³');
INSERT INTO legenda VALUES (24, 'Capacità termica specifica', 'c', 'Times New Roman', '', 'Black', 'J/kgK');
INSERT INTO legenda VALUES (25, 'Resistenza termica', 'R', 'Times New Roman', '', 'Black', 'm²K/W');

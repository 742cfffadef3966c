-- Archivio dei ponti termici del programma (DATI\iris.mdb, Access): modelli letti da FrmNuovoPonte,
-- FrmPonti e FrmNuovoCass con l'Apri(OleDbConnection, ID) di ogni ponte; tabelle come le scrivono
-- i Salva(OleDbConnection, ID) dei ponti (ponti, matPonti, condContorno, terreno, cavita).
-- ponti: come nel file di progetto, più bVal (1 per i casi di validazione aperti in FrmVal)
CREATE TABLE ponti (
    ID INTEGER DEFAULT 0,
    cat TEXT,
    descr TEXT,
    indMese INTEGER DEFAULT 0,
    bCliDefault TINYINT DEFAULT 0,
    m INTEGER DEFAULT 0,
    n INTEGER DEFAULT 0,
    PsiInt DOUBLE DEFAULT 0,
    PsiEst DOUBLE DEFAULT 0,
    bCond TINYINT DEFAULT 0,
    bMuffa TINYINT DEFAULT 0,
    Rse DOUBLE DEFAULT 0,
    RsiV DOUBLE DEFAULT 0,
    RsiOa DOUBLE DEFAULT 0,
    RsiOb DOUBLE DEFAULT 0,
    Test DOUBLE DEFAULT 0,
    URest DOUBLE DEFAULT 0,
    descrParInf TEXT,
    descrParSup TEXT,
    descrSolSx TEXT,
    descrSolDx TEXT,
    bPosIso TINYINT DEFAULT 0,
    bSb TINYINT DEFAULT 0,
    descrSb TEXT,
    Area DOUBLE DEFAULT 0,
    U DOUBLE DEFAULT 0,
    potenza DOUBLE DEFAULT 0,
    nota TEXT,
    bVal TINYINT DEFAULT 0);
-- matPonti: strati delle pareti (tipo par, sol, par2, sol2; n da 1) e celle del nodo (tipo nodo; m, n da 0)
CREATE TABLE matPonti (
    ID INTEGER DEFAULT 0,
    tipo TEXT,
    n INTEGER DEFAULT 0,
    m INTEGER DEFAULT 0,
    cat TEXT,
    descr TEXT,
    lambda DOUBLE DEFAULT 0,
    mu DOUBLE DEFAULT 0,
    spess DOUBLE DEFAULT 0,
    colR INTEGER DEFAULT 255,
    colG INTEGER DEFAULT 255,
    colB INTEGER DEFAULT 255);
-- condContorno: i quattro ambienti del ponte (ClsClimaPonte), una riga per ponte
CREATE TABLE condContorno (ID INTEGER, indMese INTEGER, bCliDefault TINYINT, Test DOUBLE, URest DOUBLE,
    bInt0 INTEGER, bInt1 INTEGER, bInt2 INTEGER, bInt3 INTEGER,
    temper0 DOUBLE, temper1 DOUBLE, temper2 DOUBLE, temper3 DOUBLE,
    UR0 DOUBLE, UR1 DOUBLE, UR2 DOUBLE, UR3 DOUBLE,
    btr0 DOUBLE, btr1 DOUBLE, btr2 DOUBLE, btr3 DOUBLE,
    bAmbNrisc0 INTEGER, bAmbNrisc1 INTEGER, bAmbNrisc2 INTEGER, bAmbNrisc3 INTEGER);
-- terreno: terreno del ponte (ClsTerra), una riga per ponte
CREATE TABLE terreno (IDponte INTEGER, x INTEGER, tipoTerr INTEGER, lambda DOUBLE, mu DOUBLE, area DOUBLE, perimetro DOUBLE, z DOUBLE, z1 DOUBLE);
-- cavita: cavità dei ponti (ClsCavita, nr da 1)
CREATE TABLE cavita (
    ID INTEGER DEFAULT 0,
    nr INTEGER DEFAULT 0,
    nAmb BYTE DEFAULT 0,
    T DOUBLE DEFAULT 0,
    P DOUBLE DEFAULT 0,
    Rs DOUBLE DEFAULT 0,
    Apert DOUBLE DEFAULT 0);
-- cassonetti: i modelli SB0 (compilazione libera), SB1 (non isolato) e SB2 (isolato) che FrmNuovoCass
-- apre in un ClsPonteSB; sezione verticale, esterno a sinistra e interno a destra, cassa in pannelli di
-- compensato (UNI EN ISO 10456) aperta verso l'esterno dalla feritoia del telo, SB2 con lastre di
-- polistirene espanso (UNI 10351); nell'ultima riga l'attacco del telaio di 60 mm (UNI EN ISO 10077-2)
INSERT INTO ponti (ID, cat, descr, indMese, bCliDefault, m, n, PsiInt, PsiEst, bCond, bMuffa, Rse, RsiV, RsiOa, RsiOb, Test, URest, descrParInf, descrParSup, descrSolSx, descrSolDx, bPosIso, bSb, descrSb, Area, U, potenza, nota, bVal) VALUES (100, 'SB', 'SB0', 0, 0, 4, 5, 0, 0, 1, 1, 0.04, 0.13, 0.1, 0.17, 0, 0, '', '', '', '', 255, 1, '', 0, 0, 0, '', 0);
INSERT INTO ponti (ID, cat, descr, indMese, bCliDefault, m, n, PsiInt, PsiEst, bCond, bMuffa, Rse, RsiV, RsiOa, RsiOb, Test, URest, descrParInf, descrParSup, descrSolSx, descrSolDx, bPosIso, bSb, descrSb, Area, U, potenza, nota, bVal) VALUES (101, 'SB', 'SB1', 0, 0, 4, 5, 0, 0, 1, 1, 0.04, 0.13, 0.1, 0.17, 0, 0, '', '', '', '', 255, 1, '', 0, 0, 0, '', 0);
INSERT INTO ponti (ID, cat, descr, indMese, bCliDefault, m, n, PsiInt, PsiEst, bCond, bMuffa, Rse, RsiV, RsiOa, RsiOb, Test, URest, descrParInf, descrParSup, descrSolSx, descrSolDx, bPosIso, bSb, descrSb, Area, U, potenza, nota, bVal) VALUES (102, 'SB', 'SB2', 0, 0, 6, 6, 0, 0, 1, 1, 0.04, 0.13, 0.1, 0.17, 0, 0, '', '', '', '', 255, 1, '', 0, 0, 0, '', 0);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par', 1, 0, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par', 2, 0, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par', 3, 0, 'VAR', 'Attacco del telaio (60 mm)', 0.13, 50, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par', 4, 0, '', '', 0, 0, 0.16, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par', 5, 0, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'sol', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'sol', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.24, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'sol', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'sol', 4, 0, '', '', 0, 0, 0.01, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par2', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par2', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.04, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par2', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par2', 4, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.16, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'par2', 5, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'sol2', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'sol2', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.24, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'sol2', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'sol2', 4, 0, '', '', 0, 0, 0.01, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 0, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.04, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.16, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 4, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 0, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 1, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.04, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 2, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 3, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.16, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 4, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 0, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 1, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.04, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 2, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 3, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.16, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 4, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 0, 3, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 1, 3, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 2, 3, 'VAR', 'Attacco del telaio (60 mm)', 0.13, 50, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 3, 3, '', '', 0, 0, 0.16, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (100, 'nodo', 4, 3, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par', 1, 0, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par', 2, 0, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par', 3, 0, 'VAR', 'Attacco del telaio (60 mm)', 0.13, 50, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par', 4, 0, '', '', 0, 0, 0.16, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par', 5, 0, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'sol', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'sol', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.24, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'sol', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'sol', 4, 0, '', '', 0, 0, 0.01, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par2', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par2', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.04, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par2', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par2', 4, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.16, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'par2', 5, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'sol2', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'sol2', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.24, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'sol2', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'sol2', 4, 0, '', '', 0, 0, 0.01, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 0, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.04, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.16, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 4, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 0, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 1, 1, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 2, 1, '', '', 0, 0, 0.06, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 3, 1, '', '', 0, 0, 0.16, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 4, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 0, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 1, 2, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 2, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 3, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.16, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 4, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 0, 3, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 1, 3, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 2, 3, 'VAR', 'Attacco del telaio (60 mm)', 0.13, 50, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 3, 3, '', '', 0, 0, 0.16, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (101, 'nodo', 4, 3, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par', 1, 0, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par', 2, 0, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par', 3, 0, 'VAR', 'Attacco del telaio (60 mm)', 0.13, 50, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par', 4, 0, '', '', 0, 0, 0.12, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par', 5, 0, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par', 6, 0, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.2, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol', 4, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol', 5, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol', 6, 0, '', '', 0, 0, 0.01, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par2', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par2', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.04, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par2', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par2', 4, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.12, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par2', 5, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'par2', 6, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol2', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol2', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol2', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.2, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol2', 4, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol2', 5, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'sol2', 6, 0, '', '', 0, 0, 0.01, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 0, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 1, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.04, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 2, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 3, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.12, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 4, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 5, 0, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 0, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 1, 1, 'ISO', 'Polistirene espanso sinterizzato in lastre', 0.04, 60, 0.04, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 2, 1, 'ISO', 'Polistirene espanso sinterizzato in lastre', 0.04, 60, 0.06, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 3, 1, 'ISO', 'Polistirene espanso sinterizzato in lastre', 0.04, 60, 0.12, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 4, 1, 'ISO', 'Polistirene espanso sinterizzato in lastre', 0.04, 60, 0.02, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 5, 1, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 0, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 1, 2, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 2, 2, '', '', 0, 0, 0.06, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 3, 2, '', '', 0, 0, 0.12, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 4, 2, 'ISO', 'Polistirene espanso sinterizzato in lastre', 0.04, 60, 0.02, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 5, 2, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 0, 3, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 1, 3, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 2, 3, 'ISO', 'Polistirene espanso sinterizzato in lastre', 0.04, 60, 0.06, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 3, 3, 'ISO', 'Polistirene espanso sinterizzato in lastre', 0.04, 60, 0.12, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 4, 3, 'ISO', 'Polistirene espanso sinterizzato in lastre', 0.04, 60, 0.02, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 5, 3, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 0, 4, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 1, 4, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 2, 4, 'VAR', 'Pannello di compensato', 0.13, 200, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 3, 4, 'VAR', 'Pannello di compensato', 0.13, 200, 0.12, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 4, 4, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 5, 4, 'VAR', 'Pannello di compensato', 0.13, 200, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 0, 5, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 1, 5, '', '', 0, 0, 0.04, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 2, 5, 'VAR', 'Attacco del telaio (60 mm)', 0.13, 50, 0.06, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 3, 5, '', '', 0, 0, 0.12, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 4, 5, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (102, 'nodo', 5, 5, '', '', 0, 0, 0.02, 255, 255, 255);
INSERT INTO condContorno (ID, indMese, bCliDefault, Test, URest, bInt0, bInt1, bInt2, bInt3, temper0, temper1, temper2, temper3, UR0, UR1, UR2, UR3, btr0, btr1, btr2, btr3, bAmbNrisc0, bAmbNrisc1, bAmbNrisc2, bAmbNrisc3) VALUES (100, 0, 1, 0, 0.8, 0, 2, -1, -1, 0, 20, 20, 20, 0.65, 0.65, 0.65, 0.65, 0.5, 0.5, 0.5, 0.5, 0, 0, 0, 0);
INSERT INTO condContorno (ID, indMese, bCliDefault, Test, URest, bInt0, bInt1, bInt2, bInt3, temper0, temper1, temper2, temper3, UR0, UR1, UR2, UR3, btr0, btr1, btr2, btr3, bAmbNrisc0, bAmbNrisc1, bAmbNrisc2, bAmbNrisc3) VALUES (101, 0, 1, 0, 0.8, 0, 2, -1, -1, 0, 20, 20, 20, 0.65, 0.65, 0.65, 0.65, 0.5, 0.5, 0.5, 0.5, 0, 0, 0, 0);
INSERT INTO condContorno (ID, indMese, bCliDefault, Test, URest, bInt0, bInt1, bInt2, bInt3, temper0, temper1, temper2, temper3, UR0, UR1, UR2, UR3, btr0, btr1, btr2, btr3, bAmbNrisc0, bAmbNrisc1, bAmbNrisc2, bAmbNrisc3) VALUES (102, 0, 1, 0, 0.8, 0, 2, -1, -1, 0, 20, 20, 20, 0.65, 0.65, 0.65, 0.65, 0.5, 0.5, 0.5, 0.5, 0, 0, 0, 0);
INSERT INTO terreno (IDponte, x, tipoTerr, lambda, mu, area, perimetro, z, z1) VALUES (100, 0, 0, 2, 50, 0, 0, 0, 0);
INSERT INTO terreno (IDponte, x, tipoTerr, lambda, mu, area, perimetro, z, z1) VALUES (101, 0, 0, 2, 50, 0, 0, 0, 0);
INSERT INTO terreno (IDponte, x, tipoTerr, lambda, mu, area, perimetro, z, z1) VALUES (102, 0, 0, 2, 50, 0, 0, 0, 0);
-- casi di validazione: i due casi bidimensionali di UNI EN ISO 10211, appendice A, di cui FrmVal contiene
-- i valori di riferimento (categoria SNr, bVal = 1). Caso 1: mezza colonna quadrata di lato 1 m (0,5 x 1 m,
-- lambda 1 W/mK) a temperature superficiali imposte, 20 °C sul lato inferiore e 0 °C sugli altri, lato destro
-- adiabatico (asse di simmetria); le resistenze superficiali nulle della norma sono date come 0,0001 m²K/W,
-- perché il calcolo tiene il coefficiente liminare precedente per una resistenza nulla. Caso 2: struttura di
-- 500 x 47,5 mm in calcestruzzo (1,15 W/mK, 6 mm), legno (0,12 W/mK, 15 x 5 mm), isolante (0,029 W/mK) e
-- profilo di alluminio (230 W/mK, 1,5 mm), 20 °C con Rsi 0,11 m²K/W sotto e 0 °C con Rse 0,06 m²K/W sopra,
-- bordi laterali adiabatici; colonne del nodo suddivise verso il profilo per infittire la griglia
INSERT INTO ponti (ID, cat, descr, indMese, bCliDefault, m, n, PsiInt, PsiEst, bCond, bMuffa, Rse, RsiV, RsiOa, RsiOb, Test, URest, descrParInf, descrParSup, descrSolSx, descrSolDx, bPosIso, bSb, descrSb, Area, U, potenza, nota, bVal) VALUES (110, 'SNr', 'Caso 1', 0, 0, 1, 1, 0, 0, 1, 1, 0.0001, 0.0001, 0.0001, 0.0001, 0, 0, '', '', '', '', 0, 0, NULL, 0, 0, 0, NULL, 1);
INSERT INTO ponti (ID, cat, descr, indMese, bCliDefault, m, n, PsiInt, PsiEst, bCond, bMuffa, Rse, RsiV, RsiOa, RsiOb, Test, URest, descrParInf, descrParSup, descrSolSx, descrSolDx, bPosIso, bSb, descrSb, Area, U, potenza, nota, bVal) VALUES (111, 'SNr', 'Caso 2', 0, 0, 5, 8, 0, 0, 1, 1, 0.06, 0.11, 0.11, 0.11, 0, 0, '', '', '', '', 0, 0, NULL, 0, 0, 0, NULL, 1);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (110, 'par', 1, 0, 'VAR', 'Materiale omogeneo (EN ISO 10211, caso 1)', 1, 1, 0.5, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (110, 'sol', 1, 0, 'VAR', 'Materiale omogeneo (EN ISO 10211, caso 1)', 1, 1, 1, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (110, 'par2', 1, 0, 'VAR', 'Materiale omogeneo (EN ISO 10211, caso 1)', 1, 1, 0.5, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (110, 'sol2', 1, 0, 'VAR', 'Materiale omogeneo (EN ISO 10211, caso 1)', 1, 1, 1, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (110, 'nodo', 0, 0, 'VAR', 'Materiale omogeneo (EN ISO 10211, caso 1)', 1, 1, 0.5, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par', 1, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0015, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par', 2, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0135, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par', 3, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.005, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par', 4, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.01, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par', 5, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par', 6, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.05, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par', 7, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.1, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par', 8, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.3, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol', 1, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.006, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol', 2, 0, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.005, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol', 3, 0, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.0015, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol', 4, 0, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.0335, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol', 5, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0015, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par2', 1, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.0015, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par2', 2, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.0135, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par2', 3, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.005, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par2', 4, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.01, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par2', 5, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.02, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par2', 6, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.05, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par2', 7, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.1, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'par2', 8, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.3, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol2', 1, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.006, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol2', 2, 0, 'VAR', 'Legno (EN ISO 10211, caso 2, materiale 2)', 0.12, 50, 0.005, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol2', 3, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0015, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol2', 4, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0335, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'sol2', 5, 0, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0015, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 0, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.0015, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 1, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.0135, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 2, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.005, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 3, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.01, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 4, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.02, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 5, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.05, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 6, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.1, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 7, 0, 'CLS', 'Calcestruzzo (EN ISO 10211, caso 2, materiale 1)', 1.15, 100, 0.3, 165, 165, 165);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 0, 1, 'VAR', 'Legno (EN ISO 10211, caso 2, materiale 2)', 0.12, 50, 0.0015, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 1, 1, 'VAR', 'Legno (EN ISO 10211, caso 2, materiale 2)', 0.12, 50, 0.0135, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 2, 1, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.005, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 3, 1, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.01, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 4, 1, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.02, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 5, 1, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.05, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 6, 1, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.1, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 7, 1, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.3, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 0, 2, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0015, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 1, 2, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0135, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 2, 2, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.005, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 3, 2, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.01, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 4, 2, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.02, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 5, 2, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.05, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 6, 2, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.1, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 7, 2, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.3, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 0, 3, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0015, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 1, 3, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.0135, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 2, 3, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.005, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 3, 3, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.01, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 4, 3, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.02, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 5, 3, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.05, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 6, 3, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.1, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 7, 3, 'ISO', 'Isolante (EN ISO 10211, caso 2, materiale 3)', 0.029, 60, 0.3, 255, 230, 110);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 0, 4, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0015, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 1, 4, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.0135, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 2, 4, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.005, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 3, 4, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.01, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 4, 4, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.02, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 5, 4, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.05, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 6, 4, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.1, 160, 200, 150);
INSERT INTO matPonti (ID, tipo, n, m, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (111, 'nodo', 7, 4, 'VAR', 'Alluminio (EN ISO 10211, caso 2, materiale 4)', 230, 1000000, 0.3, 160, 200, 150);
INSERT INTO condContorno (ID, indMese, bCliDefault, Test, URest, bInt0, bInt1, bInt2, bInt3, temper0, temper1, temper2, temper3, UR0, UR1, UR2, UR3, btr0, btr1, btr2, btr3, bAmbNrisc0, bAmbNrisc1, bAmbNrisc2, bAmbNrisc3) VALUES (110, 0, 0, 0, 0.65, 2, 0, -1, -1, 20, 0, 20, 20, 0.65, 0.65, 0.65, 0.65, 0.5, 0.5, 0.5, 0.5, 0, 0, 0, 0);
INSERT INTO condContorno (ID, indMese, bCliDefault, Test, URest, bInt0, bInt1, bInt2, bInt3, temper0, temper1, temper2, temper3, UR0, UR1, UR2, UR3, btr0, btr1, btr2, btr3, bAmbNrisc0, bAmbNrisc1, bAmbNrisc2, bAmbNrisc3) VALUES (111, 0, 0, 0, 0.65, 2, 0, -1, -1, 20, 0, 20, 20, 0.65, 0.65, 0.65, 0.65, 0.5, 0.5, 0.5, 0.5, 0, 0, 0, 0);
INSERT INTO terreno (IDponte, x, tipoTerr, lambda, mu, area, perimetro, z, z1) VALUES (110, 0, 0, 2, 50, 0, 0, 0, 0);
INSERT INTO terreno (IDponte, x, tipoTerr, lambda, mu, area, perimetro, z, z1) VALUES (111, 0, 0, 2, 50, 0, 0, 0, 0);

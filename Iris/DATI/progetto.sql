-- Schema di un file di progetto (.iris), creato vuoto da modIris.SalvaProgIris prima di salvare;
-- ZenvozoIO.ImpostaDB lo usa anche per DATI\iris.mdb (i modelli dei ponti), prima di iris.sql.
-- prog: dati del progetto, del clima (IndNorma, comune IDcom) e delle condizioni interne
CREATE TABLE prog (
    descr TEXT,
    IDcom INTEGER DEFAULT 0,
    alt DOUBLE DEFAULT 0,
    sigla TEXT,
    siglaRif TEXT,
    indNorma INTEGER DEFAULT 0,
    indGG INTEGER DEFAULT 0,
    tipoCondInt INTEGER DEFAULT 0,
    indClass INTEGER DEFAULT 0,
    Tint DOUBLE DEFAULT 0,
    PhiI DOUBLE DEFAULT 0,
    prodVap DOUBLE DEFAULT 0,
    ricAria DOUBLE DEFAULT 0,
    vol DOUBLE DEFAULT 0,
    nCost DOUBLE DEFAULT 0,
    ricAria0 DOUBLE DEFAULT 0,
    ricAria1 DOUBLE DEFAULT 0,
    Bcc INTEGER DEFAULT 0,
    tipoProg INTEGER DEFAULT 0,
    bDetr INTEGER DEFAULT 0,
    destUso INTEGER DEFAULT 0,
    annoLim INTEGER DEFAULT 0);
-- anagrafica: committente e luogo del progetto (ClsProg.Anagr)
CREATE TABLE anagrafica (
    committente TEXT,
    indirizzo TEXT,
    comune TEXT,
    progettista TEXT);
-- climaUte: clima mensile del progetto quando non è di una norma (IndNorma < 0), mese da 1 a 12
CREATE TABLE climaUte (
    mese INTEGER,
    Te DOUBLE DEFAULT 0,
    Press DOUBLE DEFAULT 0,
    Urel DOUBLE DEFAULT 0);
-- ponti: ponti termici e cassonetti (cat = 'SB'); indMese, bCliDefault, Test e URest sono di ClsClimaPonte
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
    nota TEXT);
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
CREATE TABLE cavita (
    ID INTEGER DEFAULT 0,
    nr INTEGER DEFAULT 0,
    nAmb BYTE DEFAULT 0,
    T DOUBLE DEFAULT 0,
    P DOUBLE DEFAULT 0,
    Rs DOUBLE DEFAULT 0,
    Apert DOUBLE DEFAULT 0);
-- pareti e paretiMat: pareti del progetto (ClsPareteIris) e i loro strati (n da 1); IDzona è la
-- zona dell'edificio (0 senza zone)
CREATE TABLE pareti (
    ID INTEGER,
    IDzona INTEGER DEFAULT 0,
    descr TEXT,
    orient INTEGER DEFAULT 0,
    Rse DOUBLE DEFAULT 0.04,
    Rsi DOUBLE DEFAULT 0.13,
    U DOUBLE DEFAULT 0,
    spess DOUBLE DEFAULT 0,
    area DOUBLE DEFAULT 0);
CREATE TABLE paretiMat (
    ID INTEGER,
    IDzona INTEGER DEFAULT 0,
    n INTEGER,
    cat TEXT,
    descr TEXT,
    lambda DOUBLE DEFAULT 0,
    mu DOUBLE DEFAULT 0,
    rho DOUBLE DEFAULT 0,
    c DOUBLE DEFAULT 0,
    spess DOUBLE DEFAULT 0,
    res DOUBLE DEFAULT 0,
    colR INTEGER DEFAULT 255,
    colG INTEGER DEFAULT 255,
    colB INTEGER DEFAULT 255);
-- finestre: serramenti del progetto (ClsFinestraIris)
CREATE TABLE finestre (
    ID INTEGER DEFAULT 0,
    descr TEXT,
    Uw DOUBLE DEFAULT 0,
    spess DOUBLE DEFAULT 0,
    mu DOUBLE DEFAULT 0,
    area DOUBLE DEFAULT 0);

-- Archivio utente (zenvozoU.db, SQLite), creato da ZenvozoIO.ApriConnUte quando manca nella
-- cartella percorsoDb, con le tabelle di progetto.sql (ponti, pareti, finestre...) e queste.
-- materiali: materiali dell'utente (azienda 'UTE' o vuota, categoria CPT per le correzioni dei
-- ponti termici) e delle aziende (azienda = nome); colonne come nell'archivio del programma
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
-- attivazione: data del primo avvio (ZenvozoAttiv)
CREATE TABLE attivazione (
    primoAvvio TEXT);
-- finTelai: telai dei serramenti dell'archivio (ID del serramento)
CREATE TABLE finTelai (
    ID INTEGER DEFAULT 0,
    spess DOUBLE DEFAULT 0,
    Uf DOUBLE DEFAULT 0,
    indMat TINYINT DEFAULT 0,
    tipoMat TINYINT DEFAULT 0);

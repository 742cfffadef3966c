-- Archivio utente (zenvozoU.db, SQLite), creato da ZenvozoIO.ApriConnUte quando manca nella
-- cartella percorsoDb; le tabelle di ponti, pareti e serramenti si creano al primo salvataggio.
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

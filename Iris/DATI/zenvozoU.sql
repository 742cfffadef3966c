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
-- cavita: cavità dei ponti termici (ClsCavita), creata qui perché ClsPonte.Elimina la svuota
-- anche quando nessun ponte salvato ne ha
CREATE TABLE cavita (ID INTEGER DEFAULT 0, nr INTEGER DEFAULT 0, Namb BYTE DEFAULT 0, T DOUBLE DEFAULT 0, P DOUBLE DEFAULT 0, Rs DOUBLE DEFAULT 0, Apert DOUBLE DEFAULT 0);

Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Percorsi e connessioni agli archivi dei programmi Zenvozo
''' </summary>
Public Module ZenvozoIO

    ''' <summary>
    ''' Scelta di salvataggio passata da un elemento all'altro: nulla prima di ogni scelta, forza
    ''' e domanda dopo la risposta dell'utente; un valore negativo (annulla) è la rinuncia
    ''' </summary>
    Public Enum Salva
        annulla = -1
        nulla = 0
        forza = 1
        domanda = 2
    End Enum
    ''' <summary>
    ''' Tipo di archivio per la stringa di connessione
    ''' </summary>
    Public Enum TipoConn
        Access
        Access2003
        SQLite
    End Enum

    ''' <summary>
    ''' Progetto in uso
    ''' </summary>
    Public Prog As ClsProg
    ''' <summary>
    ''' Archivio del programma (DATI\zenvozo.mdb)
    ''' </summary>
    Public conn As OleDbConnection
    ''' <summary>
    ''' Archivio utente (zenvozoU.db nella cartella percorsoDb)
    ''' </summary>
    Public connUte As SQLiteConnection
    ''' <summary>
    ''' Cartella dell'archivio utente
    ''' </summary>
    Public percorsoDb As String
    ''' <summary>
    ''' Cartella dell'archivio utente prima dell'ultima modifica
    ''' </summary>
    Public old_percorsoDb As String
    ''' <summary>
    ''' Cartella dei dati dell'utente
    ''' </summary>
    Public percorsoUte As String
    ''' <summary>
    ''' Cartella del programma, che contiene DATI
    ''' </summary>
    Public percorsoAppl As String
    ''' <summary>
    ''' Password degli archivi del programma
    ''' </summary>
    Public psswd As String = ""
    ''' <summary>
    ''' Tabelle lette dall'archivio del programma (legenda)
    ''' </summary>
    Public dsZenvozo As DataSet

    ''' <summary>
    ''' Stringa di connessione all'archivio del tipo indicato
    ''' </summary>
    Public Function StringaConn(tipo As ZenvozoIO.TipoConn, percorso As String, pwd As String) As String
        Select Case tipo
            Case TipoConn.Access
                Return $"Provider=Microsoft.ACE.OLEDB.12.0;Data Source={percorso};Jet OLEDB:Database Password={pwd};"
            Case TipoConn.Access2003
                Return $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={percorso};Jet OLEDB:Database Password={pwd};"
            Case Else
                Return $"Data Source={percorso};"
        End Select
    End Function

    ''' <summary>
    ''' Chiude le connessioni al server Zenvozo: le richieste di ZenvozoAttiv non ne lasciano
    ''' aperte, quindi all'uscita non resta nulla da chiudere
    ''' </summary>
    Public Sub ChiudiConnServer()
    End Sub

    ''' <summary>
    ''' Esegue sulla connessione aperta le istruzioni del file SQL, ognuna chiusa da ";" a fine riga
    ''' </summary>
    Public Sub EseguiSql(cnn As IDbConnection, file As String)
        For Each istr In Regex.Split(IO.File.ReadAllText(file), ";[ \t]*\r?$", RegexOptions.Multiline)
            If istr.Trim = "" Then Continue For
            Using cmd = cnn.CreateCommand()
                cmd.CommandText = istr
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Aggiunge al comando il parametro con nome (Nothing per un segnaposto "?") e valore
    ''' </summary>
    Friend Sub AggiungiPar(cmd As IDbCommand, nome As String, valore As Object)
        Dim p As IDbDataParameter = cmd.CreateParameter
        p.ParameterName = nome : p.Value = valore
        cmd.Parameters.Add(p)
    End Sub

    ''' <summary>
    ''' Esegue con il comando le istruzioni CREATE TABLE; una tabella già presente resta com'è
    ''' </summary>
    Friend Sub CreaTabelle(cmd As IDbCommand, ParamArray testi As String())
        For Each testo In testi
            cmd.CommandText = testo
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' tabella già presente
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Inserisce nella tabella una riga con i valori delle colonne, nello stesso ordine
    ''' </summary>
    Friend Sub Inserisci(cmd As IDbCommand, tabella As String, colonne As IList(Of String), valori As IList(Of Object))
        cmd.CommandText = $"INSERT INTO {tabella} ({String.Join(", ", colonne)}) VALUES ({String.Join(", ", colonne.Select(Function(c) "?"))})"
        cmd.Parameters.Clear()
        For Each v In valori
            AggiungiPar(cmd, Nothing, v)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Apre la connessione all'archivio utente sFile; un archivio nuovo riceve le tabelle di
    ''' zenvozoU.sql (quelle di ponti, pareti e serramenti si creano al primo salvataggio)
    ''' </summary>
    Friend Sub ApriArchivioUte(cnn As SQLiteConnection, sFile As String)
        Dim bNuovo = Not File.Exists(sFile)
        cnn.Open()
        If bNuovo Then EseguiSql(cnn, Path.Combine(percorsoAppl, "DATI", "zenvozoU.sql"))
    End Sub

    ''' <summary>
    ''' Riapre l'archivio utente della cartella percorsoDb, creandolo vuoto se manca;
    ''' se non si apre la connessione resta chiusa
    ''' </summary>
    Public Sub ApriConnUte()
        If connUte IsNot Nothing Then connUte.Close()
        Dim sFile = Path.Combine(percorsoDb, "zenvozoU.db")
        connUte = New SQLiteConnection(StringaConn(TipoConn.SQLite, sFile, ""))
        Try
            ApriArchivioUte(connUte, sFile)
        Catch ex As Exception
            connUte.Close()
            MessageBox.Show($"Impossibile aprire l'archivio utente '{sFile}': {ex.Message}", "Archivio utente", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Imposta le cartelle, crea dagli script di DATI gli archivi che mancano o sono più vecchi
    ''' dei loro script, apre l'archivio del programma e quello utente e legge la legenda
    ''' </summary>
    Public Sub ImpostaDB()
        percorsoAppl = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        percorsoUte = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Zenvozo", "Iris")
        Directory.CreateDirectory(percorsoUte)
        ' la cartella dell'archivio utente scelta dal menu Archivio
        Dim sPercorso = Path.Combine(percorsoUte, "percorsoDb.txt")
        percorsoDb = If(File.Exists(sPercorso), File.ReadAllText(sPercorso).Trim, percorsoUte)

        Dim dati = Path.Combine(percorsoAppl, "DATI")
        For Each nome In {"zenvozo", "clima", "iris"}
            Dim sql = Path.Combine(dati, nome & ".sql")
            Dim mdb = Path.Combine(dati, nome & ".mdb")
            ' un archivio più vecchio del suo script (programma aggiornato) si ricrea
            If Not File.Exists(sql) OrElse File.GetLastWriteTimeUtc(mdb) >= File.GetLastWriteTimeUtc(sql) Then Continue For
            File.Delete(mdb)
            Using cnn As New OleDbConnection(StringaConn(TipoConn.Access, mdb, psswd))
                cnn.Open()
                ' i modelli dei ponti stanno nelle tabelle di un file di progetto
                If nome = "iris" Then EseguiSql(cnn, Path.Combine(dati, "progetto.sql"))
                EseguiSql(cnn, sql)
            End Using
        Next

        If conn IsNot Nothing Then conn.Close()
        conn = New OleDbConnection(StringaConn(TipoConn.Access, Path.Combine(dati, "zenvozo.mdb"), psswd))
        conn.Open()
        dsZenvozo = New DataSet
        Using da As New OleDbDataAdapter("SELECT * FROM legenda ORDER BY ID", conn)
            da.Fill(dsZenvozo, "legenda")
        End Using

        ApriConnUte()
    End Sub
End Module

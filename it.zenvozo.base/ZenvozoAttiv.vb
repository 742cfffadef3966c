Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Attivazione del software: codice macchina, periodo di prova contato dal primo avvio registrato
''' nell'archivio utente e verifica degli aggiornamenti sul server web Zenvozo (indirizzo in
''' My.Settings.UrlServer).
''' </summary>
Public Module ZenvozoAttiv

    ''' <summary>
    ''' Tipo di attivazione: Demo (periodo di prova); i numeri da 1 sono i tipi di licenza che FrmSplash distingue.
    ''' </summary>
    Public Enum TipoAttiv
        Demo = 0
    End Enum

    ''' <summary>
    ''' Durata del periodo di prova in giorni.
    ''' </summary>
    Public Const GiorniProva As Integer = 30

    ''' <summary>
    ''' Codice di questa macchina, ricavato dal nome del computer e dell'utente.
    ''' </summary>
    Public SN As String = CodiceMacchina()

    ''' <summary>
    ''' Tipo di attivazione in uso (TipoAttiv). Il codice di attivazione è verificato dal server:
    ''' finché il server non lo accetta resta Demo.
    ''' </summary>
    Public bTipoAttiv As Byte = TipoAttiv.Demo

    ' Risposta del server sugli aggiornamenti (versione, link) e indirizzo a cui è stata chiesta.
    Private aggiorn As String()
    Private urlAggiorn As String

    Private Function CodiceMacchina() As String
        Using sha As SHA256 = SHA256.Create()
            Dim h = sha.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName & "|" & Environment.UserName))
            Return BitConverter.ToUInt32(h, 0).ToString("D10")
        End Using
    End Function

    ''' <summary>
    ''' Pone una richiesta al server web Zenvozo e ne restituisce la risposta;
    ''' Nothing se il server non risponde entro pochi secondi.
    ''' </summary>
    ''' <param name="richiesta">Percorso e parametri dopo l'indirizzo del server</param>
    Friend Function ChiediServer(richiesta As String) As String
        Try
            Dim req = CType(WebRequest.Create(My.Settings.UrlServer & richiesta), HttpWebRequest)
            req.Timeout = 3000
            req.ReadWriteTimeout = 3000
            Using resp = req.GetResponse(), sr As New StreamReader(resp.GetResponseStream())
                Return sr.ReadToEnd()
            End Using
        Catch ex As WebException
            If ex.Response Is Nothing Then Return Nothing
            Using sr As New StreamReader(ex.Response.GetResponseStream())
                Return sr.ReadToEnd()
            End Using
        End Try
    End Function

    ''' <summary>
    ''' Verifica sul server se c'è una versione più recente di quella in uso.
    ''' Il server è interrogato una volta sola per indirizzo.
    ''' </summary>
    ''' <param name="i">0: numero della nuova versione; 1: link per scaricarla</param>
    ''' <returns>"" se non c'è una versione più recente o il server non risponde</returns>
    Public Function VerificaAggiorn(i As Integer) As String
        If aggiorn Is Nothing OrElse urlAggiorn <> My.Settings.UrlServer Then
            urlAggiorn = My.Settings.UrlServer
            aggiorn = {"", ""}
            Dim risp = ChiediServer("aggiornamento")
            If risp IsNot Nothing Then
                Dim righe = risp.Split({vbCrLf, vbLf}, StringSplitOptions.None)
                Dim vers As Version = Nothing
                If righe.Length > 1 AndAlso Version.TryParse(righe(0).Trim, vers) AndAlso
                   vers > My.Application.Info.Version Then
                    aggiorn = {righe(0).Trim, righe(1).Trim}
                End If
            End If
        End If
        Return aggiorn(i)
    End Function

    ''' <summary>
    ''' Giorni rimanenti del periodo di prova, contati dal primo avvio registrato nella tabella
    ''' attivazione dell'archivio utente della cartella dell'utente (ZenvozoIO.percorsoUte): un
    ''' archivio nuovo in un'altra cartella (percorsoDb) non riapre la prova.
    ''' </summary>
    ''' <param name="b">True: se il primo avvio non è registrato, registra oggi</param>
    ''' <returns>Giorni rimanenti: 0 o meno a prova scaduta</returns>
    Public Function VerifAttiv(b As Boolean) As Integer
        Dim sFile = Path.Combine(ZenvozoIO.percorsoUte, "zenvozoU.db")
        Using cnn As New SQLiteConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.SQLite, sFile, "")),
              cmd As New SQLiteCommand("SELECT MIN(primoAvvio) FROM attivazione", cnn)
            ZenvozoIO.ApriArchivioUte(cnn, sFile)
            Dim v = cmd.ExecuteScalar()
            If v Is Nothing OrElse IsDBNull(v) Then
                If b Then
                    cmd.CommandText = "INSERT INTO attivazione (primoAvvio) VALUES (@primo)"
                    cmd.Parameters.AddWithValue("@primo", Date.Today.ToString("yyyy-MM-dd"))
                    cmd.ExecuteNonQuery()
                End If
                Return GiorniProva
            End If
            ' Una data illeggibile vale come prova scaduta; una data futura non allunga la prova.
            Dim primo As Date
            If Not Date.TryParseExact(v.ToString, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture,
                                      Globalization.DateTimeStyles.None, primo) Then Return 0
            Return Math.Min(GiorniProva, GiorniProva - (Date.Today - primo).Days)
        End Using
    End Function

    ''' <summary>
    ''' Esegue azione se il programma è attivato o restano giorni di prova;
    ''' altrimenti apre FrmPW per l'attivazione.
    ''' </summary>
    ''' <param name="giorni">Giorni di prova rimanenti (VerifAttiv)</param>
    ''' <param name="azione">Avvio del programma</param>
    Public Sub AvviaSoftware(giorni As Integer, azione As Action)
        If bTipoAttiv <> TipoAttiv.Demo OrElse giorni > 0 Then
            azione()
            Exit Sub
        End If
        Using _FrmPW As New FrmPW
            _FrmPW.CallMain = azione
            _FrmPW.lblTempo.Text = String.Format("Tempo rimanente: {0} giorni.", giorni)
            _FrmPW.BtnDemo.Enabled = False
            _FrmPW.ShowDialog()
        End Using
    End Sub
End Module

Imports System.Data.SQLite

''' <summary>
''' Prova e attivazione (ZenvozoAttiv), su un archivio utente nuovo in una cartella temporanea.
''' </summary>
Public Class AttivTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own random folder and a new
    ''' user archive.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        ' This points the shared ZenvozoIO state at the folder. The empty attivazione table means
        ' no first-start date is recorded yet.
        ZenvozoIO.percorsoUte = dir
        ZenvozoIO.connUte = New SQLiteConnection("Data Source=" & Path.Combine(dir, "zenvozoU.db"))
        ZenvozoIO.connUte.Open()
        Sql("CREATE TABLE attivazione (primoAvvio TEXT)")
    End Sub

    ''' <summary>
    ''' Dispose is called after each test. The connection is closed before the folder is deleted,
    ''' and Reload drops the UrlServer value set by Server.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ZenvozoIO.connUte.Close()
        Directory.Delete(dir, True)
        it.zenvozo.base.My.MySettings.Default.Reload()
    End Sub

    Private Function Sql(testo As String, Optional valore As Object = Nothing) As Object
        Using cmd As New SQLiteCommand(testo, ZenvozoIO.connUte)
            cmd.Parameters.AddWithValue("@v", valore)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Stand-in del server in ascolto su una porta libera, con la versione data nel file aggiornamento.txt.
    Private Function Server(versione As String) As Net.HttpListener
        ' Port 0 lets the system pick a free port, which is released at once so WebServer can bind
        ' it.
        Dim tcp As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        tcp.Start()
        Dim porta = CType(tcp.LocalEndpoint, Net.IPEndPoint).Port
        tcp.Stop()
        ' The first line is the offered version and the second is the download link, matching what
        ' VerificaAggiorn(0) and VerificaAggiorn(1) return.
        File.WriteAllLines(Path.Combine(dir, "aggiornamento.txt"), {versione, "http://127.0.0.1/SetupIris.zip"})
        it.zenvozo.base.My.MySettings.Default("UrlServer") = String.Format("http://127.0.0.1:{0}/", porta)
        Return WebServer.Avvia(porta, Path.Combine(dir, "aggiornamento.txt"))
    End Function

    <Fact>
    Public Sub NuovoArchivioDaProvaIntera()
        ' On an empty table the full trial remains, and today's date is stored as the first start.
        Assert.Equal(ZenvozoAttiv.GiorniProva, ZenvozoAttiv.VerifAttiv(True))
        Assert.Equal(Date.Today.ToString("yyyy-MM-dd"), Sql("SELECT primoAvvio FROM attivazione"))
    End Sub

    <Fact>
    Public Sub AltroArchivioNonRiapreLaProva()
        ' The stored first start is one day past the trial length, so the trial has run out.
        Sql("INSERT INTO attivazione (primoAvvio) VALUES (@v)", Date.Today.AddDays(-ZenvozoAttiv.GiorniProva - 1).ToString("yyyy-MM-dd"))
        ' Archivio > "Modifica percorso archivio" su una cartella senza archivio: ne nasce uno nuovo
        ZenvozoIO.percorsoAppl = AppDomain.CurrentDomain.BaseDirectory
        ZenvozoIO.percorsoDb = Directory.CreateDirectory(Path.Combine(dir, "altro")).FullName
        ' Reopening on a folder without an archive creates a new one, yet the expired trial must
        ' still count.
        ZenvozoIO.ApriConnUte()
        Assert.True(ZenvozoAttiv.VerifAttiv(True) <= 0)
    End Sub

    <Fact>
    Public Sub ProvaScadutaNonAvvia()
        Sql("INSERT INTO attivazione (primoAvvio) VALUES (@v)", Date.Today.AddDays(-ZenvozoAttiv.GiorniProva - 1).ToString("yyyy-MM-dd"))
        Dim giorni = ZenvozoAttiv.VerifAttiv(True)
        Assert.True(giorni <= 0)

        ' FrmPW è modale: se ne legge lo stato e la si chiude.
        Dim avviato = False
        ' demo stays Nothing until FrmPW appears, so the final check also fails if the form never
        ' opened.
        Dim demo As Boolean? = Nothing
        Rispondi(Sub() ZenvozoAttiv.AvviaSoftware(giorni, Sub() avviato = True),
                 Sub(f)
                     If Not TypeOf f Is FrmPW Then Exit Sub
                     demo = CType(f, FrmPW).BtnDemo.Enabled
                     f.Close()
                 End Sub)
        ' The start callback never ran, and the demo button was disabled.
        Assert.False(avviato)
        Assert.Equal(False, demo)
    End Sub

    ' Versione del programma in uso: il runner non dà un assembly d'ingresso, vale la libreria base.
    Private ReadOnly v As Version = If(Reflection.Assembly.GetEntryAssembly(), GetType(FrmPW).Assembly).GetName().Version

    <Fact>
    Public Sub VersionePiuRecenteDaLink()
        ' One major version higher is always newer than the running one.
        Using Server(New Version(v.Major + 1, 0, 0, 0).ToString)
            Assert.Equal(New Version(v.Major + 1, 0, 0, 0).ToString, ZenvozoAttiv.VerificaAggiorn(0))
            Assert.Equal("http://127.0.0.1/SetupIris.zip", ZenvozoAttiv.VerificaAggiorn(1))
        End Using
    End Sub

    <Fact>
    Public Sub StessaVersioneNessunAggiornamento()
        Using Server(v.ToString)
            ' An equal version yields an empty string, meaning there is no update.
            Assert.Equal("", ZenvozoAttiv.VerificaAggiorn(0))
        End Using
    End Sub
End Class

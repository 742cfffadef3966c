''' <summary>
''' These tests check that ZenvozoIO.ImpostaDB builds and opens both archives in an empty
''' configuration folder, and that it follows a redirect written to percorsoDb.txt on a second call.
''' They also check that a window joint saved to an archive lacking finGiunti can be read back. Each
''' test points XDG_CONFIG_HOME, or a new database, at a folder that NuovaCartella creates under a
''' random name. No archive from an earlier run is therefore found. ZenvozoIO's state is shared and
''' static, so the second ImpostaDB call reopens connUte on the new path.
''' </summary>
Public Class ArchivioTests

    Private Shared Function NuovaCartella() As String
        Dim d = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Public Sub ImpostaDBSuCartellaVuota()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", NuovaCartella())
        ZenvozoIO.ImpostaDB()
        Assert.True(File.Exists(Path.Combine(ZenvozoIO.percorsoUte, "zenvozoU.db")))
        Assert.Equal(ConnectionState.Open, ZenvozoIO.connUte.State)
        Assert.Equal(ConnectionState.Open, ZenvozoIO.conn.State)
        Assert.Equal(25, ZenvozoIO.dsZenvozo.Tables("legenda").Rows.Count)
    End Sub

    <Fact>
    Public Sub CambioPercorsoArchivio()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", NuovaCartella())
        ZenvozoIO.ImpostaDB()
        Dim altra = NuovaCartella()
        File.WriteAllText(Path.Combine(ZenvozoIO.percorsoUte, "percorsoDb.txt"), altra)
        ZenvozoIO.ImpostaDB()
        Assert.Equal(ConnectionState.Open, ZenvozoIO.connUte.State)
        Assert.Equal(Path.Combine(altra, "zenvozoU.db"), ZenvozoIO.connUte.FileName)
    End Sub

    ''' <summary> Il giunto del serramento salvato in un archivio senza la tabella finGiunti la crea e vi si rilegge </summary>
    <Fact>
    Public Sub GiuntoInArchivioSenzaTabella()
        NuovoProgetto()
        Using cnn As New SQLite.SQLiteConnection("Data Source=" & Path.Combine(NuovaCartella(), "archivio.db"))
            cnn.Open()
            Dim fi As New ClsFinestra
            fi.GiuntoTrasp.Psi = 0.08
            fi.GiuntoTrasp.Salva(cnn, 7, 1, "finGiunti")
            Dim letta As New ClsFinestra
            letta.GiuntoTrasp.Apri(cnn, 7)
            Assert.Equal(0.08, letta.GiuntoTrasp.Psi)
        End Using
    End Sub
End Class

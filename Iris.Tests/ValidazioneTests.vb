''' <summary>
''' Validazione del solutore: i casi 1 e 2 di UNI EN ISO 10211 (appendice A) di DATI\iris.mdb,
''' calcolati e confrontati da FrmVal con i suoi valori di riferimento
''' </summary>
Public Class ValidazioneTests

    ''' <summary>
    ''' Il caso aperto come FrmPonti apre un modello e calcolato; FrmVal, all'attivazione, scrive lo
    ''' scostamento massimo delle temperature e, per il caso 2, quello del flusso
    ''' </summary>
    <Theory>
    <InlineData("Caso 1")>
    <InlineData("Caso 2")>
    Public Sub CasoEntroLaTolleranzaDellaNorma(descr As String)
        NuovoProgetto()
        Dim pon = Iris.modIris.NuovoPonte("SNr", 0)
        Using cnn As New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "iris.mdb"), ZenvozoIO.psswd))
            cnn.Open()
            Dim cmd As New OleDbCommand("SELECT ID FROM ponti WHERE descr=?", cnn)
            cmd.Parameters.AddWithValue("@descr", descr)
            pon.Apri(cnn, CInt(cmd.ExecuteScalar))
        End Using
        Assert.True(pon.bVal)
        pon.Calcola()

        Using frm As New Iris.FrmVal With {.ponte = pon}
            GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {EventArgs.Empty})
            Dim err = Function(nome As String) Double.Parse(frm.Controls.Find(nome, True).Single.Text)
            Assert.InRange(err("lblErr"), 0, 0.099)
            If descr = "Caso 2" Then Assert.InRange(err("LblErrFlusso"), 0, 0.099)
        End Using
    End Sub
End Class

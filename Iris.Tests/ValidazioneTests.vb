''' <summary>
''' Validazione del solutore: i casi 1 e 2 di UNI EN ISO 10211 (appendice A) di DATI\iris.mdb,
''' calcolati e confrontati da FrmVal con i suoi valori di riferimento
''' </summary>
Public Class ValidazioneTests

    ''' <summary>
    ''' Il caso aperto come FrmPonti apre un modello e calcolato; FrmVal, aperta da "Visualizza
    ''' validazione" di FrmRis, scrive lo scostamento massimo delle temperature e, per il caso 2,
    ''' quello del flusso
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

        ' FrmVal è modale: se ne leggono gli scostamenti e la si chiude
        Dim err As New Dictionary(Of String, String)
        Using f As New Iris.FrmRis With {.ponte = pon}
            f.MdiParent.Show()
            f.Show()
            Rispondi(AddressOf CType(f.Controls.Find("btnVal", True).Single, Button).PerformClick,
                     Sub(v)
                         If Not TypeOf v Is Iris.FrmVal Then Exit Sub
                         For Each nome In {"lblErr", "LblErrFlusso"}
                             err(nome) = v.Controls.Find(nome, True).Single.Text
                         Next
                         v.Close()
                     End Sub)
        End Using
        Assert.InRange(Double.Parse(err("lblErr")), 0, 0.099)
        If descr = "Caso 2" Then Assert.InRange(Double.Parse(err("LblErrFlusso")), 0, 0.099)
    End Sub
End Class

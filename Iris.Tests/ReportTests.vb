Imports System.IO.Compression
Imports System.Text.RegularExpressions

''' <summary>
''' Relazioni di progetto e del ponte costruite da CreaDoc e salvate in PDF da FrmRtfRep
''' </summary>
Public Class ReportTests

    ''' <summary>
    ''' Testo dei flussi del PDF: le stringhe scritte con Tj, indici di glifi tradotti in caratteri
    ''' con le mappe ToUnicode dei font, separate da spazi
    ''' </summary>
    Private Shared Function TestoPdf(file As String) As String
        Dim pdf As String = Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(file))
        Dim flussi As New List(Of String)
        For Each m As Match In Regex.Matches(pdf, "/FlateDecode[^>]*>>\s*stream\r?\n")
            Dim inizio As Integer = m.Index + m.Length + 2
            Dim dati As Byte() = Text.Encoding.GetEncoding(28591).GetBytes(pdf.Substring(inizio, pdf.IndexOf("endstream", inizio) - inizio))
            Using ds As New DeflateStream(New IO.MemoryStream(dati), CompressionMode.Decompress), sr As New IO.StreamReader(ds, Text.Encoding.GetEncoding(28591))
                flussi.Add(sr.ReadToEnd)
            End Using
        Next
        Dim glifi As New Dictionary(Of String, Char)
        For Each g As Match In flussi.SelectMany(Function(f) Regex.Matches(f, "<(\w{4})><\1><(\w{4})>").Cast(Of Match))
            glifi(g.Groups(1).Value) = ChrW(Convert.ToInt32(g.Groups(2).Value, 16))
        Next
        Dim testo As New Text.StringBuilder
        For Each t As Match In flussi.SelectMany(Function(f) Regex.Matches(f, "<(\w*)>\s*Tj").Cast(Of Match))
            For i = 0 To t.Groups(1).Length - 4 Step 4
                testo.Append(glifi(t.Groups(1).Value.Substring(i, 4)))
            Next
            testo.Append(" ")
        Next
        Return testo.ToString
    End Function

    <Fact>
    Public Sub RelazioneDiProgettoInPdf()
        Dim p = NuovoProgetto()
        p.Descr = "Villa Rossi" : p.TipoInterv = ClsProg.TipoIntervento.Ristrutt2 : p.AnnoLim = 1 : p.Bdetr = True
        p.Anagr.Committente = "Mario Bianchi"
        p.bSelRel = New List(Of String) From {"DatiProg", "Clima", "DatiEdif"}
        Dim file As String = IO.Path.GetTempFileName()
        Using f As New FrmRtfRep(Color.Blue) With {.doc = p.CreaDoc()}
            f.SalvaPdf(file)
        End Using
        Dim testo As String = TestoPdf(file)
        Assert.Contains("Villa Rossi", testo)
        Assert.Contains("Bianchi", testo)
        Assert.Contains("dal 1 gennaio 2021", testo)
        ' clima di Milano, con i simboli della legenda (θe)
        Assert.Contains("Milano", testo)
        Assert.Contains("θ", testo)
        ' pareti in zona E: Appendice B dal 2021 e DM 06/08/2020
        Assert.Contains(0.28.ToString("0.00"), testo)
        Assert.Contains(0.23.ToString("0.00"), testo)
    End Sub

    ''' <summary>
    ''' Relazione di un ponte calcolato da FrmSelRel: scelte le sezioni, "Visualizza" apre FrmRtfRep
    ''' che la salva in PDF
    ''' </summary>
    <Fact>
    Public Sub RelazioneDelPonteInPdf()
        Dim pon = PontiTests.Calcolato("Ca", 5)
        Dim file As String = IO.Path.GetTempFileName()
        Using sel As New Iris.FrmSelRel With {.ponte = pon}
            sel.Show()
            CType(sel.Controls.Find("ChkSelL10", True).Single, CheckBox).Checked = False
            For Each nome In {"chkDettaglioPon", "chkGrafTempSup"}
                CType(sel.Controls.Find(nome, True).Single, CheckBox).Checked = True
            Next
            ' FrmRtfRep si apre modale: salvata e chiusa appena mostrata
            Rispondi(AddressOf CType(sel.Controls.Find("btnRel", True).Single, Button).PerformClick,
                     Sub(f)
                         If Not TypeOf f Is FrmRtfRep Then Exit Sub
                         CType(f, FrmRtfRep).SalvaPdf(file)
                         f.Close()
                     End Sub)
        End Using
        Dim testo As String = TestoPdf(file)
        Assert.Contains(pon.PsiInt.ToString("0.000"), testo)
        Assert.Contains("Andamento delle temperature", testo)
        ' lo schema del dettaglio; schema e grafico delle temperature superficiali
        Assert.Equal(3, Regex.Matches(IO.File.ReadAllText(file, Text.Encoding.GetEncoding(28591)), "/Subtype /Image").Count)
    End Sub

    ''' <summary>
    ''' Il ponte spuntato in FrmRel entra nella relazione di progetto
    ''' </summary>
    <Fact>
    Public Sub PonteSpuntatoPerLaRelazioneDiProgetto()
        Dim pon = PontiTests.Calcolato("Ca", 5)
        Using f As New Iris.FrmRel
            f.MdiParent.Show()
            f.Show()
            Application.DoEvents()
            Spunta(CType(f.Controls.Find("grdPonti", True).Single, DataGridView), 4, 0)
            Assert.True(pon.bRel)
        End Using
    End Sub
End Class

Imports System.IO.Compression
Imports System.Text.RegularExpressions

''' <summary>
''' Relazione di progetto costruita da ClsProgIris.CreaDoc e salvata in PDF da FrmRtfRep
''' </summary>
Public Class ReportTests

    ''' <summary>
    ''' Testo dei flussi del PDF: le stringhe scritte con Tj, separate da spazi
    ''' </summary>
    Private Shared Function TestoPdf(file As String) As String
        Dim pdf As String = Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(file))
        Dim testo As New Text.StringBuilder
        For Each m As Match In Regex.Matches(pdf, "/FlateDecode[^>]*>>\s*stream\r?\n")
            Dim inizio As Integer = m.Index + m.Length + 2
            Dim dati As Byte() = Text.Encoding.GetEncoding(28591).GetBytes(pdf.Substring(inizio, pdf.IndexOf("endstream", inizio) - inizio))
            Using ds As New DeflateStream(New IO.MemoryStream(dati), CompressionMode.Decompress), sr As New IO.StreamReader(ds, Text.Encoding.GetEncoding(28591))
                For Each t As Match In Regex.Matches(sr.ReadToEnd, "\((.*?)\)\s*Tj")
                    testo.Append(t.Groups(1).Value).Append(" ")
                Next
            End Using
        Next
        Return testo.ToString
    End Function

    <Fact>
    Public Sub RelazioneDiProgettoInPdf()
        Dim p = NuovoProgetto()
        p.Descr = "Villa Rossi" : p.TipoInterv = ClsProg.TipoIntervento.Ristrutt2 : p.AnnoLim = 1 : p.Bdetr = True
        p.Anagr.Committente = "Mario Bianchi"
        p.bSelRel = New List(Of String) From {"DatiProg", "DatiEdif"}
        Dim file As String = IO.Path.GetTempFileName()
        Using f As New FrmRtfRep(Color.Blue) With {.doc = p.CreaDoc()}
            f.SalvaPdf(file)
        End Using
        Dim testo As String = TestoPdf(file)
        Assert.Contains("Villa Rossi", testo)
        Assert.Contains("Bianchi", testo)
        Assert.Contains("dal 1 gennaio 2021", testo)
        ' pareti in zona E: Appendice B dal 2021 e DM 06/08/2020
        Assert.Contains(0.28.ToString("0.00"), testo)
        Assert.Contains(0.23.ToString("0.00"), testo)
    End Sub
End Class

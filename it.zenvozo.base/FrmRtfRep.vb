Imports MigraDocCore.DocumentObjectModel
Imports MigraDocCore.Rendering

''' <summary>
''' Finestra della relazione: ne mostra il testo (paragrafi e tabelle) e la salva in PDF
''' </summary>
Public Class FrmRtfRep

    ''' <summary>
    ''' Documento della relazione
    ''' </summary>
    Public doc As Document
    ''' <summary>
    ''' Eseguita alla chiusura della finestra
    ''' </summary>
    Public CallChiudi As Action

    ''' <summary>
    ''' col è il colore dell'applicazione, dato alla barra dei comandi
    ''' </summary>
    Public Sub New(col As System.Drawing.Color)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        PnlComandi.BackColor = col
    End Sub

    Private Sub FrmRtfRep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' senza documento (relazione non generata) resta solo la chiusura
        BtnSalva.Enabled = doc IsNot Nothing
        If doc IsNot Nothing Then RtbTesto.Text = String.Concat(doc.Sections.Cast(Of Section).Select(Function(s) Testo(s.Elements)))
    End Sub

    ''' <summary>
    ''' Testo degli elementi: un paragrafo per riga, una riga per riga di tabella con le celle
    ''' separate da tabulazioni
    ''' </summary>
    Private Shared Function Testo(elementi As DocumentObjectCollection) As String
        Dim sb As New System.Text.StringBuilder
        For Each el As DocumentObject In elementi
            Select Case True
                Case TypeOf el Is MigraDocCore.DocumentObjectModel.Text
                    sb.Append(CType(el, MigraDocCore.DocumentObjectModel.Text).Content)
                Case TypeOf el Is FormattedText
                    sb.Append(Testo(CType(el, FormattedText).Elements))
                Case TypeOf el Is Character
                    sb.Append(If(CType(el, Character).SymbolName = SymbolName.LineBreak, vbCrLf, " "))
                Case TypeOf el Is Paragraph
                    sb.AppendLine(Testo(CType(el, Paragraph).Elements))
                Case TypeOf el Is Tables.Table
                    For Each r As Tables.Row In CType(el, Tables.Table).Rows
                        sb.AppendLine(String.Join(vbTab, r.Cells.Cast(Of Tables.Cell).Select(Function(c) Testo(c.Elements).Trim)))
                    Next
                Case TypeOf el Is Shapes.Image
                    sb.Append("[immagine]")
            End Select
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Salva la relazione nel file PDF indicato
    ''' </summary>
    Public Sub SalvaPdf(file As String)
        ' Unicode: i simboli greci della legenda (θ, φ, λ, ψ) non stanno nella codifica WinAnsi
        Dim pdf As New PdfDocumentRenderer(True) With {.Document = doc}
        pdf.RenderDocument()
        pdf.Save(file)
    End Sub

    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles BtnSalva.Click
        Using sfd As New SaveFileDialog With {.Filter = "File PDF (*.pdf)|*.pdf", .FileName = Text & ".pdf"}
            If sfd.ShowDialog() = DialogResult.OK Then SalvaPdf(sfd.FileName)
        End Using
    End Sub

    Private Sub BtnChiudi_Click(sender As Object, e As EventArgs) Handles BtnChiudi.Click
        Close()
    End Sub

    Private Sub FrmRtfRep_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CallChiudi?.Invoke()
    End Sub
End Class

' Lets the user choose which report sections and charts to include, then builds the report and
' shows it in a preview dialog. The ChkSelAll and ChkSelL10 presets clear each other and set every
' enabled box in the two containers. Generation stores the checked names in Prog.bSelRel, then
' builds the document for the project or for ponte.
Imports it.zenvozo.base
Imports MigraDocCore.DocumentObjectModel

Public Class FrmSelRel
    Public ponte As ClsPonte
    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Close()
        ' Clearing the main tree's selection also happens after a failed or finished generation.
        FrmMainIris.TrvProg.SelectedNode = Nothing
    End Sub

    Sub New()
        ' Chiamata richiesta da questo ambiente di progettazione.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione successivo alla chiamata a InitializeComponent().
        Prog.ColForm(Me)
    End Sub

    Private Sub FrmSelRel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' When ponte is in neither list, all boxes stay enabled and only the L10 preset is
        ' applied.
        If Prog.Ponti.Union(Prog.Cassonetti).ToList.IndexOf(ponte) < 0 Then
            ' Unchecking first makes CheckedChanged fire even if the box was already checked, so
            ' the preset always runs.
            ChkSelL10.Checked = False
            ChkSelL10.Checked = True
            Return
        End If

        ' For a listed ponte, boxes with TabIndex 0 to 8 are disabled, and the presets and
        ' generation skip them.
        For Each co As CheckBox In pnlBSelRel.Controls.OfType(Of CheckBox).Where(Function(x) x.TabIndex < 9)
            co.Enabled = False
            co.Checked = False
        Next

        ChkSelL10.Checked = False
        ChkSelL10.Checked = True
    End Sub

    Private Sub ChkSelAll_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSelAll.CheckedChanged
        Dim b As Boolean = ChkSelAll.Checked

        ChkSelL10.Checked = False

        For Each ck As CheckBox In pnlBSelRel.Controls.OfType(Of CheckBox).Union(GrpGraf.Controls.OfType(Of CheckBox)).Where(Function(x) x.Enabled)
            ck.Checked = b
        Next

        ' Clearing ChkSelL10 runs its handler, which clears ChkSelAll, so the chosen state is
        ' restored here.
        ChkSelAll.Checked = b
    End Sub

    Private Sub ChkSelL10_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSelL10.CheckedChanged
        Dim b As Boolean = ChkSelL10.Checked
        ChkSelAll.Checked = False
        For Each ck As CheckBox In pnlBSelRel.Controls.OfType(Of CheckBox).Union(GrpGraf.Controls.OfType(Of CheckBox)).Where(Function(x) x.Enabled)
            If ck.Tag IsNot Nothing AndAlso ck.Tag.Equals("L10") Then
                ck.Checked = b
            Else
                ck.Checked = False
            End If
        Next
        ChkSelL10.Checked = b
    End Sub

    Private Async Sub BtnRel_Click(sender As Object, e As EventArgs) Handles btnRel.Click

        Application.UseWaitCursor = True

        Prog.bSelRel = New List(Of String)
        ' Sorting by TabIndex fixes the order of names in bSelRel; a box named "chkGrafUR" is
        ' stored as "GrafUr".
        For Each ck As CheckBox In pnlBSelRel.Controls.OfType(Of CheckBox).Union(GrpGraf.Controls.OfType(Of CheckBox)).OrderBy(Function(x) x.TabIndex).Where(Function(x) x.Enabled AndAlso x.Checked)
            Prog.bSelRel.Add(ck.Name.Replace("chk", "").Replace("GrafUR", "GrafUr"))
        Next

        Dim xTxt = ""
        Dim Doc As Document = Nothing
        Try
            If Prog.Ponti.Union(Prog.Cassonetti).ToList.IndexOf(ponte) = -1 Then
                xTxt = "Relazione di progetto"
                Doc = Await Task.Run(Function()
                                         Return Prog.CreaDoc()
                                     End Function)
            Else
                xTxt = "Relazione"
                Doc = ponte.CreaDoc
            End If
        Catch ex As Exception
            MessageBox.Show("Errore durante la generazione: " + ex.Message)
            FrmMainIris.TrvProg.SelectedNode = Nothing
            Return
        Finally
            Application.UseWaitCursor = False
            Close()
        End Try

        Using frmR As New FrmRtfRep(ZenvozoGraf.colIris)
            frmR.Text = xTxt
            frmR.doc = Doc
            frmR.CallChiudi = Sub()
                                  FrmMainIris.TrvProg.SelectedNode = Nothing
                              End Sub
            frmR.ShowDialog()
        End Using

    End Sub

End Class

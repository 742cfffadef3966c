' Shows each entry of Prog.Ponti as a grid row with its description, category, inner and outer Psi
' values, and a tick column that mirrors the entry's bRel flag. The grid is rebuilt from the list
' each time the form is activated. Ticks, set per row or all at once through chkSel, are written
' straight back to the list. btnRel stays enabled only while some row is ticked, and it opens
' FrmSelRel modally.
Imports it.zenvozo.base

Public Class FrmRel

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)
    End Sub
    Private Sub FrmRel_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        With grdPonti.Rows
            .Clear()
            ' The row header holds the 1-based list position, for example "1" on row 0, which
            ' ChkSel_CheckedChanged later turns back into a list index.
            If Prog.Ponti.Any Then
                .Add(Prog.Ponti.Count)
                For i = 0 To Prog.Ponti.Count - 1
                    Dim p = Prog.Ponti.Item(i)
                    .Item(i).HeaderCell.Value = (i + 1).ToString()
                    .Item(i).Cells(0).Value = p.Descr
                    .Item(i).Cells(1).Value = p.Cat
                    ' Like "SN*" matches any category starting with SN; these and "RD" get dashes
                    ' instead of Psi values.
                    If p.Cat Like "SN*" Or p.Cat = "RD" Then
                        'Serramento, non Ponte
                        .Item(i).Cells(2).Value = "-"
                        .Item(i).Cells(3).Value = "-"
                    Else
                        .Item(i).Cells(2).Value = p.PsiInt
                        .Item(i).Cells(3).Value = p.PsiEst
                    End If
                    .Item(i).Cells(4).Value = p.bRel
                Next
            End If
        End With
        ' Leaves no cell selected after the rows are rebuilt.
        grdPonti.CurrentCell = Nothing
    End Sub
    Private Sub GrdImp_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grdPonti.CurrentCellDirtyStateChanged, grdPonti.CellContentClick
        ' Only the tick column, index 4, on a real row is handled.
        If grdPonti.CurrentCell.RowIndex < 0 OrElse grdPonti.CurrentCell.ColumnIndex < 4 Then Exit Sub
        ' Mono never marks a checkbox cell dirty: the click on it (CellContentClick) commits too.
        If (grdPonti.IsCurrentCellDirty OrElse grdPonti.IsCurrentCellInEditMode) AndAlso grdPonti.CurrentCell.ColumnIndex = 4 Then
            ' Committing first makes Value hold the new tick before it is copied into bRel.
            grdPonti.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Prog.Ponti.Item(grdPonti.CurrentCell.RowIndex).bRel = Convert.ToBoolean(grdPonti.Rows(grdPonti.CurrentCell.RowIndex).Cells.Item(4).Value)
            btnRel.Enabled = grdPonti.Rows.Cast(Of DataGridViewRow).Any(Function(x) Convert.ToBoolean(x.Cells.Item(4).Value))
        End If
    End Sub
    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles chkSel.CheckedChanged
        For Each r In grdPonti.Rows.OfType(Of DataGridViewRow)
            r.Cells.Item(4).Value = chkSel.Checked
            ' The header minus one gives the list index, so header "3" maps to item 2.
            Prog.Ponti.Item(CType(r.HeaderCell.Value, Integer) - 1).bRel = chkSel.Checked
        Next
        grdPonti.CurrentCell = Nothing
        ' With no rows, checking the box still leaves btnRel disabled.
        btnRel.Enabled = chkSel.Checked AndAlso grdPonti.Rows.OfType(Of DataGridViewRow).Any
    End Sub
    Private Sub BtnRel_Click(sender As Object, e As EventArgs) Handles btnRel.Click
        For Each ctrl In FrmSelRel.pnlBSelRel.Controls.OfType(Of CheckBox).Where(Function(x) x.Enabled = False)
            ctrl.Enabled = True
        Next
        FrmSelRel.ShowDialog()
    End Sub
    Private Sub GrdPonti_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles grdPonti.ColumnWidthChanged
        ZenvozoForm.DisegnaChkSelInGrd(chkSel, grdPonti, 0)
    End Sub
    Private Sub FrmRel_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ZenvozoForm.DisegnaChkSelInGrd(chkSel, grdPonti, 0)
    End Sub
End Class

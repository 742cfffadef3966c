''' <summary>
''' Editor di una struttura opaca: descrizione, strati di materiale con il loro spessore, resistenze
''' superficiali e trasmittanza U. I materiali si scelgono dal database del programma o
''' dall'archivio utente (UcArchMat). Apri carica una struttura dall'archivio utente, Salva ve la
''' scrive; OK restituisce Parete al chiamante.
''' </summary>
Public Class FrmParete

    Public Parete As ClsPareteIris
    ''' <summary> Crea la struttura vuota su cui aprire quella scelta nell'archivio </summary>
    Public CallNewParete As Func(Of ClsPareteIris)

    Private Sub FrmParete_Load(sender As Object, e As EventArgs) Handles Me.Load
        ZenvozoIO.Prog.ColForm(Me)
        ' Carica reads every field from Parete, so the caller must set Parete before the form
        ' loads.
        Carica()
    End Sub

    Private Sub Carica()
        TxtDescr.Text = Parete.Descr
        TxtRsi.Text = Parete.Rsi.ToString("0.00")
        TxtRse.Text = Parete.Rse.ToString("0.00")
        ScriviStrati()
    End Sub

    Private Sub ScriviStrati()
        GrdStrati.Rows.Clear()
        ' Grid rows mirror Parete.materiali index by index. The cell edit, delete and move
        ' handlers use a grid row index directly as the list index.
        For Each m In Parete.materiali
            GrdStrati.Rows.Add(m.Descr, m.Spess.ToString("0.000"), m.Lambda.ToString("0.000"))
        Next
        Ricalcola()
    End Sub

    Private Sub Ricalcola()
        ' CalcU must run before U is read, or the box would show the value from before the last
        ' change.
        Parete.CalcU()
        TxtU.Text = Parete.U.ToString("0.000")
    End Sub

    Private Sub GrdStrati_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdStrati.CellEndEdit
        ZenvozoForm.ValCella(GrdStrati.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, 0, -1, 0)
        Parete.materiali(e.RowIndex).Spess = ZenvozoUtil.Val(GrdStrati.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
        Ricalcola()
    End Sub

    Private Sub BtnAggStrato_Click(sender As Object, e As EventArgs) Handles BtnAggStrato.Click
        Dim m = UcArchMat1.Materiale()
        If m Is Nothing Then Exit Sub
        Parete.materiali.Add(m)
        ScriviStrati()
        ' Column 1 holds the thickness, so the user can type the new layer's thickness straight
        ' away.
        GrdStrati.CurrentCell = GrdStrati.Rows(GrdStrati.Rows.Count - 1).Cells(1)
    End Sub

    Private Sub BtnEliminaStrato_Click(sender As Object, e As EventArgs) Handles BtnEliminaStrato.Click
        If GrdStrati.CurrentCell Is Nothing Then Exit Sub
        ' The grid was just rebuilt from materiali in order, so the current row index is also the
        ' layer's index in the list.
        Parete.materiali.RemoveAt(GrdStrati.CurrentCell.RowIndex)
        ScriviStrati()
    End Sub

    Private Sub BtnSu_Click(sender As Object, e As EventArgs) Handles BtnSu.Click
        SpostaStrato(-1)
    End Sub

    Private Sub BtnGiu_Click(sender As Object, e As EventArgs) Handles BtnGiu.Click
        SpostaStrato(1)
    End Sub

    Private Sub SpostaStrato(delta As Integer)
        If GrdStrati.CurrentCell Is Nothing Then Exit Sub
        Dim i = GrdStrati.CurrentCell.RowIndex
        ' Moves past either end are ignored. With 3 layers, moving up from row 0 gives -1, and
        ' moving down from row 2 gives 3, which is more than 2, so both exit.
        If i + delta < 0 OrElse i + delta > Parete.materiali.Count - 1 Then Exit Sub
        Dim m = Parete.materiali(i)
        Parete.materiali(i) = Parete.materiali(i + delta)
        Parete.materiali(i + delta) = m
        ScriviStrati()
        ' ScriviStrati clears the rows, so the selection is set again to follow the moved layer to
        ' its new row.
        GrdStrati.CurrentCell = GrdStrati.Rows(i + delta).Cells(0)
    End Sub

    Private Sub TxtRsi_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtRsi.KeyUp
        ' The value is recalculated on every key release, so U tracks partial input while the user
        ' types.
        Parete.Rsi = ZenvozoUtil.Val(TxtRsi.Text)
        Ricalcola()
    End Sub

    Private Sub TxtRse_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtRse.KeyUp
        Parete.Rse = ZenvozoUtil.Val(TxtRse.Text)
        Ricalcola()
    End Sub

    Private Sub TxtR_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRsi.KeyPress, TxtRse.KeyPress
        ' Every typed character is replaced by what ZenvozoUtil.Reali returns for it.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub BtnApri_Click(sender As Object, e As EventArgs) Handles BtnApri.Click
        Using frm As New FrmApriPar
            ' Showing btnApri1 lets a single choice come back in Tag instead of going to an add
            ' callback.
            frm.btnApri1.Visible = True
            frm.CallNewParete = CallNewParete
            If frm.ShowDialog() = DialogResult.OK Then
                ' The chosen structure replaces Parete entirely, so edits to the previous one that
                ' were not saved are dropped. Carica then refreshes every control.
                Parete = CType(frm.Tag, ClsPareteIris)
                Carica()
            End If
        End Using
    End Sub

    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles BtnSalva.Click
        ' The description box is copied into Parete only here and in BtnOK_Click.
        Parete.Descr = TxtDescr.Text
        Dim id As ZenvozoIO.Salva = 0
        Parete.Salva(ZenvozoIO.connUte, id)
        ' id starts at 0 and is passed to Parete.Salva. The confirmation appears only if id is
        ' positive once the call returns.
        If id > 0 Then MessageBox.Show("Salvataggio completato")
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Parete.Descr = TxtDescr.Text
        Me.DialogResult = DialogResult.OK
    End Sub

End Class

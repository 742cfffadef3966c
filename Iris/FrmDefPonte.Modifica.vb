' Runs the commands of the thermal bridge editing form: it checks and calculates the bridge, edits
' its material grid (copy, paste, split, clear, delete rows or columns, recolour), zooms the
' drawing and maps keyboard shortcuts onto the same routines the menus use. The methods share the
' bridge model `ponte`, the selection list `grafica.SelMat` and the copied material `mtrl`. Each
' entry of `SelMat` is a pair `{column, row}`: the first entry is the anchor of the selection and
' the last is the cell reached most recently. Every editing routine calls `AddPonte` before it
' changes `ponte`, then calls `Aggiorna` or `AggiornaPonte` afterwards to refresh the view.
Imports it.zenvozo.base
Partial Public Class FrmDefPonte
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the bridge, and if it is complete, calculates it and adds the result nodes to the
    ''' project tree. If it is incomplete, it shows the first error reported by `VerificaPonte` and
    ''' moves the user to the tab or cell that needs attention.
    ''' </summary>
    Private Sub BtnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        Dim ris As DialogResult

        ' Msg attacco telaio cassonetti
        If ponte.Cat = "SB" Then
            ' For "SB" bridges, a frame attachment of zero blocks the calculation. Any other value
            ' besides 0.06 (60 mm, so the value is in metres) asks for confirmation first, using
            ' exact Double equality.
            If DirectCast(ponte, ClsPonteSB).SpessTel = 0 Then
                ris = MessageBox.Show("Inserisci l'attacco del telaio (60 mm).", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf DirectCast(ponte, ClsPonteSB).SpessTel <> 0.06 Then
                ris = MessageBox.Show("Nel calcolo della trasmittanza dei cassonetti, secondo UNI EN ISO 10077-2, lo spessore " & "dell'attacco del telaio deve essere di 60 mm." & vbNewLine & "Continuare con la misura impostata?", "!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If ris = DialogResult.No Then Exit Sub
            End If
        End If

        ' `VerificaPonte` returns -1 in every slot when the definition is complete. Otherwise
        ' `Ndef(0)` is the error code, and for a missing conductivity `Ndef(1)` and `Ndef(2)` give
        ' the row and column of the cell. An empty array also passes `All`.
        Dim Ndef() As Integer = ponte.VerificaPonte ' Verifica Ponte
        If Ndef.All(Function(x) x = -1) Then 'Definizione completa
            With FrmMainIris
                ' The wait cursor and progress bar are shown, and `Refresh` paints them, before
                ' `Calcola` runs on the UI thread. Without `Refresh` they would not appear until
                ' the calculation had finished.
                .Cursor = Cursors.WaitCursor
                .prbCalc.Visible = True
                .Refresh()
                ponte.Calcola() ' Calcolo ponte
                .Cursor = Cursors.Default
                .prbCalc.Visible = False
                Dim nd As TreeNode
                If ponte.Cat = "SB" Then
                    ' The handler is detached while the calculated object is stored back into
                    ' `Prog.Cassonetti`, so `Cassonetti_CollectionChanged` does not run for this
                    ' replacement. It is reattached straight afterwards.
                    If ponte.Equals(Prog.Cassonetti(IDpon)) Then
                        RemoveHandler Prog.Cassonetti.CollectionChanged, AddressOf Prog.Cassonetti_CollectionChanged
                        Prog.Cassonetti(IDpon) = DirectCast(ponte, ClsPonteSB)
                        AddHandler Prog.Cassonetti.CollectionChanged, AddressOf Prog.Cassonetti_CollectionChanged
                    End If
                    nd = .TrvProg.Nodes(0).Nodes.Item("ndComp").Nodes.Item("ndCompSB").Nodes.Item(IDpon)
                    ' Child nodes are added only the first time the bridge is calculated, so
                    ' repeated calculations do not duplicate them. "SB" items get only
                    ' "Risultati", while other bridges also get "Relazione".
                    If nd.Nodes.Count = 0 Then
                        nd.Nodes.Add(New TreeNode("Risultati") With {.Name = "ndRis", .Tag = ponte.Cat})
                    End If
                Else
                    nd = .TrvProg.Nodes(0).Nodes.Item("ndPonti").Nodes.Item(IDpon)
                    If nd.Nodes.Count = 0 Then
                        nd.Nodes.Add(New TreeNode("Risultati") With {.Name = "ndRis", .Tag = ponte.Cat})
                        nd.Nodes.Add(New TreeNode("Relazione") With {.Name = "ndRel", .Tag = ponte.Cat})
                    End If
                End If
                ' Selects the first child of the bridge node, which is "Risultati" when the nodes
                ' were just created here.
                .TrvProg.SelectedNode = nd.Nodes(0)


            End With
        Else
            ' Se definizione incompleta
            Select Case Ndef(0) 'Tipo errore
                Case 0
                    MessageBox.Show("Inserisci almeno un ambiente riscaldato e uno non riscaldato/esterno, con temperature differenti.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Codes 0 and 5 concern the rooms, so the form switches to tab 3.
                    TabPonte.SelectedIndex = 3
                Case 5
                    MessageBox.Show("Gli ambienti riscaldati devono essere adiacenti.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TabPonte.SelectedIndex = 3
                Case 1
                    MessageBox.Show("Inserisci la parete.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case 2, 4
                    MessageBox.Show("Inserisci il solaio.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case 3
                    MessageBox.Show("Lo spessore non può essere nullo.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    ' For a zero thickness, it highlights the selected cells whose column is left
                    ' of `NodoX` and whose row is at or below `NodoY` for that column. It then
                    ' switches to tab 2.
                    For Each m In grafica.SelMat.Where(Function(msp) msp(0) < ponte.NodoX() AndAlso msp(1) >= ponte.NodoY(msp(0)))
                        grafica.EvidMat(m(0), m(1))
                    Next
                    PicGraf.Image = grafica.img
                    EvidGrd()
                    TabPonte.SelectedIndex = 2
                Case 6
                    MessageBox.Show("Completa la definizione del ponte.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case 7
                    MessageBox.Show("Differenzia le temperature negli ambienti", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case Else ' Se manca lambda
                    MessageBox.Show("Inserisci tutti i valori di conduttività.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' `EvidMat` takes (column, row), so `Ndef(2)` is the column and `Ndef(1)` the
                    ' row of the material without a lambda value.
                    grafica.EvidMat(Ndef(2), Ndef(1)) ' Evidenzia materiale senza Lambda
                    PicGraf.Image = grafica.img
            End Select

        End If
    End Sub

    Private Sub Copy()
        ' Despite their names, `r` holds the column (index 0) and `c` the row (index 1). They are
        ' passed to `Mtrl` in that same order. A negative index skips the copy.
        Dim r As Integer = grafica.SelMat.First.ElementAt(0)
        Dim c As Integer = grafica.SelMat.First.ElementAt(1)
        If Not (r < 0 OrElse c < 0) Then
            mtrl = ponte.Mtrl(r, c).Clone
            ' A copied "INI" material is stored as "INA". `Paste` switches it back only while
            ' assigning it.
            If mtrl.cat = "INI" Then mtrl.cat = "INA"
            ScriviMat(mtrl)
        End If
    End Sub
    Private Sub Paste()
        ' Pasting needs a copied material, at least one selected cell and focus on the drawing. If
        ' any of these is missing, it only plays the system sound.
        If mtrl Is Nothing OrElse grafica.SelMat.Any = False OrElse Me.ActiveControl IsNot PicGraf Then Media.SystemSounds.Asterisk.Play() : Exit Sub
        ' A material described as "Terreno" is forced to the "TRN" category and that category's
        ' colour before it is pasted.
        If mtrl.Descr = "Terreno" Then mtrl.cat = "TRN" : mtrl.Colore = it.zenvozo.base.ZenvozoGraf.Colore("TRN")
        ' A material with zero conductivity is refused, and focus moves to the lambda box. This
        ' happens before `AddPonte`, so the bridge is left untouched.
        If mtrl.Lambda = 0 Then
            MessageBox.Show("Inserisci la conduttività del materiale")
            TxtLambda.Focus()
            Exit Sub
        End If
        AddPonte()
        For Each m In grafica.SelMat
            ' `mtrl` carries category "INI" while it is assigned to each cell, then returns to
            ' "INA", so the clipboard copy keeps "INA" for later pastes.
            If mtrl.cat = "INA" Then mtrl.cat = "INI"
            ponte.Mtrl(m(0), m(1)) = mtrl
            If mtrl.cat = "INI" Then mtrl.cat = "INA"
        Next
        AggiornaPonte()
    End Sub
    Private Sub SplitCol()
        AddPonte()
        ' The split uses only the column of the first selected cell. `SplitRow` likewise uses only
        ' its row.
        ponte.SplitCol(grafica.SelMat.First.ElementAt(0))
        Aggiorna()
    End Sub
    Private Sub SplitRow()
        AddPonte()
        ponte.SplitRow(grafica.SelMat.First.ElementAt(1))
        Aggiorna()
    End Sub
    Private Sub Clear()
        If grafica.SelMat.Any = False Then Exit Sub
        AddPonte()
        Dim ris As DialogResult
        ' A single cell with no description is cleared without asking. A named cell, or a
        ' selection of several cells, needs a Yes.
        If grafica.SelMat.Count = 1 Then
            Dim mtr As ClsMateriale = ponte.Mtrl(grafica.SelMat.First.ElementAt(0), grafica.SelMat.First.ElementAt(1))
            If Not String.IsNullOrEmpty(mtr.Descr) Then ris = MessageBox.Show($"Eliminare '{mtr.Descr}'?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Else ris = DialogResult.Yes
        Else
            ris = MessageBox.Show("Eliminare gli strati selezionati?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If
        If ris = MsgBoxResult.No Then Exit Sub
        For Each m In grafica.SelMat
            ponte.Clear(m(0), m(1))
        Next
        Aggiorna()
        ' `Aggiorna` redraws the picture, so the cleared cells are highlighted again afterwards to
        ' keep the selection visible.
        For Each m In grafica.SelMat
            grafica.EvidMat(m(0), m(1))
        Next
    End Sub
    Private Sub DeleteRow()
        Dim ris As DialogResult
        ' For a single selected row, `VisMenu` entry 0 must allow the deletion; if it does not,
        ' only a beep is played. A selection spanning several rows skips that check.
        If grafica.SelMat.Select(Function(x) x(1)).Distinct.Count = 1 Then
            If Not ponte.VisMenu(grafica.SelMat.First.ElementAt(0), grafica.SelMat.First.ElementAt(1))(0) Then Media.SystemSounds.Asterisk.Play() : Exit Sub
            ris = MessageBox.Show("Eliminare l'intera riga?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ris = MsgBoxResult.No Then Exit Sub
        Else
            ris = MessageBox.Show("Eliminare tutte le righe selezionate?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ris = MsgBoxResult.No Then Exit Sub
        End If

        ' Rows are deleted from the highest index down so that earlier deletions do not shift the
        ' rest. For example, with rows 2 and 5 selected, deleting 5 first leaves row 2 where it
        ' was. Deleting 2 first would move the old row 5 to index 4.
        AddPonte()
        ' eliminare prima dall'ultima 
        For Each m In grafica.SelMat.GroupBy(Function(x) x(1)). _
                Select(Function(col) col.First). _
                OrderByDescending(Function(x) x(1)).ToList
            ponte.DeleteRow(m(1))
        Next
        Aggiorna()
    End Sub
    Private Sub DeleteCol()
        Dim ris As DialogResult
        ' This mirrors `DeleteRow` for columns, using `VisMenu` entry 1 and grouping by index 0.
        ' Columns are also deleted from the highest index down.
        If grafica.SelMat.Select(Function(x) x(0)).Distinct.Count = 1 Then
            If Not ponte.VisMenu(grafica.SelMat.First.ElementAt(0), grafica.SelMat.First.ElementAt(1))(1) Then Media.SystemSounds.Asterisk.Play() : Exit Sub
            ris = MessageBox.Show("Eliminare l'intera colonna?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ris = MsgBoxResult.No Then Exit Sub
        Else
            ris = MessageBox.Show("Eliminare tutte le colonne selezionate?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ris = MsgBoxResult.No Then Exit Sub
        End If

        AddPonte()
        ' eliminare prima dall'ultima 
        For Each m In grafica.SelMat.GroupBy(Function(x) x(0)). _
                Select(Function(riga) riga.First). _
                OrderByDescending(Function(x) x(0)).ToList
            ponte.DeleteCol(m(0))
        Next
        Aggiorna()
    End Sub
    Private Sub SelectColor()
        AddPonte()
        Dim cd As ColorDialog = New ColorDialog
        ' The chosen colour is written into the material of every selected cell. The picture is
        ' then redrawn at scale 1 without calling `Aggiorna`.
        If cd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim c = cd.Color
        Dim m As it.zenvozo.base.ClsMateriale
        For Each p In grafica.SelMat
            m = ponte.Mtrl(p(0), p(1))
            m.Colore = c
            ponte.Mtrl(p(0), p(1)) = m
        Next
        grafica.DisegnaPonteMat(Wimg, Himg, 1)
        PicGraf.Image = grafica.img
    End Sub

    Private Sub ZoomPiu()
        ' The picture becomes `Nzoom` times the panel size, less 4 pixels, and the scroll position
        ' is centred. For example, with a 400-pixel-wide panel and `Nzoom` 3, the width is 1196
        ' and the horizontal scroll is (1196 − 400) / 2 = 398. `ZoomPiu` does not check the limit
        ' itself: callers test `Nzoom < 10` or rely on the disabled button.
        Nzoom += 1
        PicGraf.Width = Nzoom * PnlGraf.Width - 4
        PicGraf.Height = Nzoom * PnlGraf.Height - 4
        Dim ScrollPos As New Point((PicGraf.Width - PnlGraf.Width) / 2, (PicGraf.Height - PnlGraf.Height) / 2)
        PnlGraf.AutoScrollPosition = ScrollPos
        If Nzoom = 10 Then BtnZoomPiu.Enabled = False
        BtnZoomMeno.Enabled = True
    End Sub
    Private Sub ZoomMeno()
        ' Works like `ZoomPiu` in reverse, with a lower limit of 1, which disables the zoom-out
        ' button.
        Nzoom -= 1
        PicGraf.Width = Nzoom * PnlGraf.Width - 4
        PicGraf.Height = Nzoom * PnlGraf.Height - 4
        Dim ScrollPos As New Point((PicGraf.Width - PnlGraf.Width) / 2, (PicGraf.Height - PnlGraf.Height) / 2)
        PnlGraf.AutoScrollPosition = ScrollPos
        If Nzoom = 1 Then BtnZoomMeno.Enabled = False
        BtnZoomPiu.Enabled = True
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message,
                                               ByVal keyData As System.Windows.Forms.Keys
                                               ) As Boolean

        'handle keydown;
        Dim Sel As Boolean = TypeOf Me.ActiveControl Is TextBox OrElse TypeOf Me.ActiveControl Is ComboBox
        ' Arrow keys are caught here before the form uses them to move focus, but only when a grid
        ' cell is selected and no TextBox or ComboBox has focus. Masking with `KeyCode` drops the
        ' modifiers for the comparison. The full `keyData` is still passed on, so Shift reaches
        ' `ArrowKeySelection`. Returning True stops further handling.
        Dim key As Keys = keyData And Keys.KeyCode
        If Sel = False AndAlso grafica.SelMat.Any Then
            If key = Keys.Up OrElse key = Keys.Down OrElse key = Keys.Left OrElse key = Keys.Right Then
                ArrowKeySelection(New KeyEventArgs(keyData))
                Return True
            End If
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    Private Sub FrmDefPonte_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Shortcuts act only while the drawing has focus.
        If Me.ActiveControl IsNot PicGraf Then
            Exit Sub
        End If
        If e.Control Then

            ' Ctrl+Z and Ctrl+Y run only while their toolbar buttons are enabled. Ctrl+V pastes.
            ' Ctrl+0 zooms in and Ctrl+1 zooms out, from either the top row or the numeric keypad,
            ' within the 1–10 range.
            Dim ControlKeys As New Dictionary(Of Keys, Action) From {
                {Keys.Z, Sub() If BtnUndo.Enabled Then Undo()},
                {Keys.Y, Sub() If BtnRedo.Enabled Then Redo()},
                {Keys.V, Sub() Paste()},
                {Keys.D0, Sub()
                              If Nzoom < 10 Then
                                  ZoomPiu()
                              End If
                          End Sub},
                {Keys.NumPad0, Sub()
                                   If Nzoom < 10 Then
                                       ZoomPiu()
                                   End If
                               End Sub},
                {Keys.D1, Sub()
                              If Nzoom > 1 Then
                                  ZoomMeno()
                              End If
                          End Sub},
                {Keys.NumPad1, Sub()
                                   If Nzoom > 1 Then
                                       ZoomMeno()
                                   End If
                               End Sub}
            }

            If e.Shift Then
                ' Ctrl+Shift+R and Ctrl+Shift+C delete the selected rows or columns, but only when
                ' something is selected.
                Dim ControlShiftKeys As New Dictionary(Of Keys, Action) From {
                {Keys.R, Sub() DeleteRow()},
                {Keys.C, Sub() DeleteCol()}
            }
                If grafica.SelMat.Any AndAlso ControlShiftKeys.ContainsKey(e.KeyCode) Then
                    ControlShiftKeys(e.KeyCode).Invoke()
                End If
            End If
            ' Ctrl+Alt+C opens the colour dialog.
            If e.Alt AndAlso e.KeyCode = Keys.C Then
                SelectColor()
            End If
            ' Runs when exactly one cell is selected, whatever other modifiers are held. H and E
            ' split only when VisMenu entries 0 (rows) and 1 (columns) allow it, as in the menu,
            ' which shows Ctrl+H on "Dividi strato in orizzontale" (SplitRow) and Ctrl+E on "in
            ' verticale" (SplitCol).
            If grafica.SelMat.Count = 1 Then
                Dim vmenu() As Boolean = ponte.VisMenu(grafica.SelMat.First.ElementAt(0), grafica.SelMat.First.ElementAt(1))
                Dim ControlAltKeys As New Dictionary(Of Keys, Action) From {
                {Keys.C, Sub() Copy()},
                    {Keys.H, Sub()
                                 If vmenu(0) Then SplitRow()
                             End Sub},
                    {Keys.E, Sub()
                                 If vmenu(1) Then SplitCol()
                             End Sub}
                }
                If ControlAltKeys.ContainsKey(e.KeyCode) Then
                    ControlAltKeys(e.KeyCode).Invoke()
                End If
            End If

            ' The plain Ctrl shortcuts are looked up last, after the Shift, Alt and single-cell
            ' groups have had their turn.
            If ControlKeys.ContainsKey(e.KeyCode) Then ControlKeys(e.KeyCode).Invoke()

        Else  ' se not control pressed
            ' Without Ctrl, Delete clears the selected cells, and the arrow keys move the
            ' selection when one exists.
            If e.KeyCode = Keys.Delete Then
                Clear()
            ElseIf grafica.SelMat.Any AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right) Then
                ArrowKeySelection(e)
            End If
        End If
    End Sub
    Private Sub ArrowKeySelection(e As KeyEventArgs)

        ' `SuppressKeyPress` stops the key from reaching the focused control as a character.
        e.SuppressKeyPress = True
        If grafica.SelMat.Any = False Then Exit Sub

        Dim directions As New Dictionary(Of Keys, Point) From {{Keys.Up, New Point(0, -1)}, {Keys.Down, New Point(0, 1)}, {Keys.Left, New Point(-1, 0)}, {Keys.Right, New Point(1, 0)}}
        If Not directions.ContainsKey(e.KeyCode) Then Exit Sub
        ' The move starts from the last selected cell, while the first selected cell stays the
        ' anchor for Shift-extension.
        Dim f As Integer() = grafica.SelMat.First
        Dim l As Integer() = grafica.SelMat.Last
        Dim dir As Point = directions(e.KeyCode)
        Dim c As Integer = l(0) + dir.X
        Dim r As Integer = l(1) + dir.Y
        ' A move past the first or last column or row is ignored and keeps the current selection.
        If c < 0 OrElse r < 0 OrElse c > ponte.nodo.N + 1 OrElse r > ponte.nodo.M + 1 Then Exit Sub
        If e.Shift Then
            ' With Shift, the selection is rebuilt as the rectangle between the anchor and the
            ' reached cell. The anchor is placed first and the reached cell last, so the next
            ' Shift+arrow grows from the same anchor. For example, anchor {1,1} and reached {3,2}
            ' give columns 1–3 by rows 1–2, which is six cells, ending with {3,2}.
            grafica.SelMat.Clear()
            ' selezionare quello di partenza e tutti fino a quello raggiunto
            Dim StartCol = Math.Min(f(0), c)
            Dim EndCol = Math.Max(f(0), c)
            Dim StartRow = Math.Min(f(1), r)
            Dim EndRow = Math.Max(f(1), r)
            For i = StartRow To EndRow   ' Riga dalla cella di partenza, per estensione
                For j = StartCol To EndCol  ' Colonna dalla cella e partenza, per estensione
                    ' The anchor and the reached cell are skipped inside the loop so that each
                    ' appears only once, at its fixed position.
                    If (j <> f(0) OrElse i <> f(1)) AndAlso (j <> c OrElse i <> r) Then grafica.SelMat.Add({j, i}) ' add tutte le altre
                Next
            Next
            grafica.SelMat.Insert(0, {f(0), f(1)}) ' ed il primo
            If f(0) <> c OrElse f(1) <> r Then grafica.SelMat.Add({c, r})  ' poi quello raggiunto se diverso
        Else
            grafica.SelMat.Clear()
            grafica.SelMat.Add({c, r})
        End If

        If grafica.SelMat.Any = False Then Exit Sub
        ' The grid highlight and the drawing are refreshed, then each selected cell is highlighted
        ' again.
        EvidGrd()
        grafica.DisegnaPonteMat(Wimg, Himg, 1)
        For Each m In grafica.SelMat
            grafica.EvidMat(m(0), m(1))
        Next
        PicGraf.Image = grafica.img
    End Sub
    Private Sub MnuCopia_Click(sender As Object, e As EventArgs) Handles MnuCopy.Click
        Copy()
    End Sub
    Private Sub MnuIns_Click(sender As Object, e As EventArgs) Handles MnuPaste.Click
        Paste()
    End Sub
    Private Sub MnuDivVert_Click(sender As Object, e As EventArgs) Handles MnuSplitCol.Click
        SplitCol()
    End Sub
    Private Sub MnuDivOrizz_Click(sender As Object, e As EventArgs) Handles MnuSplitRow.Click
        SplitRow()
    End Sub
    Private Sub MnuClear_Click(sender As Object, e As EventArgs) Handles MnuClear.Click
        Clear()
    End Sub
    Private Sub MnuDeleteRow_Click(sender As Object, e As EventArgs) Handles MnuDeleteRow.Click
        DeleteRow()
    End Sub
    Private Sub MnuDeleteCol_Click(sender As Object, e As EventArgs) Handles MnuDeleteCol.Click
        DeleteCol()
    End Sub
    Private Sub BtnZoomPiu_Click(sender As Object, e As EventArgs) Handles BtnZoomPiu.Click
        ZoomPiu()
    End Sub
    Private Sub BtnZoomMeno_Click(sender As Object, e As EventArgs) Handles BtnZoomMeno.Click
        ZoomMeno()
    End Sub
    Private Sub PnlView_MouseWheel(sender As Object, e As MouseEventArgs) Handles PnlGraf.MouseWheel
        ' Wheel zoom works only when Ctrl is the only modifier held. Scrolling up zooms in and
        ' scrolling down zooms out, within the 1–10 range.
        If Control.ModifierKeys <> Keys.Control Then Exit Sub
        If e.Delta > 0 Then
            If Nzoom < 10 Then ZoomPiu()
        Else
            If Nzoom > 1 Then ZoomMeno()
        End If

    End Sub
    Private Sub TxtRs_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRsiOb.KeyPress, TxtRsiOa.KeyPress, TxtRsiV.KeyPress, TxtRse.KeyPress
        ' Every typed character in the surface resistance boxes is replaced by the result of
        ' `ZenvozoUtil.Reali`.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
End Class

' Edits the project's three element lists, Prog.ParProg, Prog.FinProg and Prog.Cassonetti, through
' three DataGridViews. Each grid is bound through a BindingSource to a BindingList snapshot of its
' collection. Every edit goes to the Prog collection first (add, replace, remove, swap). The
' CollectionChanged handlers set up in the constructor then rebuild the matching BindingList, and
' DataBindingComplete renumbers the row headers from the project position and clears the
' selection. Columns from index 3 hold per-row actions handled in the CellClick handlers, header
' clicks sort only the BindingList, and the up/down buttons swap neighbours inside the Prog
' collection; BtnCalc runs the calculation over the cassonetti.
Imports System.ComponentModel
Imports it.zenvozo.base
Imports it.zenvozo.base.ZenvozoIO
Imports it.zenvozo.base.ClsPareteIris

Public Class FrmArch

    ''' <summary>
    ''' Grid-facing copy of Prog.ParProg. It holds the same element objects but keeps its own order,
    ''' so a header sort can reorder it without touching the project list. It is rebuilt whole
    ''' whenever ParProg changes.
    ''' </summary>
    Dim blOpa As BindingList(Of ClsPareteIris)
    Dim bsOpa As BindingSource = New BindingSource
    ''' <summary>
    ''' Grid-facing copy of Prog.FinProg, kept and rebuilt the same way as blOpa.
    ''' </summary>
    Dim blFin As BindingList(Of ClsFinestraIris)
    Dim bsFin As BindingSource = New BindingSource
    ''' <summary>
    ''' Grid-facing copy of Prog.Cassonetti, kept and rebuilt the same way as blOpa.
    ''' </summary>
    Dim blSB As BindingList(Of ClsPonteSB)
    Dim bsSB As BindingSource = New BindingSource
    ''' <summary>
    ''' Last sort direction per DataPropertyName, where True means ascending. The key is only the
    ''' property name and all three grids share the dictionary. For example, a click on Descr in
    ''' GrdOpa followed by a click on Descr in GrdFin sorts GrdFin descending on its first click.
    ''' </summary>
    Dim _sortDirections As New Dictionary(Of String, Boolean)

    Public Sub New()

        InitializeComponent()
        modCom.Inizializza(Me)

        btnProgPan.BackColor = ZenvozoGraf.colPan
        btnProgApollo.BackColor = ZenvozoGraf.colApollo

        'GESTIONE ELEMENTI OPACHI E SIMILI =======================================================================================================
        GrdOpa.AutoGenerateColumns = False
        ' Only the first three columns are bound. Columns from index 3 on are action columns that
        ' GrdOpa_CellClick recognises by index, so inserting or reordering designer columns shifts
        ' those actions.
        GrdOpa.Columns(0).DataPropertyName = "Descr"
        GrdOpa.Columns(1).DataPropertyName = "U"
        GrdOpa.Columns(2).DataPropertyName = "Spess"

        ' ToList takes a snapshot, so the BindingList does not follow later changes to ParProg by
        ' itself; the CollectionChanged handler below refills it.
        blOpa = New BindingList(Of ClsPareteIris)(Prog.ParProg.ToList)
        bsOpa.DataSource = blOpa
        GrdOpa.DataSource = bsOpa

        'GESTIONE FINESTRE =======================================================================================================================
        GrdFin.AutoGenerateColumns = False
        GrdFin.Columns(0).DataPropertyName = "Descr"
        GrdFin.Columns(1).DataPropertyName = "U"
        GrdFin.Columns(2).DataPropertyName = "Spess"

        blFin = New BindingList(Of ClsFinestraIris)(Prog.FinProg.ToList)
        bsFin.DataSource = blFin
        GrdFin.DataSource = bsFin

        'GESTIONE CASSONETTI =======================================================================================================================
        GrdSB.AutoGenerateColumns = False
        ' The cassonetti grid binds Um and Area in columns 1 and 2, not U and Spess.
        GrdSB.Columns(0).DataPropertyName = "Descr"
        GrdSB.Columns(1).DataPropertyName = "Um"
        GrdSB.Columns(2).DataPropertyName = "Area"

        blSB = New BindingList(Of ClsPonteSB)(Prog.Cassonetti.ToList)
        bsSB.DataSource = blSB
        GrdSB.DataSource = bsSB


        ' Any change to ParProg, including each single assignment made during a swap, rebuilds
        ' blOpa in project order. ListChanged is muted during Clear and the refill so the grid is
        ' not refreshed once per item. ResetBindings then refreshes it once, which fires
        ' GrdOpa_DataBindingComplete to renumber rows and drop the selection. Any header sort in
        ' force is lost.
        AddHandler Prog.ParProg.CollectionChanged, Sub()
                                                       blOpa.RaiseListChangedEvents = False
                                                       blOpa.Clear()
                                                       Prog.ParProg.ToList.ForEach(Sub(x)
                                                                                       blOpa.Add(x)
                                                                                   End Sub)
                                                       blOpa.RaiseListChangedEvents = True
                                                       blOpa.ResetBindings()
                                                   End Sub
        ' Same rebuild for FinProg. These lambdas are not the handlers that the Sposta methods
        ' detach, so they keep running during a swap.
        AddHandler Prog.FinProg.CollectionChanged, Sub()
                                                       blFin.RaiseListChangedEvents = False
                                                       blFin.Clear()
                                                       Prog.FinProg.ToList.ForEach(Sub(x)
                                                                                       blFin.Add(x)
                                                                                   End Sub)
                                                       blFin.RaiseListChangedEvents = True
                                                       blFin.ResetBindings()
                                                   End Sub
        ' Same rebuild for Cassonetti.
        AddHandler Prog.Cassonetti.CollectionChanged, Sub()
                                                          blSB.RaiseListChangedEvents = False
                                                          blSB.Clear()
                                                          Prog.Cassonetti.ToList.ForEach(Sub(x)
                                                                                             blSB.Add(x)
                                                                                         End Sub)
                                                          blSB.RaiseListChangedEvents = True
                                                          blSB.ResetBindings()
                                                      End Sub

    End Sub

    '************************************************************************************************************
    ' GESTIONE GRID ELEMENTI OPACHI E SIMILI
    '************************************************************************************************************
    Private Sub BtnAggOpaNew_Click(sender As Object, e As EventArgs) Handles BtnAggOpaNew.Click
        ' The Using disposes the dialog afterwards. The dialog gets a blank wall and a factory for
        ' fresh ClsPareteIris objects, and nothing is added if it is cancelled.
        Using frmP As New FrmParete
            frmP.Parete = New ClsPareteIris
            frmP.CallNewParete = Function()
                                     Return New ClsPareteIris
                                 End Function
            If frmP.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Return
            ' The rebuild follows project order, so the last grid row is the new wall. Selecting
            ' it must come after Add because DataBindingComplete clears the current cell.
            Prog.ParProg.Add(frmP.Parete)
            GrdOpa.CurrentCell = GrdOpa.Rows(GrdOpa.Rows.Count - 1).Cells(0)
        End Using
    End Sub
    Private Sub BtnAggOpaArch_Click(sender As Object, e As EventArgs) Handles btnAggOpaArch.Click
        Using frmApri As New FrmApriPar
            ' The archive browser can add several walls in one session. Each one goes straight
            ' into ParProg through CallAddParete and rebuilds the grid each time.
            frmApri.btnApriMany.Visible = True
            frmApri.CallNewParete = Function()
                                        Return New ClsPareteIris
                                    End Function
            frmApri.CallAddParete = Sub(par)
                                        Prog.ParProg.Add(par)
                                    End Sub
            frmApri.ShowDialog()
        End Using
    End Sub
    Private Sub BtnProgPan_Click(sender As Object, e As EventArgs) Handles btnProgPan.Click
        ' Opens a PAN file as a database and imports elements from it into ParProg through
        ' FrmImporta.
        Dim cfd As New OpenFileDialog With {
            .Filter = "File PAN (*.pan)|*.pan",
            .RestoreDirectory = False
        }
        If cfd.ShowDialog = DialogResult.Cancel Then Return

        'Connessione al database
        Dim isSQLite As Boolean
        ' The file type is sniffed from its first text line. SQLite databases begin with the
        ' header string "SQLite format 3"; anything else is opened as an Access database through
        ' OleDb. An empty file makes ReadLine return Nothing and is treated as Access.
        Using sr As IO.StreamReader = New IO.StreamReader(cfd.FileName)
            Dim firstLine As String = sr.ReadLine()
            isSQLite = firstLine IsNot Nothing AndAlso firstLine.StartsWith("SQLite")
        End Using

        Dim conn As System.Data.IDbConnection
        Dim cmd As System.Data.IDbCommand
        If isSQLite Then
            conn = New Data.SQLite.SQLiteConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.SQLite, cfd.FileName, ""))
            ' The command starts with empty text. It only ties FrmImporta to this connection,
            ' which is opened before the dialog is shown.
            cmd = New Data.SQLite.SQLiteCommand("", conn)
        Else
            conn = New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, cfd.FileName, ""))
            cmd = New OleDbCommand("", conn)
        End If

        Try
            conn.Open()
            Using frm As New FrmImporta
                ' FrmImporta is given an empty ClsPareteIris and the command. Each item it hands
                ' back through CallAddItem is appended to ParProg.
                frm.item = New ClsPareteIris
                frm.cmd = cmd
                frm.CallAddItem = Sub(item)
                                      Prog.ParProg.Add(item)
                                  End Sub
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("Errore durante l'apertura del file: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally closes and disposes the connection whether Open, the import dialog or
            ' nothing failed. Errors from either reach the user only as the message box in the
            ' Catch.
            conn.Close()
            conn.Dispose()
        End Try
    End Sub
    Private Sub GrdOpa_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdOpa.CellClick

        ' Row -1 is the header row and columns 0 to 2 are data, so only clicks on the action
        ' columns 3, 4 and 5 go on.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 3 Then Return
        Dim x As ClsPareteIris = GrdOpa.Rows(e.RowIndex).DataBoundItem
        ' This is the position in the project list, which can differ from the grid row after a
        ' header sort. IndexOf relies on the element type's equality.
        Dim idx As Integer = Prog.ParProg.IndexOf(x)
        Select Case e.ColumnIndex
            Case 3      'MODIFICA PARETE
                Using frm As New FrmParete
                    ' Editing works on a clone, so cancelling leaves the stored wall untouched. On
                    ' OK the edited copy replaces the original at idx, which fires
                    ' CollectionChanged and rebuilds the grid.
                    frm.Parete = x.Clone
                    frm.CallNewParete = Function()
                                            Return New ClsPareteIris
                                        End Function
                    If frm.ShowDialog() = DialogResult.OK Then
                        Prog.ParProg(idx) = frm.Parete
                    End If
                End Using

            Case 4      'DUPLICA PARETE
                ' The copy is appended at the end of ParProg.
                Prog.ParProg.Add(x.Clone)

            Case 5      'ELIMINA PARETE
                Prog.ParProg.Remove(x)

        End Select
    End Sub
    Private Sub BtnSuOpa_Click(sender As Object, e As EventArgs) Handles BtnSuOpa.Click
        SpostaOpa(-1)
    End Sub
    Private Sub BtnGiuOpa_Click(sender As Object, e As EventArgs) Handles BtnGiuOpa.Click
        SpostaOpa(1)
    End Sub
    ''' <summary>
    ''' Swaps the selected element with its grid neighbour inside ParProg itself (delta -1 moves up,
    ''' +1 moves down), then reselects the moved row. Example: with rows 0 to 2, current row 2 and
    ''' delta +1, newIndex is 3, which exceeds Rows.Count - 1 = 2, so nothing moves.
    ''' </summary>
    Private Sub SpostaOpa(delta As Integer)

        If Not Prog.ParProg.Any() OrElse GrdOpa.CurrentCell Is Nothing Then Exit Sub
        Dim index As Integer = GrdOpa.CurrentCell.RowIndex
        Dim newIndex As Integer = index + delta

        If newIndex < 0 OrElse newIndex > GrdOpa.Rows.Count - 1 Then Exit Sub

        Dim x As ClsPareteIris = GrdOpa.Rows(index).DataBoundItem
        Dim y As ClsPareteIris = GrdOpa.Rows(newIndex).DataBoundItem

        ' Project positions are looked up because, after a header sort, grid rows and ParProg
        ' indices differ. The two elements that are adjacent on screen are swapped wherever they
        ' sit in ParProg.
        Dim p As Integer = Prog.ParProg.IndexOf(x)
        Dim q As Integer = Prog.ParProg.IndexOf(y)

        ' Prog's own handler is detached for the two assignments, during which y briefly sits at
        ' both p and q. It is reattached in Finally even if an assignment throws. This form's
        ' lambda handler stays attached, so blOpa is rebuilt after each assignment.
        RemoveHandler Prog.ParProg.CollectionChanged, AddressOf Prog.ParProg_CollectionChanged
        Try
            Prog.ParProg(p) = y
            Prog.ParProg(q) = x
        Finally
            AddHandler Prog.ParProg.CollectionChanged, AddressOf Prog.ParProg_CollectionChanged
        End Try

        ' The rebuild cleared the current cell. Selecting newIndex again keeps the moved element
        ' selected, so repeated clicks keep moving it.
        GrdOpa.CurrentCell = GrdOpa.Rows(newIndex).Cells(0)

    End Sub
    ''' <summary>
    ''' Sorts only blOpa by the clicked column's bound property, read by reflection, alternating
    ''' ascending and descending on repeated clicks. ParProg keeps its order, so row headers still
    ''' show project positions.
    ''' </summary>
    Private Sub GrdOpa_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrdOpa.ColumnHeaderMouseClick

        Dim col As DataGridViewColumn = GrdOpa.Columns(e.ColumnIndex)
        Dim strSort As String = col.DataPropertyName

        ' Unbound action columns have no DataPropertyName and cannot be sorted.
        If String.IsNullOrEmpty(strSort) Then Return
        Dim direction As Boolean = True

        ' toggle direction
        If _sortDirections.ContainsKey(strSort) Then
            direction = Not _sortDirections(strSort)
            _sortDirections(strSort) = direction
        Else
            _sortDirections(strSort) = True
            direction = True
        End If

        ' GetProperty looks at each element's runtime type, so the property must exist there.
        ' OrderBy compares the boxed values with the default comparer, so they must be comparable,
        ' such as String or Double.
        Dim sortedData As List(Of ClsPareteIris) = If(direction,
                                                            blOpa.OrderBy(Function(x) x.[GetType]().GetProperty(strSort).GetValue(x, Nothing)).ToList(),
                                                            blOpa.OrderByDescending(Function(x) x.[GetType]().GetProperty(strSort).GetValue(x, Nothing)).ToList())

        ' Refilled with events off and one ResetBindings, as in the constructor handlers. ParProg
        ' itself is untouched, so no CollectionChanged fires.
        blOpa.RaiseListChangedEvents = False
        blOpa.Clear()
        sortedData.ForEach(Sub(x)
                               blOpa.Add(x)
                           End Sub)
        blOpa.RaiseListChangedEvents = True
        blOpa.ResetBindings()

        col.HeaderCell.SortGlyphDirection = If(direction, System.Windows.Forms.SortOrder.Ascending, System.Windows.Forms.SortOrder.Descending)

        ' remove sortglyphdirection from other columns
        For Each c As DataGridViewColumn In GrdOpa.Columns
            ' Only the sorted column keeps a sort glyph.
            If c IsNot col Then
                c.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.None
            End If
        Next

    End Sub
    ''' <summary>
    ''' Runs after every rebind. Each row header shows the element's 1-based position in ParProg,
    ''' not its grid row: if the element at ParProg index 4 is sorted to the top, row 0 shows 5. The
    ''' selection is then cleared, which is why callers reselect after adding or moving.
    ''' </summary>
    Private Sub GrdOpa_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdOpa.DataBindingComplete
        For irow As Integer = 0 To GrdOpa.Rows.Count - 1
            Dim x As ClsPareteIris = GrdOpa.Rows(irow).DataBoundItem
            Dim idx As Integer = Prog.ParProg.IndexOf(x)
            GrdOpa.Rows(irow).HeaderCell.Value = (idx + 1).ToString
        Next
        GrdOpa.CurrentCell = Nothing
    End Sub

    '************************************************************************************************************
    ' GESTIONE GRID ELEMENTI TRASPARENTI
    '************************************************************************************************************
    Private Sub BtnAggFinNew_Click(sender As Object, e As EventArgs) Handles btnAggFinNew.Click
        ' FrmFinestra is used through its default instance and edits a plain ClsFinestra. The
        ' result is wrapped in a new ClsFinestraIris before it enters FinProg.
        FrmFinestra.finestra = New ClsFinestra
        If FrmFinestra.ShowDialog() = DialogResult.Cancel Then Return
        Prog.FinProg.Add(New ClsFinestraIris(FrmFinestra.finestra))
        ' The new element is the last row because the rebuild follows FinProg order; it is
        ' selected after Add for the same reason as with walls.
        GrdFin.CurrentCell = GrdFin.Rows(GrdFin.Rows.Count - 1).Cells(0)
    End Sub
    Private Sub BtnAggFinArch_Click(sender As Object, e As EventArgs) Handles BtnAggFinArch.Click
        Using frmApri As New FrmApriFin
            frmApri.btnApriMany.Visible = True
            frmApri.CallNewFinestra = Function()
                                          Return New ClsFinestraIris
                                      End Function
            frmApri.CallAddFinestra = Sub(fin)
                                          ' When an archive element has Spess 0, the user is asked
                                          ' for the frame thickness (in metres, per the prompt
                                          ' title). The text is converted with ZenvozoUtil.Val
                                          ' before the element is appended to FinProg.
                                          Dim finIris As ClsFinestraIris = fin
                                          If finIris.Spess = 0 Then
                                              Dim strSpess As String = InputBox(String.Format("Inserisci lo spessore del telaio dell'elemento '{0}':", finIris.Descr), "Spessore telaio [m]", "")
                                              finIris.Spess = ZenvozoUtil.Val(strSpess)
                                          End If
                                          Prog.FinProg.Add(finIris)
                                      End Sub
            frmApri.ShowDialog()
        End Using
    End Sub
    Private Sub BtnProgApollo_Click(sender As Object, e As EventArgs) Handles btnProgApollo.Click
        ' Same database import as the PAN button, for APOLLO files, feeding FinProg with
        ' ClsFinestraIris items.
        Dim cfd As New OpenFileDialog With {
            .Filter = "File APOLLO (*.apollo)|*.apollo",
            .RestoreDirectory = False
        }
        If cfd.ShowDialog = DialogResult.Cancel Then Return

        'Connessione al database
        Dim isSQLite As Boolean
        Using sr As IO.StreamReader = New IO.StreamReader(cfd.FileName)
            Dim firstLine As String = sr.ReadLine()
            isSQLite = firstLine IsNot Nothing AndAlso firstLine.StartsWith("SQLite")
        End Using

        Dim conn As System.Data.IDbConnection
        Dim cmd As System.Data.IDbCommand
        If isSQLite Then
            conn = New Data.SQLite.SQLiteConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.SQLite, cfd.FileName, ""))
            cmd = New Data.SQLite.SQLiteCommand("", conn)
        Else
            conn = New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, cfd.FileName, ""))
            cmd = New OleDbCommand("", conn)
        End If

        Try
            conn.Open()
            Using frm As New FrmImporta
                frm.item = New ClsFinestraIris
                frm.cmd = cmd
                frm.CallAddItem = Sub(item)
                                      Prog.FinProg.Add(item)
                                  End Sub
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("Errore durante l'apertura del file: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
            conn.Dispose()
        End Try
    End Sub
    Private Sub GrdFin_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdFin.CellClick

        If e.RowIndex < 0 OrElse e.ColumnIndex < 3 Then Return
        Dim x As ClsFinestraIris = GrdFin.Rows(e.RowIndex).DataBoundItem
        Dim idx As Integer = Prog.FinProg.IndexOf(x)
        Select Case e.ColumnIndex
            Case 3      'MODIFICA FINESTRA
                With FrmFinestra
                    ' The dialog edits a ClsFinestra produced by ToFinestra, so the stored element
                    ' is left alone unless OK is pressed. On OK, a new ClsFinestraIris built from
                    ' the edited window replaces it at idx.
                    .finestra = x.ToFinestra
                    If .ShowDialog() = DialogResult.OK Then
                        Prog.FinProg(idx) = New ClsFinestraIris(.finestra)
                    End If
                End With

            Case 4      'DUPLICA FINESTRA
                Prog.FinProg.Add(x.Clone)

            Case 5      'ELIMINA FINESTRA
                Prog.FinProg.Remove(x)

        End Select
    End Sub
    Private Sub BtnSuFin_Click(sender As Object, e As EventArgs) Handles BtnSuFin.Click
        SpostaFin(-1)
    End Sub
    Private Sub BtnGiuFin_Click(sender As Object, e As EventArgs) Handles BtnGiuFin.Click
        SpostaFin(1)
    End Sub
    ''' <summary>
    ''' Same neighbour swap as SpostaOpa, on FinProg and GrdFin, with Prog.FinProg_CollectionChanged
    ''' detached meanwhile.
    ''' </summary>
    Private Sub SpostaFin(delta As Integer)

        If Not Prog.FinProg.Any() OrElse GrdFin.CurrentCell Is Nothing Then Exit Sub
        Dim index As Integer = GrdFin.CurrentCell.RowIndex
        Dim newIndex As Integer = index + delta

        If newIndex < 0 OrElse newIndex > GrdFin.Rows.Count - 1 Then Exit Sub

        Dim x As ClsFinestraIris = GrdFin.Rows(index).DataBoundItem
        Dim y As ClsFinestraIris = GrdFin.Rows(newIndex).DataBoundItem

        Dim p As Integer = Prog.FinProg.IndexOf(x)
        Dim q As Integer = Prog.FinProg.IndexOf(y)

        RemoveHandler Prog.FinProg.CollectionChanged, AddressOf Prog.FinProg_CollectionChanged
        Try
            Prog.FinProg(p) = y
            Prog.FinProg(q) = x
        Finally
            AddHandler Prog.FinProg.CollectionChanged, AddressOf Prog.FinProg_CollectionChanged
        End Try

        GrdFin.CurrentCell = GrdFin.Rows(newIndex).Cells(0)

    End Sub
    ''' <summary>
    ''' Same sort as GrdOpa. Because _sortDirections is shared, the toggle state for a property name
    ''' such as Descr carries over from the other grids.
    ''' </summary>
    Private Sub GrdFin_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrdFin.ColumnHeaderMouseClick

        Dim col As DataGridViewColumn = GrdFin.Columns(e.ColumnIndex)
        Dim strSort As String = col.DataPropertyName

        If String.IsNullOrEmpty(strSort) Then Return
        Dim direction As Boolean = True

        ' toggle direction
        If _sortDirections.ContainsKey(strSort) Then
            direction = Not _sortDirections(strSort)
            _sortDirections(strSort) = direction
        Else
            _sortDirections(strSort) = True
            direction = True
        End If

        Dim sortedData As List(Of ClsFinestraIris) = If(direction,
                                                        blFin.OrderBy(Function(x) x.[GetType]().GetProperty(strSort).GetValue(x, Nothing)).ToList(),
                                                        blFin.OrderByDescending(Function(x) x.[GetType]().GetProperty(strSort).GetValue(x, Nothing)).ToList())

        blFin.RaiseListChangedEvents = False
        blFin.Clear()
        sortedData.ForEach(Sub(x)
                               blFin.Add(x)
                           End Sub)
        blFin.RaiseListChangedEvents = True
        blFin.ResetBindings()

        col.HeaderCell.SortGlyphDirection = If(direction, System.Windows.Forms.SortOrder.Ascending, System.Windows.Forms.SortOrder.Descending)

        ' remove sortglyphdirection from other columns
        For Each c As DataGridViewColumn In GrdFin.Columns
            If c IsNot col Then
                c.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.None
            End If
        Next

    End Sub
    ''' <summary>
    ''' Same 1-based renumbering from FinProg positions as for GrdOpa, followed by clearing the
    ''' selection.
    ''' </summary>
    Private Sub GrdFin_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdFin.DataBindingComplete
        For irow As Integer = 0 To GrdFin.Rows.Count - 1
            Dim x As ClsFinestraIris = GrdFin.Rows(irow).DataBoundItem
            Dim idx As Integer = Prog.FinProg.IndexOf(x)
            GrdFin.Rows(irow).HeaderCell.Value = (idx + 1).ToString
        Next
        GrdFin.CurrentCell = Nothing
    End Sub

    '************************************************************************************************************
    ' GESTIONE GRID CASSONETTO
    '************************************************************************************************************
    Private Sub BtnAggSBnew_Click(sender As Object, e As EventArgs) Handles BtnAggSBnew.Click
        ' Shows the cmsNuovo menu at the mouse position, converted to the button's client
        ' coordinates, to pick which creation dialog to open.
        cmsNuovo.Show(BtnAggSBnew, BtnAggSBnew.PointToClient(Cursor.Position))
    End Sub
    Private Sub SBsemplToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SBsemplToolStripMenuItem.Click

        ' The FrmCassSempl dialog starts from a ClsPonteSB built with 2 as its second argument,
        ' and the FrmNuovoCass dialog below with 1. Both use default form instances and add the
        ' result unless cancelled.
        FrmCassSempl.cass = New ClsPonteSB("SB", 2)
        If FrmCassSempl.ShowDialog() = DialogResult.Cancel Then Return
        Prog.Cassonetti.Add(FrmCassSempl.cass)
        GrdSB.CurrentCell = GrdSB.Rows(GrdSB.Rows.Count - 1).Cells(0)
    End Sub
    Private Sub SBnewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SBnewToolStripMenuItem.Click

        FrmNuovoCass.cass = New ClsPonteSB("SB", 1)
        If FrmNuovoCass.ShowDialog() = DialogResult.Cancel Then Return
        Prog.Cassonetti.Add(FrmNuovoCass.cass)
        GrdSB.CurrentCell = GrdSB.Rows(GrdSB.Rows.Count - 1).Cells(0)
    End Sub
    Private Sub BtnAggSBArch_Click(sender As Object, e As EventArgs) Handles BtnAggSBarch.Click
        Using frmApri As New FrmApriPon
            ' The archive browser is locked on category SB with its combo disabled. Blank elements
            ' come from ClsPonteSB("SB", 0), and each chosen one is appended to Cassonetti.
            frmApri.cat = "SB"
            frmApri.CboCat.Enabled = False
            frmApri.CallNewPonte = Function()
                                       Return New ClsPonteSB("SB", 0)
                                   End Function
            frmApri.CallAddPonte = Sub(pon)
                                       Prog.Cassonetti.Add(pon)
                                   End Sub
            frmApri.ShowDialog()
        End Using
    End Sub
    Private Sub GrdSB_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSB.CellClick

        If e.RowIndex < 0 OrElse e.ColumnIndex < 3 Then Return
        Dim sb As ClsPonteSB = GrdSB.Rows(e.RowIndex).DataBoundItem
        ' Matches by reference rather than the type's Equals, so the row maps to this exact
        ' object. idx also indexes the children of ndCompSB in FrmMainIris's tree, which must list
        ' the cassonetti in the same order.
        Dim idx As Integer = Prog.Cassonetti.ToList.FindIndex(Function(x) ReferenceEquals(x, sb))

        Select Case e.ColumnIndex
            Case 3      'CALCOLA CASSONETTO
                ' Column 3 does not calculate here; it selects the matching tree node in the main
                ' form.
                FrmMainIris.TrvProg.SelectedNode = FrmMainIris.TrvProg.Nodes.Item(0).Nodes("ndComp").Nodes("ndCompSB").Nodes.Item(idx)
            Case 4      'DUPLICA PONTE
                Duplica(idx)
            Case 5      'ELIMINA PONTE
                Elimina(idx)
            Case 6      'SALVA IN ARCHIVIO
                Salva(idx)

        End Select

    End Sub
    ''' <summary>
    ''' Duplica, Elimina and Salva take a Cassonetti index, not a grid row. Duplica runs CalcLungh
    ''' on the clone before appending it.
    ''' </summary>
    Public Sub Duplica(ID As Integer)
        Dim pon As ClsPonteSB = Prog.Cassonetti(ID).Clone
        pon.CalcLungh()
        Prog.Cassonetti.Add(pon)
    End Sub
    ''' <summary>
    ''' RemoveAt throws for an index outside the list, such as -1 from a failed lookup.
    ''' </summary>
    Public Sub Elimina(ID As Integer)
        Prog.Cassonetti.RemoveAt(ID)
    End Sub
    ''' <summary>
    ''' Saves the element through connUte. s is declared without a value, and the confirmation
    ''' appears only if s is greater than zero after the call.
    ''' </summary>
    Public Sub Salva(ID As Integer)
        Dim s As ZenvozoIO.Salva
        Prog.Cassonetti(ID).Salva(connUte, s)
        If s > 0 Then
            MessageBox.Show("Salvataggio completato")
        End If
    End Sub
    Private Sub BtnSuSB_Click(sender As Object, e As EventArgs) Handles BtnSuSB.Click
        SpostaSB(-1)
    End Sub
    Private Sub BtnGiuSB_Click(sender As Object, e As EventArgs) Handles BtnGiuSB.Click
        SpostaSB(1)
    End Sub
    ''' <summary>
    ''' Same neighbour swap as SpostaOpa, on Cassonetti and GrdSB, with
    ''' Prog.Cassonetti_CollectionChanged detached meanwhile.
    ''' </summary>
    Private Sub SpostaSB(delta As Integer)

        If Not Prog.Cassonetti.Any() OrElse GrdSB.CurrentCell Is Nothing Then Exit Sub
        Dim index As Integer = GrdSB.CurrentCell.RowIndex
        Dim newIndex As Integer = index + delta

        If newIndex < 0 OrElse newIndex > GrdSB.Rows.Count - 1 Then Exit Sub

        Dim x As ClsPonteSB = GrdSB.Rows(index).DataBoundItem
        Dim y As ClsPonteSB = GrdSB.Rows(newIndex).DataBoundItem

        Dim p As Integer = Prog.Cassonetti.IndexOf(x)
        Dim q As Integer = Prog.Cassonetti.IndexOf(y)

        RemoveHandler Prog.Cassonetti.CollectionChanged, AddressOf Prog.Cassonetti_CollectionChanged
        Try
            Prog.Cassonetti(p) = y
            Prog.Cassonetti(q) = x
        Finally
            AddHandler Prog.Cassonetti.CollectionChanged, AddressOf Prog.Cassonetti_CollectionChanged
        End Try

        GrdSB.CurrentCell = GrdSB.Rows(newIndex).Cells(0)

    End Sub
    ''' <summary>
    ''' Same reflection-based sort as the other grids, on blSB only, sharing _sortDirections.
    ''' </summary>
    Private Sub GrdSB_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrdSB.ColumnHeaderMouseClick

        Dim col As DataGridViewColumn = GrdSB.Columns(e.ColumnIndex)
        Dim strSort As String = col.DataPropertyName

        If String.IsNullOrEmpty(strSort) Then Return
        Dim direction As Boolean = True

        ' toggle direction
        If _sortDirections.ContainsKey(strSort) Then
            direction = Not _sortDirections(strSort)
            _sortDirections(strSort) = direction
        Else
            _sortDirections(strSort) = True
            direction = True
        End If

        Dim sortedData As List(Of ClsPonteSB) = If(direction,
                                                blSB.OrderBy(Function(x) x.[GetType]().GetProperty(strSort).GetValue(x, Nothing)).ToList(),
                                                blSB.OrderByDescending(Function(x) x.[GetType]().GetProperty(strSort).GetValue(x, Nothing)).ToList())

        blSB.RaiseListChangedEvents = False
        blSB.Clear()
        sortedData.ForEach(Sub(x)
                               blSB.Add(x)
                           End Sub)
        blSB.RaiseListChangedEvents = True
        blSB.ResetBindings()

        col.HeaderCell.SortGlyphDirection = If(direction, System.Windows.Forms.SortOrder.Ascending, System.Windows.Forms.SortOrder.Descending)

        ' remove sortglyphdirection from other columns
        For Each c As DataGridViewColumn In GrdSB.Columns
            If c IsNot col Then
                c.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.None
            End If
        Next

    End Sub
    Private Sub GrdSB_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdSB.DataBindingComplete
        For irow As Integer = 0 To GrdSB.Rows.Count - 1
            Dim x As ClsPonteSB = GrdSB.Rows(irow).DataBoundItem
            ' Uses reference identity to find the project position, as GrdSB_CellClick does.
            Dim idx As Integer = Prog.Cassonetti.ToList.FindIndex(Function(y) ReferenceEquals(y, x))
            GrdSB.Rows(irow).HeaderCell.Value = (idx + 1).ToString
        Next
        GrdSB.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' Takes the first DataGridView on the newly selected tab page, so each page must hold one or
    ''' First throws. Clearing its current cell means the move buttons do nothing until a row is
    ''' clicked.
    ''' </summary>
    Private Sub TabArch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabArch.SelectedIndexChanged

        Dim ctrl As TabPage = TabArch.TabPages(TabArch.SelectedIndex)
        Dim grd As DataGridView = ctrl.Controls.OfType(Of DataGridView)().First()
        grd.CurrentCell = Nothing
    End Sub

    '************************************************************************************************************
    ' PULSANTI GENERICI
    '************************************************************************************************************
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click

        ' The filter accepts both .xml and .elx, and the dialog is owned by FrmMainIris.
        ' ModXml.ImportaXMLpareti does the import, and a False result is reported as an invalid
        ' format.
        Dim cfd As New OpenFileDialog With {.Filter = "File XML (*.xml)|*.xml;*.elx"}
        Dim dia As DialogResult = cfd.ShowDialog(FrmMainIris)
        If dia = DialogResult.Cancel Then Return
        If Not ModXml.ImportaXMLpareti(cfd.FileName) Then
            MessageBox.Show("Formato file non valido")
        End If
    End Sub
    Private Sub BtnCalc_Click(sender As Object, e As EventArgs) Handles BtnCalc.Click

        ' Only cassonetti with Bsb below 2 are calculated. lst is a deferred query, so it is
        ' evaluated once by Any and again by the For Each.
        Dim lst As IEnumerable(Of ClsPonteSB) = Prog.Cassonetti.Where(Function(x) x.Bsb < 2)
        If Not lst.Any() Then
            MessageBox.Show("Nessun cassonetto da calcolare")
        Else
            Dim dia As DialogResult = MessageBox.Show("Avviare il calcolo di tutti i cassonetti?" & vbCrLf & "L'operazione potrebbe richiedere alcuni minuti.",
                                                      "Calcola",
                                                      MessageBoxButtons.YesNo,
                                                      MessageBoxIcon.Question)
            If dia = DialogResult.No Then Exit Sub
            ' The wait cursor and progress bar stay on for the whole loop and are reset only
            ' around the final message box.
            Application.UseWaitCursor = True
            FrmMainIris.prbCalc.Visible = True
            For Each pon In lst
                ' id is the position in the whole Cassonetti list, so the label counts against all
                ' of them. Example: with five cassonetti where the second has Bsb 2, the label
                ' shows "Cassonetto 1 di 5", then "Cassonetto 3 di 5".
                Dim id As Integer = Prog.Cassonetti.IndexOf(pon)
                FrmMainIris.lblIDpon.Text = String.Format("Cassonetto {0} di {1}",
                                                          id + 1,
                                                          Prog.Cassonetti.Count)
                ' VerificaPonte returns an array of codes, and the element is calculated only when
                ' every code is -1. Any other code shows a warning naming the element, and the
                ' loop moves on.
                Dim ver As Integer() = pon.VerificaPonte
                If ver.All(Function(x) x = -1) Then     'SE NON CI SONO PROBLEMI
                    pon.Calcola()
                    ' The tree node is found by the same index, relying on ndCompSB's children
                    ' matching Cassonetti order. A child named ndRis, tagged with pon.Cat, is
                    ' added only when the node has no children, so recalculating does not add it
                    ' twice.
                    Dim nd As TreeNode = FrmMainIris.TrvProg.Nodes.Item(0).Nodes("ndComp").Nodes("ndCompSB").Nodes.Item(id)
                    If nd.Nodes.Count = 0 Then      'AGGIUNGE IL NODO "RISULTATI" SE NON ESISTE
                        nd.Nodes.Add(New TreeNode("Risultati") With {
                                                         .Name = "ndRis",
                                                         .Tag = pon.Cat})
                    End If
                    nd.Expand()
                Else
                    MessageBox.Show(String.Format("Impossibile calcolare il cassonetto '{0}'. Completare la definizione del cassonetto.", pon.Descr),
                                    "!",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Exclamation)
                End If
            Next
            FrmMainIris.prbCalc.Visible = False
            FrmMainIris.lblIDpon.Text = ""
            FrmMainIris.lblIter.Text = ""

            MessageBox.Show("Calcolo completato")
            Application.UseWaitCursor = False

        End If

    End Sub
    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles BtnSalva.Click
        ' Passes the whole Cassonetti list to SalvaArch.
        SalvaArch(Prog.Cassonetti)
    End Sub

End Class

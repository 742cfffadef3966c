' Edits the project's list of thermal bridges (Prog.Ponti) and keeps it in step with the grid
' GrdPonti and the "ndPonti" branch of the main form's tree. Each add, duplicate, delete or
' reorder changes the list first, then rewrites grid rows through ScriviRiga and updates the tree
' nodes. The code relies on three positions being the same: the list index, the row header value
' minus one, and the tree child index. New bridges come from the new-bridge dialog, the archive
' dialog callbacks or an XML file, and all of them pass through Aggiungi.
Imports it.zenvozo.base
Imports System.Data.OleDb

Public Class FrmPonti

    Public Sub New()
        InitializeComponent()
        modCom.Inizializza(Me)

        ' forza il formato della legenda della verifica di muffa
        For Each lbl In grpLegenda0.Controls.OfType(Of Label).Where(Function(x) x.Name.StartsWith("Lbl"))
            ' Only labels whose name starts with "Lbl" are handled. The last character of the name
            ' is parsed as a byte and passed to SetComparisonResult, whose tuple gives the text,
            ' colour and font; for example, Lbl2 shows result 2. A name ending in a non-digit
            ' makes Convert.ToByte throw in the constructor.
            lbl.Text = ZenvozoRif.SetComparisonResult(Convert.ToByte(lbl.Name.Last.ToString)).Item1
            lbl.ForeColor = ZenvozoRif.SetComparisonResult(Convert.ToByte(lbl.Name.Last.ToString)).Item2
            lbl.Font = ZenvozoRif.SetComparisonResult(Convert.ToByte(lbl.Name.Last.ToString)).Item3
        Next
    End Sub
    Private Sub BtnAgg_Click(sender As Object, e As EventArgs) Handles BtnAgg.Click
        ' Mono non azzera DialogResult in ShowDialog, ricrea la lista con la voce scelta la volta prima e
        ' può non dare Activated: senza questo la finestra riusata si chiuderebbe subito
        FrmNuovoPonte.DialogResult = DialogResult.None
        FrmNuovoPonte.lvwPonti.Items.Clear()
        ' Any result other than Cancel goes on to build a bridge of the chosen category.
        If FrmNuovoPonte.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' genera ponte generico
        Dim pon = NuovoPonte(FrmNuovoPonte.cat, 0)
        ' se è stato selezionato un ponte generico, carica dall'archivio dell'utente
        If FrmNuovoPonte.descr <> "" Then
            ' connett0e = DB acquisizione
            Dim conn As OleDbConnection
            conn = New OleDbConnection
            conn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, ZenvozoIO.percorsoAppl & "\DATI\iris.mdb", ZenvozoIO.psswd)
            With conn
                .Open()
                Dim cmdSq As OleDbCommand
                cmdSq = New OleDbCommand("SELECT ID FROM ponti WHERE descr=?", conn)
                cmdSq.Parameters.AddWithValue("@descr", FrmNuovoPonte.descr)
                Try
                    ' estrazione dei dati
                    Dim id As Integer = cmdSq.ExecuteScalar
                    ' If the lookup or Apri throws, the exception is swallowed and the generic
                    ' bridge from NuovoPonte is kept.
                    pon.Apri(conn, id)
                Catch ex As Exception
                End Try

                .Close()
            End With

        End If
        ' Defaults are applied in both paths, after any archive load and before the bridge enters
        ' the list.
        pon.TempDefault()
        Aggiungi(pon)

    End Sub

    Public Sub Aggiungi(ponte As ClsPonte)

        ' The description is made unique against the existing bridges before the add, so
        ' duplicated or reloaded bridges get distinct tree labels.
        ponte.Descr = ZenvozoStringhe.GetUniqueName(Prog.Ponti, ponte.Descr)

        Prog.Ponti.Add(ponte)

        Try
            ' The new row is filled at Count - 1, which is the bridge just added. A failure while
            ' writing the row is ignored, so the list and tree still receive the bridge.
            GrdPonti.Rows.Add()
            ponte.ScriviRiga(GrdPonti, Prog.Ponti.Count - 1)

        Catch ex As Exception
        End Try

        Dim newNode = New TreeNode With {
            .Text = ponte.Descr,
            .Name = "ndPonte",
            .Tag = ponte.Cat
        }
        ' The node is appended last, so its index matches the bridge's list index. Each bridge
        ' node is named "ndPonte", and its Tag holds the category.
        FrmMainIris.TrvProg.Nodes.Item(0).Nodes("ndPonti").Nodes.Add(newNode)

    End Sub
    Private Sub FrmProg_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Carica()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid from the list. It runs on every activation, so rows always reflect
    ''' the current list order.
    ''' </summary>
    Private Sub Carica()
        GrdPonti.Rows.Clear()
        If Not Prog.Ponti.Any Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        GrdPonti.Rows.Add(Prog.Ponti.Count)

        For Each Item In Prog.Ponti
            Item.ScriviRiga(GrdPonti, Prog.Ponti.IndexOf(Item))
        Next
        ' Clears the selection that adding rows sets on the first cell.
        GrdPonti.CurrentCell = Nothing
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub GrdPonti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPonti.CellClick
        ' invio al treeview di sinistra.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 8 Then Exit Sub
        ' Columns 8 to 11 act as buttons. The row header is read as a 1-based position, so header
        ' 3 addresses Prog.Ponti(2) and tree child 2.
        Dim indice = CInt(GrdPonti.Rows(e.RowIndex).HeaderCell.Value) - 1
        ' seleziona ponte
        Select Case e.ColumnIndex
            Case 8
                FrmMainIris.TrvProg.SelectedNode = FrmMainIris.TrvProg.Nodes.Item(0).Nodes("ndPonti").Nodes(indice)
            Case 9 : Duplica(indice)
            Case 10 : Elimina(indice)
            Case 11 : Salva(indice)
        End Select
    End Sub
    Public Sub Duplica(ID As Integer)
        Aggiungi(Prog.Ponti(ID).Clone)
    End Sub
    Public Sub Elimina(ID As Integer)
        ' The list item is removed before Carica renumbers the rows. The tree node at the same
        ' index is then removed, and selection moves to the parent branch.
        If MessageBox.Show($"Eliminare il ponte termico '{Prog.Ponti(ID).Descr}'?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Prog.Ponti.RemoveAt(ID)
        Carica()
        FrmMainIris.TrvProg.Nodes.Item(0).Nodes("ndPonti").Nodes.RemoveAt(ID)
        FrmMainIris.TrvProg.SelectedNode = FrmMainIris.TrvProg.Nodes.Item(0).Nodes("ndPonti")
    End Sub
    Public Sub Salva(ID As Integer)
        Dim eSalv As ZenvozoIO.Salva
        ' eSalv starts at its default value, so the message appears only when Salva leaves it
        ' above zero.
        Prog.Ponti.Item(ID).Salva(ZenvozoIO.connUte, eSalv)
        If eSalv > 0 Then MessageBox.Show("Salvataggio completato")
    End Sub
    Private Sub BtnArch_Click(sender As Object, e As EventArgs) Handles BtnArch.Click
        ' importa dall'archivio del programma o dell'utente 
        Using FrmArch As New FrmApriPon
            FrmArch.CboCat.Enabled = False

            ' The archive dialog uses these callbacks to create a generic bridge for a category
            ' and to return the finished one. The cast means anything returned must be a ClsPonte.
            FrmArch.CallNewPonte = Function(cat As String)
                                       ' genera ponte generico
                                       Return NuovoPonte(cat, 0)
                                   End Function

            FrmArch.CallAddPonte = Sub(pon As ClsInvolucro)
                                       Aggiungi(CType(pon, ClsPonte))
                                       ' le proprietà sono già state gestite
                                   End Sub
            FrmArch.ShowDialog()
        End Using
    End Sub

    Private Sub BtnSu_Click(sender As Object, e As EventArgs) Handles btnSu.Click
        Sposta(-1)
    End Sub
    Private Sub BtnGiu_Click(sender As Object, e As EventArgs) Handles btnGiu.Click
        Sposta(1)
    End Sub
    Private Sub Sposta(delta As Integer)

        If Not Prog.Ponti.Any Then Exit Sub
        If GrdPonti.CurrentCell Is Nothing Then Exit Sub
        Dim oldidx As Integer = CInt(GrdPonti.Rows(CInt(GrdPonti.CurrentCell.RowIndex)).HeaderCell.Value) - 1
        Dim newIdx As Integer = CInt(oldidx) + delta
        ' Moving the first row up gives -1 and moving the last row down gives Count; both exit
        ' with nothing changed.
        If newIdx < 0 OrElse newIdx > Prog.Ponti.Count - 1 Then Exit Sub
        ' dati
        Dim item1 As ClsPonte = Prog.Ponti(oldidx)
        Dim item2 As ClsPonte = Prog.Ponti(newIdx)

        Dim idx1 = Prog.Ponti.IndexOf(item1)
        Dim idx2 = Prog.Ponti.IndexOf(item2)
        Prog.Ponti(idx1) = item2
        Prog.Ponti(idx2) = item1
        ' grdConf
        item1.ScriviRiga(GrdPonti, newIdx)
        item2.ScriviRiga(GrdPonti, oldidx)
        ' treeview
        With FrmMainIris.TrvProg
            Dim trNodi = .Nodes(0).Nodes("ndPonti").Nodes
            .BeginUpdate()
            ' The larger index is removed first so the smaller one still points to the right node.
            ' For example, old 3 and new 2: x is node 3 and y is node 2; after both removals, x
            ' goes in at 2 and y at 3, which swaps them.
            Dim i1 = Math.Max(oldidx, newIdx)
            Dim i2 = Math.Min(oldidx, newIdx)
            Dim x = trNodi(i1)
            Dim y = trNodi(i2)
            trNodi.RemoveAt(i1)
            trNodi.RemoveAt(i2)
            trNodi.Insert(i2, x)
            trNodi.Insert(i1, y)
            .EndUpdate()
        End With
        ' The current cell follows the moved row, so repeated presses keep moving the same bridge.
        GrdPonti.CurrentCell = GrdPonti.Rows(newIdx).Cells(0)

    End Sub
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click

        Dim opf As OpenFileDialog = New OpenFileDialog With {.Filter = "File XML (*.xml)|*.xml;*.elx"}

        Dim dlgRes = opf.ShowDialog(FrmMainIris)
        If dlgRes <> DialogResult.OK Then Exit Sub

        ' A result of Nothing means the file holds no bridge, so the user is offered a wall import
        ' instead. After that import succeeds, selection moves to the root's fourth child.
        Dim pon As ClsPonte = ModXml.ImportaXML(opf.FileName)
        If pon Is Nothing Then
            dlgRes = MessageBox.Show("Il file non contiene ponti termici. Provare ad importare le strutture?", "Importa XML", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dlgRes = Windows.Forms.DialogResult.Yes
                If ModXml.ImportaXMLpareti(opf.FileName) Then
                    MessageBox.Show("Importazione effettuata")
                    FrmMainIris.TrvProg.SelectedNode = FrmMainIris.TrvProg.Nodes(0).Nodes(3)
                Else
                    MessageBox.Show("Formato file non valido")
                End If
            End If

        Else
            Aggiungi(pon)
        End If
    End Sub
    Private Sub BtnCalc_Click(sender As Object, e As EventArgs) Handles BtnCalc.Click

        If Not Prog.Ponti.Any Then MessageBox.Show("Nessun ponte termico da calcolare") : Exit Sub
        Dim dlgRes = MessageBox.Show("Avviare il calcolo di tutti i ponti termici?" & vbNewLine & "L'operazione potrebbe richiedere alcuni minuti.", "Calcola", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dlgRes = Windows.Forms.DialogResult.No Then Exit Sub
        Application.UseWaitCursor = True

        FrmMainIris.prbCalc.Visible = True

        For Each pon In Prog.Ponti
            Dim indice As Integer = Prog.Ponti.IndexOf(pon)
            GrdPonti.Rows(indice).Cells(0).Selected = True
            FrmMainIris.lblIDpon.Text = $"Ponte {indice + 1} di {Prog.Ponti.Count}"

            Dim verPon = pon.VerificaPonte
            ' A bridge is calculated only when every entry returned by VerificaPonte is -1.
            ' Otherwise a warning is shown and the loop goes on with the next bridge.
            If verPon.All(Function(x) x = -1) Then
                pon.Calcola()
                Dim ndPon = FrmMainIris.TrvProg.Nodes.Item(0).Nodes("ndPonti").Nodes(indice)
                With ndPon
                    ' The Risultati and Relazione child nodes are created on the first calculation
                    ' only; later calculations reuse them.
                    If .Nodes.Count = 0 Then
                        .Nodes.Add(New TreeNode("Risultati") With {.Name = "ndRis", .Tag = pon.Cat})
                        .Nodes.Add(New TreeNode("Relazione") With {.Name = "ndRel"})
                    End If
                    .Expand()
                End With
            Else
                MessageBox.Show($"Impossibile calcolare il ponte '{pon.Descr}'. Completare la definizione del ponte.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Next


        ' The progress bar and labels are reset only after the loop, whether or not any bridge was
        ' calculated.
        FrmMainIris.prbCalc.Visible = False
        FrmMainIris.lblIDpon.Text = ""
        FrmMainIris.lblIter.Text = ""
        MessageBox.Show("Calcolo completato")
        Application.UseWaitCursor = False
    End Sub
    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles BtnSalva.Click
        SalvaArch(Prog.Ponti)
    End Sub

    Private Sub BtnSalvaIris_Click(sender As Object, e As EventArgs) Handles BtnSalvaIris.Click
        Dim connNuovo As OleDbConnection
        connNuovo = New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, "C:\SOFTWARE\ZENVOZO_DLL\ZENVOZO_DLL_COD\it.zenvozo.base\DATI\iris.mdb", "DB_PASSWORD_PLACEHOLDER"))
        Try
        connNuovo.Open()
        Dim cmdId As OleDbCommand = New OleDbCommand("SELECT ID FROM ponti WHERE descr=?", connNuovo)
        ' IDs are numbered from the record whose description is the first bridge's category
        ' followed by "0". If that record's ID is 40, the bridges are saved as 41, 42 and so on,
        ' in list order. An empty list or a failed lookup lands in the outer Catch.
        cmdId.Parameters.AddWithValue("@descr", Prog.Ponti(0).Cat & "0")
        Dim i As Integer = CInt(cmdId.ExecuteScalar)
        For Each Pon In Prog.Ponti
            i = i + 1
            Try
                Pon.Salva(connNuovo, i)
            Catch ex As Exception
                ' A failure on one bridge reports its ID and the loop continues with the next one.
                MessageBox.Show($"{i} - {ex.Message}")
            End Try

        Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Finally still closes the connection on this exit, and "Fatto!" is skipped.
            Exit Sub
        Finally
            connNuovo.Close()
        End Try
        MessageBox.Show("Fatto!")
    End Sub

    Private Sub GrdPonti_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) _
       Handles GrdPonti.CurrentCellDirtyStateChanged
        ' salva automaticamente il cambiamento alle combo
        If Not GrdPonti.IsCurrentCellDirty Then Exit Sub
        If TypeOf GrdPonti.CurrentCell IsNot DataGridViewComboBoxCell Then Exit Sub
        ' Committing on dirty makes a combo choice raise CellValueChanged at once, instead of
        ' waiting until the cell loses focus.
        GrdPonti.CommitEdit(DataGridViewDataErrorContexts.Commit)

    End Sub
    Private Sub GrdPonti_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPonti.CellValueChanged
        ' Changes made while the grid lacks focus are ignored, such as values written into rows by
        ' code.
        If Not GrdPonti.ContainsFocus OrElse e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 4 Then
            Dim idx As Integer = CInt(GrdPonti.Rows(e.RowIndex).HeaderCell.Value) - 1
            With Prog.Ponti(idx)
                ' aggiorna posizione isolante
                Dim cb0 = GrdPonti.Rows(e.RowIndex).Cells(4)
                ' BposIso takes the position of the chosen value in the combo's item list, or -1
                ' if it is not found. The limit in column 5 is then refreshed from the bridge.
                .BposIso = CType(cb0, DataGridViewComboBoxCell).Items.IndexOf(cb0.Value)
                If .PsiLim IsNot Nothing Then GrdPonti.Rows(e.RowIndex).Cells(5).Value = .PsiLim
            End With
        End If
    End Sub

    Private Sub GrdPonti_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles GrdPonti.EditingControlShowing
        ' Formatta le combo per renderle uguali a quelle di Excel
        If TypeOf e.Control Is ComboBox Then
            ' The styling is applied each time a combo editing control is shown.
            Dim cbo = CType(e.Control, ComboBox)
            cbo.BackColor = Color.LightYellow
            cbo.ForeColor = Color.Black
            cbo.FlatStyle = FlatStyle.Flat
        End If
    End Sub

End Class

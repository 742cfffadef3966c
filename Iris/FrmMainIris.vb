' Main window of the program. A tree on the left lists the project sections, each thermal bridge
' in Prog.Ponti and each cassonetto in Prog.Cassonetti, and the menus cover new, open and save,
' batch calculation, archives and the database folder. The shared Prog and sFile values drive
' everything here. Whenever Prog is replaced, CaricaProg must run to rebuild the tree, because a
' bridge's position under its parent node is used as its index into the matching list. Selecting a
' node closes every other open form and then shows the editor for that node, after checking that
' the required climate data is present.
Imports System.IO
Imports it.zenvozo.base
Imports System.ComponentModel

Public Class FrmMainIris
    Private lnk As String = ""
    ''' <summary>
    ''' Space left for child forms. Example: Width 1280 minus pnlLeft 232 gives 1048; Height 746
    ''' minus menu 24 minus pnlZenvozo 68 gives 654.
    ''' </summary>
    Public Function MisuraInt() As Size
        Dim sz As New Size
        sz.Width = Me.Width - pnlLeft.Width
        sz.Height = Me.Height - MenuStrip.Height - pnlZenvozo.Height
        Return sz
    End Function
    ''' <summary>
    ''' Closes both database connections only if they are open, then closes the server connection,
    ''' so an already closed connection is skipped instead of being closed twice.
    ''' </summary>
    Private Sub FrmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If ZenvozoIO.conn.State = ConnectionState.Open Then ZenvozoIO.conn.Close()
        If ZenvozoIO.connUte.State = ConnectionState.Open Then ZenvozoIO.connUte.Close()
        ZenvozoIO.ChiudiConnServer()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.lblZenvozo.Text = "Iris " + My.Application.Info.Version.ToString(3)

        TrvProg.Nodes(0).Expand()
    End Sub
    ''' <summary>
    ''' Closes every open form except this one. Walking the collection from the end keeps the
    ''' remaining indexes valid as each Close removes a form. On Error Resume Next lets the loop go
    ''' on if one form fails to close.
    ''' </summary>
    Public Sub PulisciForm()
        On Error Resume Next
        For i As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
            If My.Application.OpenForms(i) IsNot Me Then My.Application.OpenForms(i).Close()
        Next
    End Sub


#Region "Menù"
#Region "Guida"
    Private Sub GuidaMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuidaMenuItem.Click
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "/MANUALE/ManualeIRIS6.1.pdf")
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click

        FrmAbout.Show()

    End Sub
#End Region

    Private Sub ImportaDaDatabaseEsterniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaDaDatabaseEsterniToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Stores the folder of the chosen user archive in percorsoDb.txt under percorsoUte, so the
    ''' choice persists across runs. It then reopens the user connection and checks activation again
    ''' before restarting through AvviaSoftware. The previous folder is kept in old_percorsoDb.
    ''' </summary>
    Private Sub ImpostaPercorsoDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpostaPercorsoDatabaseToolStripMenuItem.Click

        Dim ofd = New OpenFileDialog With {.InitialDirectory = ZenvozoIO.percorsoDb,
                                          .Filter = "File zenvozoU.db|zenvozoU.db",
                                          .Title = "Seleziona il file di archivio utente"}
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ZenvozoIO.old_percorsoDb = ZenvozoIO.percorsoDb
            ZenvozoIO.percorsoDb = Path.GetDirectoryName(ofd.FileName)
            File.WriteAllText(ZenvozoIO.percorsoUte + "\percorsoDb.txt", ZenvozoIO.percorsoDb)
            MessageBox.Show(String.Format("Selezionato il percorso '{0}'", ZenvozoIO.percorsoDb), "Modifica percorso archivio", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ZenvozoIO.ApriConnUte()
            Dim c = ZenvozoAttiv.VerifAttiv(True)
            ZenvozoAttiv.AvviaSoftware(c, Sub() Me.Show())
        End If

    End Sub

#End Region

#Region "Carica progetto"
    ''' <summary>
    ''' Rebuilds the bridge and cassonetto branches from Prog in list order, so child node N under
    ''' ndPonti matches Prog.Ponti(N) and child N under ndCompSB matches Prog.Cassonetti(N). Any
    ''' Risultati or Relazione nodes added earlier are lost until the next calculation.
    ''' </summary>
    Private Sub CaricaProg()

        TrvProg.Nodes(0).Nodes("ndPonti").Nodes.Clear()
        Dim pon As ClsPonte
        For Each pon In Prog.Ponti
            Dim nd As New TreeNode
            nd.Text = pon.Descr
            nd.Name = "ndPonte"
            ' The Tag holds the item's Cat; the handlers below treat a Tag of "SB" as a cassonetto
            ' and anything else as a bridge.
            nd.Tag = pon.Cat
            TrvProg.Nodes(0).Nodes("ndPonti").Nodes.Add(nd)
        Next

        TrvProg.Nodes(0).Nodes("ndComp").Nodes("ndCompSB").Nodes.Clear()
        Dim pons As ClsPonteSB
        For Each pons In Prog.Cassonetti
            Dim nd As New TreeNode
            nd.Text = pons.Descr
            nd.Name = "ndPonte"
            nd.Tag = pons.Cat
            TrvProg.Nodes(0).Nodes("ndComp").Nodes("ndCompSB").Nodes.Add(nd)
        Next
        TrvProg.CollapseAll()
        TrvProg.Nodes(0).Expand()
        TrvProg.Nodes(0).Nodes("ndComp").Expand()
        TrvProg.Nodes(0).Nodes("ndPonti").Expand()
        ' Clearing the selection first makes the next assignment a real change, so AfterSelect
        ' fires and the project data form opens even if ndProg was already selected.
        TrvProg.SelectedNode = Nothing
        TrvProg.SelectedNode = TrvProg.Nodes("ndProg")

        ' Aggiorno il titolo della form con il nome del file
        Me.Text = "IRIS 6 - " + sFile

    End Sub
#End Region

    ''' <summary>
    ''' Climate data counts as missing only when Sigla is empty and ID is below 1. Setting
    ''' TrvProg.SelectedNode here raises AfterSelect again for that node, so its own branch then
    ''' opens the matching form.
    ''' </summary>
    Private Sub TrvProg_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrvProg.AfterSelect
        If e.Node Is Nothing Then Exit Sub
        Me.PulisciForm()
        Select Case e.Node.Name
            Case "ndProg" ' Dati di progetto
                Dim ProgForm As New FrmProg
                ProgForm.CallInizializza = Sub(f As Form) Inizializza(f)
                ProgForm.Show()
            Case "ndClimaEst" ' Dati climatici esterni
                FrmClimaEst.Show()
            Case "ndClimaInt" ' Dati climatici interni
                If String.IsNullOrEmpty(Prog.Clima.Sigla) AndAlso Prog.Clima.ID < 1 Then
                    MessageBox.Show("Seleziona i dati climatici esterni", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    FrmClimaEst.Show()
                    TrvProg.SelectedNode = TrvProg.Nodes(0).Nodes("ndClimaEst")
                Else
                    FrmClimaInt.Show()
                End If
            Case "ndEdificio" ' Dati dell'edificio
                If String.IsNullOrEmpty(Prog.Clima.Sigla) AndAlso Prog.Clima.ID < 1 Then
                    MessageBox.Show("Seleziona i dati climatici esterni", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    FrmClimaEst.Show()
                    TrvProg.SelectedNode = TrvProg.Nodes(0).Nodes("ndClimaEst")
                Else
                    FrmDatiEdif.Show()
                End If
            Case "ndComp"
                FrmArch.Show()
            Case "ndCompOpa", "ndCompTrasp", "ndCompSB"
                FrmArch.Show()
                ' The tab index follows the list order, so ndCompOpa gives 0, ndCompTrasp gives 1
                ' and ndCompSB gives 2.
                FrmArch.TabArch.SelectedIndex = New List(Of String) From {"ndCompOpa", "ndCompTrasp", "ndCompSB"}.IndexOf(e.Node.Name)
            Case "ndPonti" ' Elenco ponti termici
                If String.IsNullOrEmpty(Prog.Clima.Sigla) AndAlso Prog.Clima.ID < 1 Then
                    MessageBox.Show("Seleziona i dati climatici esterni", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TrvProg.SelectedNode = TrvProg.Nodes(0).Nodes("ndClimaEst")
                ElseIf Prog.CondInt.IndMese100 = 0 And Prog.CondInt.IndMese80 = 0 Then
                    MessageBox.Show("Seleziona i dati climatici interni", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TrvProg.SelectedNode = TrvProg.Nodes(0).Nodes("ndClimaInt")
                Else
                    FrmPonti.Show()
                End If
            Case "ndRelProg" ' Relazione di progetto
                If String.IsNullOrEmpty(Prog.Clima.Sigla) AndAlso Prog.Clima.ID < 1 Then
                    MessageBox.Show("Seleziona i dati climatici esterni", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TrvProg.SelectedNode = TrvProg.Nodes(0).Nodes("ndClimaEst")
                Else
                    FrmSelRel.ponte = Nothing
                    FrmRel.Show()
                End If
            ' The node index selects the item in Prog.Cassonetti or Prog.Ponti, which relies on
            ' the order set up in CaricaProg.
            Case "ndPonte"
                If e.Node.Tag.ToString = "SB" Then
                    ' A cassonetto with Bsb = 2 is edited in the modal FrmCassSempl. The edited
                    ' .cass is written back to Prog only when the dialog is not cancelled.
                    If Prog.Cassonetti(e.Node.Index).Bsb = 2 Then
                        With FrmCassSempl
                            .cass = Prog.Cassonetti(e.Node.Index).Clone
                            If .ShowDialog = DialogResult.Cancel Then Exit Select
                            Prog.Cassonetti(e.Node.Index) = .cass
                        End With
                    Else
                        FrmDefPonte.ponte = Prog.Cassonetti(e.Node.Index).Clone
                        FrmDefPonte.Show()
                    End If
                Else
                    FrmDefPonte.ponte = Prog.Ponti(e.Node.Index)
                    FrmDefPonte.Show()
                End If

            Case "ndRis"
                ' Risultati nodes sit under a bridge or cassonetto node, so the parent's index
                ' picks the item. The Risultati node's own Tag decides which list it comes from.
                FrmRis.ponte = If(e.Node.Tag.ToString = "SB", Prog.Cassonetti(e.Node.Parent.Index), Prog.Ponti(e.Node.Parent.Index))
                FrmRis.Show()

            Case "ndRel"
                ' Relazione nodes are only added under bridges in MnuItemCalc, so the parent index
                ' always refers to Prog.Ponti.
                FrmSelRel.ponte = Prog.Ponti(e.Node.Parent.Index)
                FrmSelRel.ShowDialog()

        End Select

    End Sub
    Private Sub LnkAggiorn_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkAggiorn.LinkClicked
        ' An empty lnk means no update address was received in FrmMainIris_Load, so the fixed
        ' download address is opened instead.
        If lnk = "" Then
            System.Diagnostics.Process.Start("https://www.ponti-termici.example/wp-content/uploads/2025/09/SetupIris60.zip")
        Else
            System.Diagnostics.Process.Start(lnk)
        End If

    End Sub

    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsciToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvaTuttiGliElementiInArchivioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuItemSalvaArch.Click
        SalvaArch(Prog.Ponti.Union(Prog.Cassonetti))
    End Sub

    Private Sub ArchivioMaterialiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivioMaterialiToolStripMenuItem.Click
        FrmArchMat.ShowDialog()
    End Sub

    Private Sub TutorialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TutorialToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/playlist?list=PLAYLIST_ID")
    End Sub

    Private Sub EsempiDiCalcoloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsempiDiCalcoloToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.ponti-termici.example/esempi-di-calcolo/")
    End Sub

    ''' <summary>
    ''' Acts as a splitter for the left panel. The resize cursor appears once the pointer is to the
    ''' right of the tree's edge, and dragging with the left button sets the width to the pointer X
    ''' plus 5. For example, X = 240 gives a width of 245.
    ''' </summary>
    Private Sub PnlLeft_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlLeft.MouseMove
        If e.X > TrvProg.Left + TrvProg.Width Then
            pnlLeft.Cursor = Cursors.SizeWE
        Else
            pnlLeft.Cursor = Cursors.Default

        End If
        TrvProg.Cursor = Cursors.Default

        If e.Button = MouseButtons.Left Then
            pnlLeft.Width = e.X + 5
        End If

    End Sub

    Private Sub LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.ponti-termici.example/software/LicenzaSoftware.pdf")
    End Sub


    ''' <summary>
    ''' Only cassonetti with Bsb below 2 take part, so those edited in FrmCassSempl are never
    ''' calculated here. If there is neither such a cassonetto nor any bridge, the user gets a
    ''' message and nothing runs.
    ''' </summary>
    Private Sub MnuItemCalc_Click(sender As Object, e As EventArgs) Handles mnuItemCalc.Click
        If Not (Prog.Ponti.Union(
            Prog.Cassonetti.Where(Function(x) x.Bsb < 2)).Any) Then
            MessageBox.Show("Nessun ponte termico da calcolare")
            Exit Sub
        End If
        Dim resp = MessageBox.Show("Avviare il calcolo di tutti i ponti termici?" & vbCrLf & "L'operazione potrebbe richiedere alcuni minuti.", "Calcola", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If resp = DialogResult.No Then Exit Sub
        Windows.Forms.Application.UseWaitCursor = True
        prbCalc.Visible = True
        For Each pon In Prog.Cassonetti.Where(Function(x) x.Bsb < 2)
            Dim i = Prog.Cassonetti.IndexOf(pon)
            lblIDpon.Text = $"Cassonetto {i + 1} di {Prog.Cassonetti.Count}"
            ' An item is calculated only when every value from VerificaPonte equals -1. Any other
            ' value shows a warning naming the item, and the loop goes on to the next one.
            If pon.VerificaPonte.All(Function(x) x = -1) Then
                pon.Calcola()
                ' Index i comes from the item's position in the full Cassonetti list, so it points
                ' at the matching tree node even though the loop skips items with Bsb 2.
                Dim ndComp = TrvProg.Nodes(0).Nodes("ndComp").Nodes("ndCompSB").Nodes(i)
                ' Result nodes are added only the first time, so recalculating does not duplicate
                ' them. Cassonetti get Risultati only, while bridges below also get Relazione.
                If ndComp.Nodes.Count = 0 Then
                    With ndComp.Nodes
                        .Add(New TreeNode("Risultati") With {
                        .Name = "ndRis",
                        .Tag = pon.Cat})
                    End With
                End If

                ndComp.Expand()
            Else
                MessageBox.Show($"Impossibile calcolare il cassonetto '{pon.Descr}'. Completare la definizione del cassonetto.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Next

        For Each pon In Prog.Ponti
            Dim i = Prog.Ponti.IndexOf(pon)
            lblIDpon.Text = $"Ponte {i + 1} di {Prog.Ponti.Count}"
            If pon.VerificaPonte.All(Function(x) x = -1) Then
                pon.Calcola()
                Dim ndPon = TrvProg.Nodes(0).Nodes("ndPonti").Nodes(i)
                If ndPon.Nodes.Count = 0 Then
                    With ndPon.Nodes
                        .Add(New TreeNode("Risultati") With {
                                                      .Name = "ndRis",
                                                      .Tag = pon.Cat})
                        .Add(New TreeNode("Relazione") With {
                                                      .Name = "ndRel"})
                    End With
                End If

                ndPon.Expand()
            Else
                MessageBox.Show($"Impossibile calcolare il ponte '{pon.Descr}'. Completare la definizione del ponte.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Next
        prbCalc.Visible = False
        lblIDpon.Text = ""
        lblIter.Text = ""
        MessageBox.Show("Calcolo completato")
        Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub TrvProg_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TrvProg.NodeMouseClick
        ' Expands a node only when the click falls within its horizontal bounds and it has
        ' children.
        If e.X > e.Node.Bounds.Left AndAlso e.X < e.Node.Bounds.Right AndAlso e.Node.Nodes.Count > 0 Then
            e.Node.Expand()
        End If
        ' Right-clicking a bridge or cassonetto node selects it first, which raises AfterSelect
        ' and opens its editor. The context menu is then shown at the click point, so its actions
        ' find SelectedNode already set.
        If e.Button = MouseButtons.Right AndAlso e.Node.Name = "ndPonte" Then
            TrvProg.SelectedNode = e.Node
            MnuPonte.Show(TrvProg, e.Location)
        End If

    End Sub

    ''' <summary>
    ''' Like Elimina and Salva below, this passes the selected node's index to FrmArch for a Tag of
    ''' "SB" and to FrmPonti otherwise. It expects SelectedNode to be a bridge or cassonetto node,
    ''' as set by the right-click.
    ''' </summary>
    Private Sub DuplicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicaToolStripMenuItem.Click
        If TrvProg.SelectedNode.Tag.ToString = "SB" Then
            FrmArch.Duplica(TrvProg.SelectedNode.Index)
        Else
            FrmPonti.Duplica(TrvProg.SelectedNode.Index)
        End If

    End Sub

    Private Sub EliminaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaToolStripMenuItem.Click
        If TrvProg.SelectedNode.Tag.ToString = "SB" Then
            FrmArch.Elimina(TrvProg.SelectedNode.Index)
        Else
            FrmPonti.Elimina(TrvProg.SelectedNode.Index)
        End If
    End Sub

    Private Sub SalvaInArchivioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaInArchivioToolStripMenuItem.Click
        If TrvProg.SelectedNode.Tag.ToString = "SB" Then
            FrmArch.Salva(TrvProg.SelectedNode.Index)
        Else
            FrmPonti.Salva(TrvProg.SelectedNode.Index)
        End If
    End Sub

    ''' <summary>
    ''' Opens the bridge archive with the category box disabled. New entries are created through
    ''' NuovoPonte(cat, 0), and chosen entries are passed to FrmPonti.Aggiungi.
    ''' </summary>
    Private Sub ArchivioPontiTermiciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivioPontiTermiciToolStripMenuItem.Click
        Using frmApri As New FrmApriPon()
            frmApri.CboCat.Enabled = False
            frmApri.CallNewPonte = Function(cat As String) NuovoPonte(cat, 0)
            frmApri.CallAddPonte = Sub(pon As ClsInvolucro) FrmPonti.Aggiungi(pon)
            frmApri.ShowDialog()
        End Using
    End Sub

    Private Async Sub SalvaConNomeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuItemSalvaNome.Click
        Dim ofd As New SaveFileDialog
        ofd.Filter = "File IRIS (*.iris)|*.iris"
        ofd.ShowDialog(Me)
        ' FileName stays empty when the dialog is cancelled, so sFile is changed and the project
        ' is saved only after a name is chosen.
        If Not String.IsNullOrEmpty(ofd.FileName) Then
            sFile = ofd.FileName
            Await SalvaProgIris()
        End If
    End Sub

    Private Async Sub MnuItemSalva_Click(sender As Object, e As EventArgs) Handles mnuItemSalva.Click
        Await SalvaProgIris()
    End Sub

    Private Async Sub MnuItemApri_Click(sender As Object, e As EventArgs) Handles mnuItemApri.Click
        Dim resp As DialogResult
        ' Bridges and cassonetti are checked before asking to save.
        If Prog.Ponti.Any OrElse Prog.Cassonetti.Any Then
            resp = MessageBox.Show("Salvare il progetto corrente?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If resp = DialogResult.Cancel Then Exit Sub
            If resp = DialogResult.Yes Then Await SalvaProgIris()
        End If

        Dim ofd As New OpenFileDialog
        ofd.Filter = "File IRIS (*.iris)|*.iris"
        resp = ofd.ShowDialog(Me)
        ' After opening, PulisciForm closes forms tied to the old project before CaricaProg
        ' rebuilds the tree from the new Prog.
        If resp = DialogResult.Cancel Then Exit Sub


        ' Apro IRIS
        sFile = ofd.FileName
        Await ApriProgIris()

        ' Pulisco la form
        PulisciForm()

        ' Carico il progetto appena aperto
        CaricaProg()
    End Sub

    ''' <summary>
    ''' The close is cancelled before the Await, because after the first Await the form no longer
    ''' reads e.Cancel. Once the save succeeds, the handler is removed and Close runs again, so the
    ''' prompt does not return. If saving fails, the form stays open. Answering No leaves e.Cancel
    ''' false, so the form closes at once.
    ''' </summary>
    Private Async Sub FrmMainIris_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If (Prog.Ponti.Any OrElse
            Prog.Cassonetti.Any) Then
            Dim resp = MessageBox.Show("Salvare il progetto corrente?", "Chiusura in corso", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If resp = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            If resp = DialogResult.Yes Then
                e.Cancel = True
                Try
                    Await SalvaProgIris()
                    RemoveHandler Me.FormClosing, AddressOf FrmMainIris_FormClosing
                    Me.Close()
                Catch ex As Exception
                    MessageBox.Show($"Errore durante il salvataggio: {ex.Message}", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    Private Async Sub MnuItemNuovo_Click(sender As Object, e As EventArgs) Handles mnuItemNuovo.Click
        If Prog.Ponti.Any OrElse Prog.Cassonetti.Any Then
            Dim resp = MessageBox.Show("Salvare il progetto corrente?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If resp = DialogResult.Cancel Then Exit Sub
            If resp = DialogResult.Yes Then Await SalvaProgIris()
        End If


        ' The new project starts with an empty sFile, and CaricaProg below clears both item
        ' branches of the tree.
        Prog = New ClsProgIris
        sFile = ""

        ' Pulisco la form
        PulisciForm()

        ' Carico il progetto vuoto
        CaricaProg()

    End Sub
    Private Async Sub FrmMainIris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Chiusura dello splash screen
        If My.Forms.FrmSplash IsNot Nothing Then FrmSplash.Close()
        ' VerificaAggiorn(0) gives the new version text and VerificaAggiorn(1) the address stored
        ' in lnk. An empty version hides the update link.
        If String.IsNullOrEmpty(ZenvozoAttiv.VerificaAggiorn(0)) Then
            lnkAggiorn.Visible = False
        Else
            lnkAggiorn.Text = "È disponibile la versione " + ZenvozoAttiv.VerificaAggiorn(0) + ". Scaricala ora."
            lnk = ZenvozoAttiv.VerificaAggiorn(1)
            lnkAggiorn.Visible = True
        End If
        ' A project path on the command line is opened directly, with double quotes removed, so a
        ' quoted path containing spaces still works. Without one, selecting ndProg opens the
        ' project data form through AfterSelect.
        If Command() <> "" Then
            ' Apro IRIS
            sFile = Command().Replace(Chr(34), "")
            Await ApriProgIris()

            ' Carico il progetto
            CaricaProg()
        Else
            TrvProg.SelectedNode = TrvProg.Nodes("ndProg")
        End If
    End Sub
End Class

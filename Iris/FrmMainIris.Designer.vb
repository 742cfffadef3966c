<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMainIris
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dati climatici esterni")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dati climatici interni")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dati dell'edificio")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Elementi opachi")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Elementi trasparenti")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cassonetti")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Elenco componenti", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Elenco ponti termici")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Relazione di progetto")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dati di progetto", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode7, TreeNode8, TreeNode9})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainIris))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.mnuOpa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemNuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemApri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemSalva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemSalvaNome = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuItemSalvaArch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioMaterialiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostaPercorsoDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaDaDatabaseEsterniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuidaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutorialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsempiDiCalcoloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlZenvozo = New System.Windows.Forms.Panel()
        Me.lnkAggiorn = New System.Windows.Forms.LinkLabel()
        Me.pnlSfondo = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSviluppo = New System.Windows.Forms.Label()
        Me.lblZenvozo = New System.Windows.Forms.Label()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lblIter = New System.Windows.Forms.Label()
        Me.prbCalc = New System.Windows.Forms.ProgressBar()
        Me.TrvProg = New System.Windows.Forms.TreeView()
        Me.imlTree = New System.Windows.Forms.ImageList(Me.components)
        Me.lblIDpon = New System.Windows.Forms.Label()
        Me.MnuPonte = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DuplicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaInArchivioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioPontiTermiciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip.SuspendLayout()
        Me.pnlZenvozo.SuspendLayout()
        Me.pnlSfondo.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.MnuPonte.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.White
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpa, Me.StrumentiToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1280, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'mnuOpa
        '
        Me.mnuOpa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuItemNuovo, Me.mnuItemApri, Me.mnuItemSalva, Me.mnuItemSalvaNome, Me.ToolStripMenuItem2, Me.mnuItemSalvaArch, Me.mnuItemCalc, Me.ToolStripSeparator1, Me.EsciToolStripMenuItem})
        Me.mnuOpa.Name = "mnuOpa"
        Me.mnuOpa.Size = New System.Drawing.Size(65, 20)
        Me.mnuOpa.Text = "Progetto"
        '
        'mnuItemNuovo
        '
        Me.mnuItemNuovo.Name = "mnuItemNuovo"
        Me.mnuItemNuovo.ShortcutKeyDisplayString = "(Ctrl+N)"
        Me.mnuItemNuovo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuItemNuovo.Size = New System.Drawing.Size(261, 22)
        Me.mnuItemNuovo.Text = "Nuovo"
        '
        'mnuItemApri
        '
        Me.mnuItemApri.Name = "mnuItemApri"
        Me.mnuItemApri.ShortcutKeyDisplayString = "(Ctrl+O)"
        Me.mnuItemApri.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuItemApri.Size = New System.Drawing.Size(261, 22)
        Me.mnuItemApri.Text = "Apri"
        '
        'mnuItemSalva
        '
        Me.mnuItemSalva.Name = "mnuItemSalva"
        Me.mnuItemSalva.ShortcutKeyDisplayString = "(Ctrl+S)"
        Me.mnuItemSalva.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuItemSalva.Size = New System.Drawing.Size(261, 22)
        Me.mnuItemSalva.Text = "Salva"
        '
        'mnuItemSalvaNome
        '
        Me.mnuItemSalvaNome.Name = "mnuItemSalvaNome"
        Me.mnuItemSalvaNome.ShortcutKeyDisplayString = "(Ctrl+Shift+S)"
        Me.mnuItemSalvaNome.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuItemSalvaNome.Size = New System.Drawing.Size(261, 22)
        Me.mnuItemSalvaNome.Text = "Salva con nome"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(258, 6)
        '
        'mnuItemSalvaArch
        '
        Me.mnuItemSalvaArch.Name = "mnuItemSalvaArch"
        Me.mnuItemSalvaArch.Size = New System.Drawing.Size(261, 22)
        Me.mnuItemSalvaArch.Text = "Salva tutti i ponti termici in archivio"
        '
        'mnuItemCalc
        '
        Me.mnuItemCalc.Name = "mnuItemCalc"
        Me.mnuItemCalc.Size = New System.Drawing.Size(261, 22)
        Me.mnuItemCalc.Text = "Calcola tutti i ponti termici"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(258, 6)
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'StrumentiToolStripMenuItem
        '
        Me.StrumentiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivioPontiTermiciToolStripMenuItem, Me.ArchivioMaterialiToolStripMenuItem, Me.ToolStripSeparator2, Me.ImportaDaDatabaseEsterniToolStripMenuItem, Me.ImpostaPercorsoDatabaseToolStripMenuItem})
        Me.StrumentiToolStripMenuItem.Name = "StrumentiToolStripMenuItem"
        Me.StrumentiToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.StrumentiToolStripMenuItem.Text = "Archivio"
        '
        'ArchivioMaterialiToolStripMenuItem
        '
        Me.ArchivioMaterialiToolStripMenuItem.Name = "ArchivioMaterialiToolStripMenuItem"
        Me.ArchivioMaterialiToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ArchivioMaterialiToolStripMenuItem.Text = "Archivio materiali"
        '
        'ImpostaPercorsoDatabaseToolStripMenuItem
        '
        Me.ImpostaPercorsoDatabaseToolStripMenuItem.Name = "ImpostaPercorsoDatabaseToolStripMenuItem"
        Me.ImpostaPercorsoDatabaseToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ImpostaPercorsoDatabaseToolStripMenuItem.Text = "Modifica percorso archivio"
        '
        'ImportaDaDatabaseEsterniToolStripMenuItem
        '
        Me.ImportaDaDatabaseEsterniToolStripMenuItem.Name = "ImportaDaDatabaseEsterniToolStripMenuItem"
        Me.ImportaDaDatabaseEsterniToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ImportaDaDatabaseEsterniToolStripMenuItem.Text = "Importa database"
        Me.ImportaDaDatabaseEsterniToolStripMenuItem.Visible = False
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GuidaMenuItem, Me.TutorialToolStripMenuItem, Me.EsempiDiCalcoloToolStripMenuItem, Me.LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem, Me.AboutMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(24, 20)
        Me.HelpMenu.Text = "?"
        '
        'GuidaMenuItem
        '
        Me.GuidaMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.GuidaMenuItem.Name = "GuidaMenuItem"
        Me.GuidaMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.GuidaMenuItem.Text = "Manuale del software"
        '
        'TutorialToolStripMenuItem
        '
        Me.TutorialToolStripMenuItem.Name = "TutorialToolStripMenuItem"
        Me.TutorialToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.TutorialToolStripMenuItem.Text = "Video tutorial"
        '
        'EsempiDiCalcoloToolStripMenuItem
        '
        Me.EsempiDiCalcoloToolStripMenuItem.Name = "EsempiDiCalcoloToolStripMenuItem"
        Me.EsempiDiCalcoloToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.EsempiDiCalcoloToolStripMenuItem.Text = "Esempio di calcolo"
        '
        'LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem
        '
        Me.LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem.Name = "LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem"
        Me.LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem.Text = "Licenza d'uso"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.AboutMenuItem.Text = "Informazioni su..."
        '
        'pnlZenvozo
        '
        Me.pnlZenvozo.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(35, Byte), Integer))
        Me.pnlZenvozo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlZenvozo.Controls.Add(Me.lnkAggiorn)
        Me.pnlZenvozo.Controls.Add(Me.pnlSfondo)
        Me.pnlZenvozo.Controls.Add(Me.lblZenvozo)
        Me.pnlZenvozo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlZenvozo.Location = New System.Drawing.Point(232, 678)
        Me.pnlZenvozo.Name = "pnlZenvozo"
        Me.pnlZenvozo.Size = New System.Drawing.Size(1048, 68)
        Me.pnlZenvozo.TabIndex = 25
        '
        'lnkAggiorn
        '
        Me.lnkAggiorn.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkAggiorn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAggiorn.AutoSize = True
        Me.lnkAggiorn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkAggiorn.LinkColor = System.Drawing.Color.Black
        Me.lnkAggiorn.Location = New System.Drawing.Point(814, 10)
        Me.lnkAggiorn.Name = "lnkAggiorn"
        Me.lnkAggiorn.Size = New System.Drawing.Size(227, 13)
        Me.lnkAggiorn.TabIndex = 33
        Me.lnkAggiorn.TabStop = True
        Me.lnkAggiorn.Text = "È disponibile la versione 1.0.0.0. Scaricala ora."
        Me.lnkAggiorn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnkAggiorn.Visible = False
        Me.lnkAggiorn.VisitedLinkColor = System.Drawing.Color.Black
        '
        'pnlSfondo
        '
        Me.pnlSfondo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSfondo.BackColor = System.Drawing.Color.Black
        Me.pnlSfondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlSfondo.Controls.Add(Me.Label1)
        Me.pnlSfondo.Controls.Add(Me.lblSviluppo)
        Me.pnlSfondo.Location = New System.Drawing.Point(-1, 32)
        Me.pnlSfondo.Name = "pnlSfondo"
        Me.pnlSfondo.Size = New System.Drawing.Size(1047, 32)
        Me.pnlSfondo.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(624, 18)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Simulazione dei ponti termici agli elementi finiti secondo UNI EN ISO 10211"
        '
        'lblSviluppo
        '
        Me.lblSviluppo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSviluppo.AutoSize = True
        Me.lblSviluppo.BackColor = System.Drawing.Color.Transparent
        Me.lblSviluppo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSviluppo.ForeColor = System.Drawing.Color.White
        Me.lblSviluppo.Location = New System.Drawing.Point(889, 3)
        Me.lblSviluppo.Name = "lblSviluppo"
        Me.lblSviluppo.Size = New System.Drawing.Size(153, 26)
        Me.lblSviluppo.TabIndex = 28
        Me.lblSviluppo.Text = "Sviluppato da Studio Esempio srl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tutti i diritti sono riservati"
        Me.lblSviluppo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZenvozo
        '
        Me.lblZenvozo.AutoSize = True
        Me.lblZenvozo.BackColor = System.Drawing.Color.Transparent
        Me.lblZenvozo.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZenvozo.ForeColor = System.Drawing.Color.Black
        Me.lblZenvozo.Location = New System.Drawing.Point(4, 7)
        Me.lblZenvozo.Name = "lblZenvozo"
        Me.lblZenvozo.Size = New System.Drawing.Size(84, 18)
        Me.lblZenvozo.TabIndex = 27
        Me.lblZenvozo.Text = "Iris 6.0.0"
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.Black
        Me.pnlLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlLeft.Controls.Add(Me.lblIter)
        Me.pnlLeft.Controls.Add(Me.prbCalc)
        Me.pnlLeft.Controls.Add(Me.TrvProg)
        Me.pnlLeft.Controls.Add(Me.lblIDpon)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 24)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(232, 722)
        Me.pnlLeft.TabIndex = 31
        '
        'lblIter
        '
        Me.lblIter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIter.BackColor = System.Drawing.Color.Black
        Me.lblIter.ForeColor = System.Drawing.Color.White
        Me.lblIter.Location = New System.Drawing.Point(10, 700)
        Me.lblIter.Name = "lblIter"
        Me.lblIter.Size = New System.Drawing.Size(146, 13)
        Me.lblIter.TabIndex = 33
        '
        'prbCalc
        '
        Me.prbCalc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prbCalc.Location = New System.Drawing.Point(8, 677)
        Me.prbCalc.Name = "prbCalc"
        Me.prbCalc.Size = New System.Drawing.Size(212, 18)
        Me.prbCalc.TabIndex = 31
        Me.prbCalc.Visible = False
        '
        'TrvProg
        '
        Me.TrvProg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrvProg.HideSelection = False
        Me.TrvProg.ImageIndex = 0
        Me.TrvProg.ImageList = Me.imlTree
        Me.TrvProg.Location = New System.Drawing.Point(8, 10)
        Me.TrvProg.Name = "TrvProg"
        TreeNode1.Name = "ndClimaEst"
        TreeNode1.Tag = "0"
        TreeNode1.Text = "Dati climatici esterni"
        TreeNode2.Name = "ndClimaInt"
        TreeNode2.Tag = "0"
        TreeNode2.Text = "Dati climatici interni"
        TreeNode3.Name = "ndEdificio"
        TreeNode3.Tag = "0"
        TreeNode3.Text = "Dati dell'edificio"
        TreeNode4.Name = "ndCompOpa"
        TreeNode4.Text = "Elementi opachi"
        TreeNode5.Name = "ndCompTrasp"
        TreeNode5.Text = "Elementi trasparenti"
        TreeNode6.Name = "ndCompSB"
        TreeNode6.Text = "Cassonetti"
        TreeNode7.Name = "ndComp"
        TreeNode7.Text = "Elenco componenti"
        TreeNode8.Name = "ndPonti"
        TreeNode8.Tag = "0"
        TreeNode8.Text = "Elenco ponti termici"
        TreeNode9.Name = "ndRelProg"
        TreeNode9.Tag = "0"
        TreeNode9.Text = "Relazione di progetto"
        TreeNode10.Name = "ndProg"
        TreeNode10.Tag = "0"
        TreeNode10.Text = "Dati di progetto"
        Me.TrvProg.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode10})
        Me.TrvProg.SelectedImageIndex = 1
        Me.TrvProg.Size = New System.Drawing.Size(212, 643)
        Me.TrvProg.TabIndex = 30
        '
        'imlTree
        '
        Me.imlTree.ImageStream = CType(resources.GetObject("imlTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTree.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTree.Images.SetKeyName(0, "biancoGrigio.png")
        Me.imlTree.Images.SetKeyName(1, "arancio.png")
        '
        'lblIDpon
        '
        Me.lblIDpon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIDpon.BackColor = System.Drawing.Color.Black
        Me.lblIDpon.ForeColor = System.Drawing.Color.White
        Me.lblIDpon.Location = New System.Drawing.Point(10, 661)
        Me.lblIDpon.Name = "lblIDpon"
        Me.lblIDpon.Size = New System.Drawing.Size(148, 13)
        Me.lblIDpon.TabIndex = 32
        '
        'MnuPonte
        '
        Me.MnuPonte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DuplicaToolStripMenuItem, Me.EliminaToolStripMenuItem, Me.SalvaInArchivioToolStripMenuItem})
        Me.MnuPonte.Name = "MnuParete"
        Me.MnuPonte.Size = New System.Drawing.Size(160, 70)
        '
        'DuplicaToolStripMenuItem
        '
        Me.DuplicaToolStripMenuItem.Name = "DuplicaToolStripMenuItem"
        Me.DuplicaToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.DuplicaToolStripMenuItem.Text = "Duplica"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.EliminaToolStripMenuItem.Text = "Elimina"
        '
        'SalvaInArchivioToolStripMenuItem
        '
        Me.SalvaInArchivioToolStripMenuItem.Name = "SalvaInArchivioToolStripMenuItem"
        Me.SalvaInArchivioToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SalvaInArchivioToolStripMenuItem.Text = "Salva in archivio"
        '
        'ArchivioPontiTermiciToolStripMenuItem
        '
        Me.ArchivioPontiTermiciToolStripMenuItem.Name = "ArchivioPontiTermiciToolStripMenuItem"
        Me.ArchivioPontiTermiciToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ArchivioPontiTermiciToolStripMenuItem.Text = "Archivio ponti termici"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(212, 6)
        '
        'FrmMainIris
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1280, 746)
        Me.Controls.Add(Me.pnlZenvozo)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = My.Resources.Resources.iris
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "FrmMainIris"
        Me.Text = "IRIS 6"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.pnlZenvozo.ResumeLayout(False)
        Me.pnlZenvozo.PerformLayout()
        Me.pnlSfondo.ResumeLayout(False)
        Me.pnlSfondo.PerformLayout()
        Me.pnlLeft.ResumeLayout(False)
        Me.MnuPonte.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuidaMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents pnlZenvozo As System.Windows.Forms.Panel
    Friend WithEvents pnlSfondo As System.Windows.Forms.Panel
    Friend WithEvents lblZenvozo As System.Windows.Forms.Label
    Friend WithEvents lblSviluppo As System.Windows.Forms.Label
    Friend WithEvents mnuOpa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuItemNuovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuItemApri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuItemSalva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StrumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaDaDatabaseEsterniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostaPercorsoDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuItemSalvaNome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrvProg As System.Windows.Forms.TreeView
    Friend WithEvents prbCalc As System.Windows.Forms.ProgressBar
    Friend WithEvents lblIDpon As System.Windows.Forms.Label
    Friend WithEvents imlTree As System.Windows.Forms.ImageList
    Friend WithEvents mnuItemSalvaArch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivioMaterialiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TutorialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsempiDiCalcoloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkAggiorn As System.Windows.Forms.LinkLabel
    Friend WithEvents lblIter As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuItemCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPonte As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DuplicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaInArchivioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivioPontiTermiciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class

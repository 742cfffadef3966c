Partial Class FrmDefPonte
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDefPonte))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboCat = New System.Windows.Forms.ComboBox()
        Me.GrdMat = New System.Windows.Forms.DataGridView()
        Me.colCat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSpess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLambda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMassaSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRigDin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpDati = New System.Windows.Forms.GroupBox()
        Me.RbtDatoLett = New System.Windows.Forms.RadioButton()
        Me.RbtDato6946 = New System.Windows.Forms.RadioButton()
        Me.RbtDato11552 = New System.Windows.Forms.RadioButton()
        Me.CboAziende = New System.Windows.Forms.ComboBox()
        Me.RbtDatoAziende = New System.Windows.Forms.RadioButton()
        Me.RbtDato10351n = New System.Windows.Forms.RadioButton()
        Me.RbtDatoUte = New System.Windows.Forms.RadioButton()
        Me.RbtDato10355 = New System.Windows.Forms.RadioButton()
        Me.RbtDato10456 = New System.Windows.Forms.RadioButton()
        Me.RbtDato10351 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnInfoMat = New System.Windows.Forms.Button()
        Me.TxtDescrMat = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboCatMat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtMu = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtLambda = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GrdSpessOrizz = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdSpessVert = New System.Windows.Forms.DataGridView()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CtmMat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSplitRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSplitCol = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeleteCol = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSelectColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.PicGraf = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtDescrPonte = New System.Windows.Forms.TextBox()
        Me.GrdComp = New System.Windows.Forms.DataGridView()
        Me.Column20 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PnlGraf = New System.Windows.Forms.Panel()
        Me.BtnImg = New System.Windows.Forms.Button()
        Me.BtnZoomPiu = New System.Windows.Forms.Button()
        Me.BtnZoomMeno = New System.Windows.Forms.Button()
        Me.TabPonte = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnInserisci = New System.Windows.Forms.Button()
        Me.ChkCass = New System.Windows.Forms.CheckBox()
        Me.GrpCass = New System.Windows.Forms.GroupBox()
        Me.LblAreaSb = New System.Windows.Forms.Label()
        Me.LblUsb = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CboCass = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RbtCompTrasp = New System.Windows.Forms.RadioButton()
        Me.RbtCompOpaOrizz = New System.Windows.Forms.RadioButton()
        Me.RbtCompOpaVert = New System.Windows.Forms.RadioButton()
        Me.CboComp = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GrpSerr = New System.Windows.Forms.GroupBox()
        Me.CboSerr = New System.Windows.Forms.ComboBox()
        Me.BtnCopiaSerr = New System.Windows.Forms.Button()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TxtMuW = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.LblLambdaW = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TxtSpessW = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TxtUw = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.GrpINA = New System.Windows.Forms.GroupBox()
        Me.RbtB3 = New System.Windows.Forms.RadioButton()
        Me.RbtB2 = New System.Windows.Forms.RadioButton()
        Me.BtnINA = New System.Windows.Forms.Button()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.LblR = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.LblLambdaEq = New System.Windows.Forms.Label()
        Me.RbtB1 = New System.Windows.Forms.RadioButton()
        Me.RbtB0 = New System.Windows.Forms.RadioButton()
        Me.TxtSpess = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.PicINA = New System.Windows.Forms.PictureBox()
        Me.grpEps = New System.Windows.Forms.GroupBox()
        Me.TxtEpsEst = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.TxtEpsInt = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.PnlB = New System.Windows.Forms.Panel()
        Me.GrpFlusso = New System.Windows.Forms.GroupBox()
        Me.RbtFluxDisc = New System.Windows.Forms.RadioButton()
        Me.RbtFluxAsc = New System.Windows.Forms.RadioButton()
        Me.RbtFluxOr = New System.Windows.Forms.RadioButton()
        Me.TxtB = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GrpCav = New System.Windows.Forms.GroupBox()
        Me.GrdCav = New System.Windows.Forms.DataGridView()
        Me.Column17 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpRs = New System.Windows.Forms.GroupBox()
        Me.BtnInfoR = New System.Windows.Forms.Button()
        Me.TxtRsiV = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtRse = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PnlRsi = New System.Windows.Forms.Panel()
        Me.TxtRsiOb = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtRsiOa = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabAmb = New System.Windows.Forms.TabControl()
        Me.TpgAmb1 = New System.Windows.Forms.TabPage()
        Me.PnlTUR0 = New System.Windows.Forms.Panel()
        Me.TxtT0 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TxtUr0 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.PnlBtr0 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.BtnInfoBtr0 = New System.Windows.Forms.Button()
        Me.TxtBtr0 = New System.Windows.Forms.TextBox()
        Me.CboBtr0 = New System.Windows.Forms.ComboBox()
        Me.CboBint0 = New System.Windows.Forms.ComboBox()
        Me.TpgAmb2 = New System.Windows.Forms.TabPage()
        Me.PnlTUR1 = New System.Windows.Forms.Panel()
        Me.TxtT1 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TxtUr1 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.PnlBtr1 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.BtnInfoBtr1 = New System.Windows.Forms.Button()
        Me.CboBtr1 = New System.Windows.Forms.ComboBox()
        Me.TxtBtr1 = New System.Windows.Forms.TextBox()
        Me.CboBint1 = New System.Windows.Forms.ComboBox()
        Me.TpgAmb3 = New System.Windows.Forms.TabPage()
        Me.PnlTUR2 = New System.Windows.Forms.Panel()
        Me.TxtT2 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TxtUr2 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.PnlBtr2 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.BtnInfoBtr2 = New System.Windows.Forms.Button()
        Me.CboBtr2 = New System.Windows.Forms.ComboBox()
        Me.TxtBtr2 = New System.Windows.Forms.TextBox()
        Me.CboBint2 = New System.Windows.Forms.ComboBox()
        Me.TpgAmb4 = New System.Windows.Forms.TabPage()
        Me.PnlBtr3 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.BtnInfoBtr3 = New System.Windows.Forms.Button()
        Me.CboBtr3 = New System.Windows.Forms.ComboBox()
        Me.TxtBtr3 = New System.Windows.Forms.TextBox()
        Me.CboBint3 = New System.Windows.Forms.ComboBox()
        Me.PnlTUR3 = New System.Windows.Forms.Panel()
        Me.TxtT3 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TxtUr3 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.ChkBcondDef = New System.Windows.Forms.CheckBox()
        Me.GrpEst = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtURest = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtTest = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CboMese = New System.Windows.Forms.ComboBox()
        Me.TbpTerra = New System.Windows.Forms.TabPage()
        Me.GrpMuro1 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.LblDw1 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.LblUbw1 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.PnlMuro1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtZ1 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.GrpMuro0 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.LblDw = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.LblUbw = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.PnlMuro0 = New System.Windows.Forms.Panel()
        Me.PicMuro0 = New System.Windows.Forms.PictureBox()
        Me.TxtZ = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LblMuG = New System.Windows.Forms.Label()
        Me.LblLambdaG = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CboTerreno = New System.Windows.Forms.ComboBox()
        Me.GrpPav = New System.Windows.Forms.GroupBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.lblD = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtPerimetro = New System.Windows.Forms.TextBox()
        Me.LblUbf = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.btnInfoC = New System.Windows.Forms.Button()
        Me.LblB = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TpgRes = New System.Windows.Forms.TabPage()
        Me.GrdRT = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipMat = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnUndo = New System.Windows.Forms.Button()
        Me.BtnRedo = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.BtnRis = New System.Windows.Forms.Button()
        Me.btnNota = New System.Windows.Forms.Button()
        Me.LblIsokorb = New System.Windows.Forms.Label()
        Me.ImlINA = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.GrdMat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpDati.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GrdSpessOrizz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdSpessVert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CtmMat.SuspendLayout()
        CType(Me.PicGraf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlGraf.SuspendLayout()
        Me.TabPonte.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GrpCass.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GrpSerr.SuspendLayout()
        Me.GrpINA.SuspendLayout()
        CType(Me.PicINA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEps.SuspendLayout()
        Me.PnlB.SuspendLayout()
        Me.GrpFlusso.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GrpCav.SuspendLayout()
        CType(Me.GrdCav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpRs.SuspendLayout()
        Me.PnlRsi.SuspendLayout()
        Me.TabAmb.SuspendLayout()
        Me.TpgAmb1.SuspendLayout()
        Me.PnlTUR0.SuspendLayout()
        Me.PnlBtr0.SuspendLayout()
        Me.TpgAmb2.SuspendLayout()
        Me.PnlTUR1.SuspendLayout()
        Me.PnlBtr1.SuspendLayout()
        Me.TpgAmb3.SuspendLayout()
        Me.PnlTUR2.SuspendLayout()
        Me.PnlBtr2.SuspendLayout()
        Me.TpgAmb4.SuspendLayout()
        Me.PnlBtr3.SuspendLayout()
        Me.PnlTUR3.SuspendLayout()
        Me.GrpEst.SuspendLayout()
        Me.TbpTerra.SuspendLayout()
        Me.GrpMuro1.SuspendLayout()
        Me.PnlMuro1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpMuro0.SuspendLayout()
        Me.PnlMuro0.SuspendLayout()
        CType(Me.PicMuro0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GrpPav.SuspendLayout()
        Me.TpgRes.SuspendLayout()
        CType(Me.GrdRT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tipo di materiale"
        '
        'CboCat
        '
        Me.CboCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCat.FormattingEnabled = True
        Me.CboCat.Location = New System.Drawing.Point(6, 28)
        Me.CboCat.Name = "CboCat"
        Me.CboCat.Size = New System.Drawing.Size(288, 21)
        Me.CboCat.TabIndex = 4
        '
        'GrdMat
        '
        Me.GrdMat.AllowUserToAddRows = False
        Me.GrdMat.AllowUserToDeleteRows = False
        Me.GrdMat.AllowUserToResizeColumns = False
        Me.GrdMat.AllowUserToResizeRows = False
        Me.GrdMat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdMat.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdMat.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdMat.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GrdMat.ColumnHeadersHeight = 35
        Me.GrdMat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdMat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCat, Me.colDescr, Me.colSpess, Me.colRho, Me.colLambda, Me.colMassaSup, Me.colR, Me.colCp, Me.colMu, Me.colRigDin})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdMat.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrdMat.EnableHeadersVisualStyles = False
        Me.GrdMat.Location = New System.Drawing.Point(300, 12)
        Me.GrdMat.Name = "GrdMat"
        Me.GrdMat.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdMat.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GrdMat.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        Me.GrdMat.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.GrdMat.Size = New System.Drawing.Size(844, 224)
        Me.GrdMat.TabIndex = 8
        '
        'colCat
        '
        Me.colCat.HeaderText = "Tipo"
        Me.colCat.Name = "colCat"
        Me.colCat.ReadOnly = True
        Me.colCat.Visible = False
        Me.colCat.Width = 50
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDescr.DefaultCellStyle = DataGridViewCellStyle4
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.MinimumWidth = 100
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        '
        'colSpess
        '
        DataGridViewCellStyle5.Format = "F4"
        Me.colSpess.DefaultCellStyle = DataGridViewCellStyle5
        Me.colSpess.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.colSpess.Name = "colSpess"
        Me.colSpess.ReadOnly = True
        Me.colSpess.ToolTipText = "Spessore"
        Me.colSpess.Width = 70
        '
        'colRho
        '
        DataGridViewCellStyle6.Format = "F0"
        Me.colRho.DefaultCellStyle = DataGridViewCellStyle6
        Me.colRho.HeaderText = "ρ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m³]"
        Me.colRho.Name = "colRho"
        Me.colRho.ReadOnly = True
        Me.colRho.ToolTipText = "Densità"
        Me.colRho.Width = 70
        '
        'colLambda
        '
        DataGridViewCellStyle7.Format = "F3"
        Me.colLambda.DefaultCellStyle = DataGridViewCellStyle7
        Me.colLambda.HeaderText = "λ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.colLambda.Name = "colLambda"
        Me.colLambda.ReadOnly = True
        Me.colLambda.ToolTipText = "Conduttività"
        Me.colLambda.Width = 70
        '
        'colMassaSup
        '
        DataGridViewCellStyle8.Format = "F1"
        Me.colMassaSup.DefaultCellStyle = DataGridViewCellStyle8
        Me.colMassaSup.HeaderText = "mₛ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m²]"
        Me.colMassaSup.Name = "colMassaSup"
        Me.colMassaSup.ReadOnly = True
        Me.colMassaSup.ToolTipText = "Massa superficiale"
        Me.colMassaSup.Visible = False
        Me.colMassaSup.Width = 70
        '
        'colR
        '
        DataGridViewCellStyle9.Format = "F3"
        Me.colR.DefaultCellStyle = DataGridViewCellStyle9
        Me.colR.HeaderText = "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²K/W]"
        Me.colR.Name = "colR"
        Me.colR.ReadOnly = True
        Me.colR.ToolTipText = "Resistenza"
        Me.colR.Visible = False
        Me.colR.Width = 70
        '
        'colCp
        '
        DataGridViewCellStyle11.Format = "F3"
        Me.colCp.DefaultCellStyle = DataGridViewCellStyle11
        Me.colCp.HeaderText = "cₚ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kcal/kgK]"
        Me.colCp.Name = "colCp"
        Me.colCp.ReadOnly = True
        Me.colCp.ToolTipText = "Calore specifico"
        Me.colCp.Width = 70
        '
        'colMu
        '
        DataGridViewCellStyle12.Format = "F0"
        Me.colMu.DefaultCellStyle = DataGridViewCellStyle12
        Me.colMu.HeaderText = "μ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.colMu.Name = "colMu"
        Me.colMu.ReadOnly = True
        Me.colMu.ToolTipText = "Fattore di resistenza al vapore"
        Me.colMu.Width = 70
        '
        'colRigDin
        '
        DataGridViewCellStyle13.Format = "F0"
        Me.colRigDin.DefaultCellStyle = DataGridViewCellStyle13
        Me.colRigDin.HeaderText = "s'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[MN/³]"
        Me.colRigDin.Name = "colRigDin"
        Me.colRigDin.ReadOnly = True
        Me.colRigDin.ToolTipText = "Rigidità dinamica"
        Me.colRigDin.Visible = False
        Me.colRigDin.Width = 70
        '
        'GrpDati
        '
        Me.GrpDati.Controls.Add(Me.RbtDatoLett)
        Me.GrpDati.Controls.Add(Me.RbtDato6946)
        Me.GrpDati.Controls.Add(Me.RbtDato11552)
        Me.GrpDati.Controls.Add(Me.CboAziende)
        Me.GrpDati.Controls.Add(Me.RbtDatoAziende)
        Me.GrpDati.Controls.Add(Me.RbtDato10351n)
        Me.GrpDati.Controls.Add(Me.RbtDatoUte)
        Me.GrpDati.Controls.Add(Me.RbtDato10355)
        Me.GrpDati.Controls.Add(Me.RbtDato10456)
        Me.GrpDati.Controls.Add(Me.RbtDato10351)
        Me.GrpDati.Location = New System.Drawing.Point(6, 62)
        Me.GrpDati.Name = "GrpDati"
        Me.GrpDati.Size = New System.Drawing.Size(288, 147)
        Me.GrpDati.TabIndex = 36
        Me.GrpDati.TabStop = False
        Me.GrpDati.Text = "Provenienza dei dati"
        '
        'RbtDatoLett
        '
        Me.RbtDatoLett.AutoSize = True
        Me.RbtDatoLett.Enabled = False
        Me.RbtDatoLett.Location = New System.Drawing.Point(152, 92)
        Me.RbtDatoLett.Name = "RbtDatoLett"
        Me.RbtDatoLett.Size = New System.Drawing.Size(87, 17)
        Me.RbtDatoLett.TabIndex = 14
        Me.RbtDatoLett.TabStop = True
        Me.RbtDatoLett.Tag = "letteratura"
        Me.RbtDatoLett.Text = "da letteratura"
        Me.RbtDatoLett.UseVisualStyleBackColor = True
        '
        'RbtDato6946
        '
        Me.RbtDato6946.AutoSize = True
        Me.RbtDato6946.Enabled = False
        Me.RbtDato6946.Location = New System.Drawing.Point(152, 69)
        Me.RbtDato6946.Name = "RbtDato6946"
        Me.RbtDato6946.Size = New System.Drawing.Size(110, 17)
        Me.RbtDato6946.TabIndex = 13
        Me.RbtDato6946.TabStop = True
        Me.RbtDato6946.Tag = "6946"
        Me.RbtDato6946.Text = "UNI EN ISO 6946"
        Me.RbtDato6946.UseVisualStyleBackColor = True
        '
        'RbtDato11552
        '
        Me.RbtDato11552.AutoSize = True
        Me.RbtDato11552.Enabled = False
        Me.RbtDato11552.Location = New System.Drawing.Point(8, 69)
        Me.RbtDato11552.Name = "RbtDato11552"
        Me.RbtDato11552.Size = New System.Drawing.Size(95, 17)
        Me.RbtDato11552.TabIndex = 12
        Me.RbtDato11552.TabStop = True
        Me.RbtDato11552.Tag = "11552"
        Me.RbtDato11552.Text = "UNI TR 11552"
        Me.RbtDato11552.UseVisualStyleBackColor = True
        '
        'CboAziende
        '
        Me.CboAziende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAziende.FormattingEnabled = True
        Me.CboAziende.Location = New System.Drawing.Point(105, 115)
        Me.CboAziende.Name = "CboAziende"
        Me.CboAziende.Size = New System.Drawing.Size(177, 21)
        Me.CboAziende.TabIndex = 10
        Me.CboAziende.Tag = "0"
        Me.CboAziende.Visible = False
        '
        'RbtDatoAziende
        '
        Me.RbtDatoAziende.AutoSize = True
        Me.RbtDatoAziende.Enabled = False
        Me.RbtDatoAziende.Location = New System.Drawing.Point(8, 117)
        Me.RbtDatoAziende.Name = "RbtDatoAziende"
        Me.RbtDatoAziende.Size = New System.Drawing.Size(91, 17)
        Me.RbtDatoAziende.TabIndex = 7
        Me.RbtDatoAziende.TabStop = True
        Me.RbtDatoAziende.Tag = "azienda"
        Me.RbtDatoAziende.Text = "Aziende Vortena"
        Me.RbtDatoAziende.UseVisualStyleBackColor = True
        '
        'RbtDato10351n
        '
        Me.RbtDato10351n.AutoSize = True
        Me.RbtDato10351n.Enabled = False
        Me.RbtDato10351n.Location = New System.Drawing.Point(152, 23)
        Me.RbtDato10351n.Name = "RbtDato10351n"
        Me.RbtDato10351n.Size = New System.Drawing.Size(131, 17)
        Me.RbtDato10351n.TabIndex = 6
        Me.RbtDato10351n.TabStop = True
        Me.RbtDato10351n.Tag = "10351pA"
        Me.RbtDato10351n.Text = "UNI 10351 - prosp.A.1"
        Me.RbtDato10351n.UseVisualStyleBackColor = True
        '
        'RbtDatoUte
        '
        Me.RbtDatoUte.AutoSize = True
        Me.RbtDatoUte.Enabled = False
        Me.RbtDatoUte.Location = New System.Drawing.Point(8, 92)
        Me.RbtDatoUte.Name = "RbtDatoUte"
        Me.RbtDatoUte.Size = New System.Drawing.Size(57, 17)
        Me.RbtDatoUte.TabIndex = 5
        Me.RbtDatoUte.TabStop = True
        Me.RbtDatoUte.Tag = "ute"
        Me.RbtDatoUte.Text = "Utente"
        Me.RbtDatoUte.UseVisualStyleBackColor = True
        '
        'RbtDato10355
        '
        Me.RbtDato10355.AutoSize = True
        Me.RbtDato10355.Enabled = False
        Me.RbtDato10355.Location = New System.Drawing.Point(8, 46)
        Me.RbtDato10355.Name = "RbtDato10355"
        Me.RbtDato10355.Size = New System.Drawing.Size(77, 17)
        Me.RbtDato10355.TabIndex = 2
        Me.RbtDato10355.TabStop = True
        Me.RbtDato10355.Tag = "10355"
        Me.RbtDato10355.Text = "UNI 10355"
        Me.RbtDato10355.UseVisualStyleBackColor = True
        '
        'RbtDato10456
        '
        Me.RbtDato10456.AutoSize = True
        Me.RbtDato10456.Enabled = False
        Me.RbtDato10456.Location = New System.Drawing.Point(152, 46)
        Me.RbtDato10456.Name = "RbtDato10456"
        Me.RbtDato10456.Size = New System.Drawing.Size(116, 17)
        Me.RbtDato10456.TabIndex = 1
        Me.RbtDato10456.TabStop = True
        Me.RbtDato10456.Tag = "10456"
        Me.RbtDato10456.Text = "UNI EN ISO 10456"
        Me.RbtDato10456.UseVisualStyleBackColor = True
        '
        'RbtDato10351
        '
        Me.RbtDato10351.AutoSize = True
        Me.RbtDato10351.Enabled = False
        Me.RbtDato10351.Location = New System.Drawing.Point(8, 23)
        Me.RbtDato10351.Name = "RbtDato10351"
        Me.RbtDato10351.Size = New System.Drawing.Size(121, 17)
        Me.RbtDato10351.TabIndex = 0
        Me.RbtDato10351.TabStop = True
        Me.RbtDato10351.Tag = "10351p2"
        Me.RbtDato10351.Text = "UNI 10351 - prosp.2"
        Me.RbtDato10351.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.BtnInfoMat)
        Me.GroupBox1.Controls.Add(Me.TxtDescrMat)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CboCatMat)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TxtMu)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtLambda)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(902, 222)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 200)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Materiale in uso"
        Me.TipMat.SetToolTip(Me.GroupBox1, "Dati editabili del materiale selezionato/creato. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Per inserire il materiale nel nodo, s" &
        "eleziona il comando " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """Inserisci materiale"" dal tasto destro del mouse")
        '
        'BtnInfoMat
        '
        Me.BtnInfoMat.AutoSize = True
        Me.BtnInfoMat.BackColor = System.Drawing.Color.Transparent
        Me.BtnInfoMat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnInfoMat.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoMat.FlatAppearance.BorderSize = 0
        Me.BtnInfoMat.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.BtnInfoMat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoMat.Image = CType(resources.GetObject("BtnInfoMat.Image"), System.Drawing.Image)
        Me.BtnInfoMat.Location = New System.Drawing.Point(209, -6)
        Me.BtnInfoMat.Name = "BtnInfoMat"
        Me.BtnInfoMat.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfoMat.TabIndex = 48
        Me.BtnInfoMat.UseVisualStyleBackColor = False
        '
        'TxtDescrMat
        '
        Me.TxtDescrMat.Location = New System.Drawing.Point(16, 87)
        Me.TxtDescrMat.Multiline = True
        Me.TxtDescrMat.Name = "TxtDescrMat"
        Me.TxtDescrMat.Size = New System.Drawing.Size(232, 33)
        Me.TxtDescrMat.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Descrizione"
        '
        'CboCatMat
        '
        Me.CboCatMat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCatMat.FormattingEnabled = True
        Me.CboCatMat.Location = New System.Drawing.Point(16, 40)
        Me.CboCatMat.Name = "CboCatMat"
        Me.CboCatMat.Size = New System.Drawing.Size(232, 21)
        Me.CboCatMat.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Tipo di materiale"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(26, 156)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 26)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Fattore di resistenza al vapore"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMu
        '
        Me.TxtMu.Location = New System.Drawing.Point(134, 159)
        Me.TxtMu.Name = "TxtMu"
        Me.TxtMu.Size = New System.Drawing.Size(50, 20)
        Me.TxtMu.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(191, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "W/mK"
        '
        'TxtLambda
        '
        Me.TxtLambda.Location = New System.Drawing.Point(134, 129)
        Me.TxtLambda.Name = "TxtLambda"
        Me.TxtLambda.Size = New System.Drawing.Size(50, 20)
        Me.TxtLambda.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(65, 133)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Conduttività"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrdSpessOrizz
        '
        Me.GrdSpessOrizz.AllowUserToAddRows = False
        Me.GrdSpessOrizz.AllowUserToDeleteRows = False
        Me.GrdSpessOrizz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdSpessOrizz.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.GrdSpessOrizz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdSpessOrizz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdSpessOrizz.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column9})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdSpessOrizz.DefaultCellStyle = DataGridViewCellStyle14
        Me.GrdSpessOrizz.Location = New System.Drawing.Point(172, 13)
        Me.GrdSpessOrizz.Name = "GrdSpessOrizz"
        Me.GrdSpessOrizz.RowHeadersWidth = 80
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdSpessOrizz.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.GrdSpessOrizz.Size = New System.Drawing.Size(969, 91)
        Me.GrdSpessOrizz.TabIndex = 41
        Me.GrdSpessOrizz.TabStop = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "1"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "2"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'GrdSpessVert
        '
        Me.GrdSpessVert.AllowUserToAddRows = False
        Me.GrdSpessVert.AllowUserToDeleteRows = False
        Me.GrdSpessVert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrdSpessVert.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdSpessVert.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdSpessVert.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdSpessVert.DefaultCellStyle = DataGridViewCellStyle16
        Me.GrdSpessVert.Location = New System.Drawing.Point(11, 13)
        Me.GrdSpessVert.Name = "GrdSpessVert"
        Me.GrdSpessVert.RowHeadersWidth = 60
        Me.GrdSpessVert.Size = New System.Drawing.Size(151, 224)
        Me.GrdSpessVert.TabIndex = 42
        Me.GrdSpessVert.TabStop = False
        '
        'Column10
        '
        Me.Column10.HeaderText = "s [m]"
        Me.Column10.Name = "Column10"
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.ToolTipText = "Spessore"
        Me.Column10.Width = 60
        '
        'CtmMat
        '
        Me.CtmMat.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtmMat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopy, Me.MnuPaste, Me.MnuSplitRow, Me.MnuSplitCol, Me.MnuClear, Me.MnuDelete, Me.MnuSelectColor})
        Me.CtmMat.Name = "ContextMenuStrip1"
        Me.CtmMat.Size = New System.Drawing.Size(262, 158)
        '
        'MnuCopy
        '
        Me.MnuCopy.Name = "MnuCopy"
        Me.MnuCopy.ShortcutKeyDisplayString = "(Ctrl+C)"
        Me.MnuCopy.Size = New System.Drawing.Size(261, 22)
        Me.MnuCopy.Text = "Copia materiale"
        '
        'MnuPaste
        '
        Me.MnuPaste.Name = "MnuPaste"
        Me.MnuPaste.ShortcutKeyDisplayString = "(Ctrl+V)"
        Me.MnuPaste.Size = New System.Drawing.Size(261, 22)
        Me.MnuPaste.Text = "Inserisci materiale"
        '
        'MnuSplitRow
        '
        Me.MnuSplitRow.Name = "MnuSplitRow"
        Me.MnuSplitRow.ShortcutKeyDisplayString = "(Ctrl+H)"
        Me.MnuSplitRow.Size = New System.Drawing.Size(261, 22)
        Me.MnuSplitRow.Text = "Dividi strato in orizzontale"
        '
        'MnuSplitCol
        '
        Me.MnuSplitCol.Name = "MnuSplitCol"
        Me.MnuSplitCol.ShortcutKeyDisplayString = "(Ctrl+E)"
        Me.MnuSplitCol.Size = New System.Drawing.Size(261, 22)
        Me.MnuSplitCol.Text = "Dividi strato in verticale"
        Me.MnuSplitCol.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'MnuClear
        '
        Me.MnuClear.Name = "MnuClear"
        Me.MnuClear.ShortcutKeyDisplayString = "(Canc)"
        Me.MnuClear.Size = New System.Drawing.Size(261, 22)
        Me.MnuClear.Text = "Cancella contenuto"
        '
        'MnuDelete
        '
        Me.MnuDelete.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuDeleteRow, Me.MnuDeleteCol})
        Me.MnuDelete.Name = "MnuDelete"
        Me.MnuDelete.ShortcutKeyDisplayString = ""
        Me.MnuDelete.Size = New System.Drawing.Size(261, 22)
        Me.MnuDelete.Text = "Elimina"
        '
        'MnuDeleteRow
        '
        Me.MnuDeleteRow.Name = "MnuDeleteRow"
        Me.MnuDeleteRow.ShortcutKeyDisplayString = "(Ctrl+Shift+R)"
        Me.MnuDeleteRow.Size = New System.Drawing.Size(232, 22)
        Me.MnuDeleteRow.Text = "Intera riga"
        '
        'MnuDeleteCol
        '
        Me.MnuDeleteCol.Name = "MnuDeleteCol"
        Me.MnuDeleteCol.ShortcutKeyDisplayString = "(Ctrl+Shift+C)"
        Me.MnuDeleteCol.Size = New System.Drawing.Size(232, 22)
        Me.MnuDeleteCol.Text = "Intera colonna"
        '
        'MnuSelectColor
        '
        Me.MnuSelectColor.Name = "MnuSelectColor"
        Me.MnuSelectColor.ShortcutKeyDisplayString = "(Ctrl+Alt+C)"
        Me.MnuSelectColor.Size = New System.Drawing.Size(261, 22)
        Me.MnuSelectColor.Text = "Seleziona colore"
        '
        'PicGraf
        '
        Me.PicGraf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicGraf.Location = New System.Drawing.Point(0, 0)
        Me.PicGraf.Name = "PicGraf"
        Me.PicGraf.Size = New System.Drawing.Size(606, 295)
        Me.PicGraf.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicGraf.TabIndex = 43
        Me.PicGraf.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Descrizione"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescrPonte
        '
        Me.TxtDescrPonte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtDescrPonte.Location = New System.Drawing.Point(80, 12)
        Me.TxtDescrPonte.Name = "TxtDescrPonte"
        Me.TxtDescrPonte.Size = New System.Drawing.Size(690, 20)
        Me.TxtDescrPonte.TabIndex = 100
        '
        'GrdComp
        '
        Me.GrdComp.AllowUserToAddRows = False
        Me.GrdComp.AllowUserToDeleteRows = False
        Me.GrdComp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdComp.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdComp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdComp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdComp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column20, Me.Column19, Me.Column11, Me.Column12})
        Me.GrdComp.Location = New System.Drawing.Point(376, 11)
        Me.GrdComp.Name = "GrdComp"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdComp.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.GrdComp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdComp.Size = New System.Drawing.Size(768, 230)
        Me.GrdComp.TabIndex = 52
        '
        'Column20
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.NullValue = "+"
        Me.Column20.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column20.HeaderText = ""
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Width = 50
        '
        'Column19
        '
        Me.Column19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column19.HeaderText = "Descrizione"
        Me.Column19.MinimumWidth = 100
        Me.Column19.Name = "Column19"
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column11
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "F3"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column11.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.ToolTipText = "Spessore"
        Me.Column11.Width = 70
        '
        'Column12
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "F3"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column12.HeaderText = "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.ToolTipText = "Trasmittanza"
        Me.Column12.Width = 70
        '
        'PnlGraf
        '
        Me.PnlGraf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlGraf.AutoScroll = True
        Me.PnlGraf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlGraf.Controls.Add(Me.BtnImg)
        Me.PnlGraf.Controls.Add(Me.PicGraf)
        Me.PnlGraf.Location = New System.Drawing.Point(8, 46)
        Me.PnlGraf.Name = "PnlGraf"
        Me.PnlGraf.Size = New System.Drawing.Size(887, 376)
        Me.PnlGraf.TabIndex = 10
        '
        'BtnImg
        '
        Me.BtnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImg.Location = New System.Drawing.Point(796, 3)
        Me.BtnImg.Name = "BtnImg"
        Me.BtnImg.Size = New System.Drawing.Size(80, 40)
        Me.BtnImg.TabIndex = 101
        Me.BtnImg.Text = "Salva immagine"
        Me.BtnImg.UseVisualStyleBackColor = True
        Me.BtnImg.Visible = False
        '
        'BtnZoomPiu
        '
        Me.BtnZoomPiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZoomPiu.BackColor = System.Drawing.Color.White
        Me.BtnZoomPiu.BackgroundImage = CType(resources.GetObject("BtnZoomPiu.BackgroundImage"), System.Drawing.Image)
        Me.BtnZoomPiu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnZoomPiu.Location = New System.Drawing.Point(839, 10)
        Me.BtnZoomPiu.Name = "BtnZoomPiu"
        Me.BtnZoomPiu.Size = New System.Drawing.Size(25, 25)
        Me.BtnZoomPiu.TabIndex = 1
        Me.TipMat.SetToolTip(Me.BtnZoomPiu, "Zoom avanti (Ctrl+0)")
        Me.BtnZoomPiu.UseVisualStyleBackColor = False
        '
        'BtnZoomMeno
        '
        Me.BtnZoomMeno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZoomMeno.BackColor = System.Drawing.Color.White
        Me.BtnZoomMeno.BackgroundImage = CType(resources.GetObject("BtnZoomMeno.BackgroundImage"), System.Drawing.Image)
        Me.BtnZoomMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnZoomMeno.Enabled = False
        Me.BtnZoomMeno.Location = New System.Drawing.Point(870, 10)
        Me.BtnZoomMeno.Name = "BtnZoomMeno"
        Me.BtnZoomMeno.Size = New System.Drawing.Size(25, 25)
        Me.BtnZoomMeno.TabIndex = 2
        Me.TipMat.SetToolTip(Me.BtnZoomMeno, "Zoom indietro (Ctrl+1)")
        Me.BtnZoomMeno.UseVisualStyleBackColor = False
        '
        'TabPonte
        '
        Me.TabPonte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabPonte.Controls.Add(Me.TabPage1)
        Me.TabPonte.Controls.Add(Me.TabPage2)
        Me.TabPonte.Controls.Add(Me.TabPage3)
        Me.TabPonte.Controls.Add(Me.TabPage4)
        Me.TabPonte.Controls.Add(Me.TbpTerra)
        Me.TabPonte.Controls.Add(Me.TpgRes)
        Me.TabPonte.Location = New System.Drawing.Point(8, 430)
        Me.TabPonte.Name = "TabPonte"
        Me.TabPonte.SelectedIndex = 0
        Me.TabPonte.Size = New System.Drawing.Size(1158, 271)
        Me.TabPonte.TabIndex = 100
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnInserisci)
        Me.TabPage1.Controls.Add(Me.ChkCass)
        Me.TabPage1.Controls.Add(Me.GrpCass)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GrdComp)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1150, 245)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Inserisci strutture"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnInserisci
        '
        Me.btnInserisci.BackgroundImage = CType(resources.GetObject("btnInserisci.BackgroundImage"), System.Drawing.Image)
        Me.btnInserisci.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInserisci.Location = New System.Drawing.Point(94, 96)
        Me.btnInserisci.Name = "btnInserisci"
        Me.btnInserisci.Size = New System.Drawing.Size(30, 32)
        Me.btnInserisci.TabIndex = 55
        Me.TipMat.SetToolTip(Me.btnInserisci, "Inserisci")
        Me.btnInserisci.UseVisualStyleBackColor = True
        Me.btnInserisci.Visible = False
        '
        'ChkCass
        '
        Me.ChkCass.AutoSize = True
        Me.ChkCass.Location = New System.Drawing.Point(16, 106)
        Me.ChkCass.Name = "ChkCass"
        Me.ChkCass.Size = New System.Drawing.Size(79, 17)
        Me.ChkCass.TabIndex = 43
        Me.ChkCass.Text = "Cassonetto"
        Me.ChkCass.UseVisualStyleBackColor = True
        '
        'GrpCass
        '
        Me.GrpCass.Controls.Add(Me.LblAreaSb)
        Me.GrpCass.Controls.Add(Me.LblUsb)
        Me.GrpCass.Controls.Add(Me.Label9)
        Me.GrpCass.Controls.Add(Me.Label14)
        Me.GrpCass.Controls.Add(Me.Label15)
        Me.GrpCass.Controls.Add(Me.Label17)
        Me.GrpCass.Controls.Add(Me.CboCass)
        Me.GrpCass.Location = New System.Drawing.Point(6, 107)
        Me.GrpCass.Name = "GrpCass"
        Me.GrpCass.Size = New System.Drawing.Size(366, 120)
        Me.GrpCass.TabIndex = 42
        Me.GrpCass.TabStop = False
        Me.GrpCass.Visible = False
        '
        'LblAreaSb
        '
        Me.LblAreaSb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAreaSb.Location = New System.Drawing.Point(124, 86)
        Me.LblAreaSb.Name = "LblAreaSb"
        Me.LblAreaSb.Size = New System.Drawing.Size(50, 20)
        Me.LblAreaSb.TabIndex = 11
        Me.LblAreaSb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblUsb
        '
        Me.LblUsb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUsb.Location = New System.Drawing.Point(124, 55)
        Me.LblUsb.Name = "LblUsb"
        Me.LblUsb.Size = New System.Drawing.Size(50, 20)
        Me.LblUsb.TabIndex = 10
        Me.LblUsb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(180, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "W/m²K"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(51, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Trasmittanza"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(180, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "m²"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(89, 90)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Area"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CboCass
        '
        Me.CboCass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCass.FormattingEnabled = True
        Me.CboCass.Location = New System.Drawing.Point(7, 23)
        Me.CboCass.Name = "CboCass"
        Me.CboCass.Size = New System.Drawing.Size(353, 21)
        Me.CboCass.TabIndex = 6
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbtCompTrasp)
        Me.GroupBox3.Controls.Add(Me.RbtCompOpaOrizz)
        Me.GroupBox3.Controls.Add(Me.RbtCompOpaVert)
        Me.GroupBox3.Controls.Add(Me.CboComp)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(366, 86)
        Me.GroupBox3.TabIndex = 54
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Componenti"
        '
        'RbtCompTrasp
        '
        Me.RbtCompTrasp.AutoSize = True
        Me.RbtCompTrasp.Location = New System.Drawing.Point(267, 23)
        Me.RbtCompTrasp.Name = "RbtCompTrasp"
        Me.RbtCompTrasp.Size = New System.Drawing.Size(78, 17)
        Me.RbtCompTrasp.TabIndex = 2
        Me.RbtCompTrasp.TabStop = True
        Me.RbtCompTrasp.Tag = "2"
        Me.RbtCompTrasp.Text = "Trasparenti"
        Me.RbtCompTrasp.UseVisualStyleBackColor = True
        '
        'RbtCompOpaOrizz
        '
        Me.RbtCompOpaOrizz.AutoSize = True
        Me.RbtCompOpaOrizz.Location = New System.Drawing.Point(139, 23)
        Me.RbtCompOpaOrizz.Name = "RbtCompOpaOrizz"
        Me.RbtCompOpaOrizz.Size = New System.Drawing.Size(108, 17)
        Me.RbtCompOpaOrizz.TabIndex = 1
        Me.RbtCompOpaOrizz.TabStop = True
        Me.RbtCompOpaOrizz.Tag = "0"
        Me.RbtCompOpaOrizz.Text = "Opachi orizzontali"
        Me.RbtCompOpaOrizz.UseVisualStyleBackColor = True
        '
        'RbtCompOpaVert
        '
        Me.RbtCompOpaVert.AutoSize = True
        Me.RbtCompOpaVert.Location = New System.Drawing.Point(21, 23)
        Me.RbtCompOpaVert.Name = "RbtCompOpaVert"
        Me.RbtCompOpaVert.Size = New System.Drawing.Size(98, 17)
        Me.RbtCompOpaVert.TabIndex = 0
        Me.RbtCompOpaVert.TabStop = True
        Me.RbtCompOpaVert.Tag = "1"
        Me.RbtCompOpaVert.Text = "Opachi verticali"
        Me.RbtCompOpaVert.UseVisualStyleBackColor = True
        '
        'CboComp
        '
        Me.CboComp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboComp.FormattingEnabled = True
        Me.CboComp.Location = New System.Drawing.Point(7, 52)
        Me.CboComp.Name = "CboComp"
        Me.CboComp.Size = New System.Drawing.Size(353, 21)
        Me.CboComp.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtFiltro)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.GrpDati)
        Me.TabPage2.Controls.Add(Me.CboCat)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.GrdMat)
        Me.TabPage2.Controls.Add(Me.GrpSerr)
        Me.TabPage2.Controls.Add(Me.GrpINA)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1150, 245)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Seleziona materiali"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(52, 215)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(242, 20)
        Me.txtFiltro.TabIndex = 147
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(11, 218)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 148
        Me.Label21.Text = "Cerca"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrpSerr
        '
        Me.GrpSerr.Controls.Add(Me.CboSerr)
        Me.GrpSerr.Controls.Add(Me.BtnCopiaSerr)
        Me.GrpSerr.Controls.Add(Me.Label77)
        Me.GrpSerr.Controls.Add(Me.TxtMuW)
        Me.GrpSerr.Controls.Add(Me.Label86)
        Me.GrpSerr.Controls.Add(Me.LblLambdaW)
        Me.GrpSerr.Controls.Add(Me.Label75)
        Me.GrpSerr.Controls.Add(Me.Label76)
        Me.GrpSerr.Controls.Add(Me.Label73)
        Me.GrpSerr.Controls.Add(Me.TxtSpessW)
        Me.GrpSerr.Controls.Add(Me.Label74)
        Me.GrpSerr.Controls.Add(Me.Label70)
        Me.GrpSerr.Controls.Add(Me.TxtUw)
        Me.GrpSerr.Controls.Add(Me.Label64)
        Me.GrpSerr.Location = New System.Drawing.Point(300, 5)
        Me.GrpSerr.Name = "GrpSerr"
        Me.GrpSerr.Size = New System.Drawing.Size(258, 212)
        Me.GrpSerr.TabIndex = 0
        Me.GrpSerr.TabStop = False
        Me.GrpSerr.Text = "Serramento"
        Me.GrpSerr.Visible = False
        '
        'CboSerr
        '
        Me.CboSerr.FormattingEnabled = True
        Me.CboSerr.Location = New System.Drawing.Point(12, 41)
        Me.CboSerr.Name = "CboSerr"
        Me.CboSerr.Size = New System.Drawing.Size(240, 21)
        Me.CboSerr.TabIndex = 64
        '
        'BtnCopiaSerr
        '
        Me.BtnCopiaSerr.Location = New System.Drawing.Point(171, 167)
        Me.BtnCopiaSerr.Name = "BtnCopiaSerr"
        Me.BtnCopiaSerr.Size = New System.Drawing.Size(80, 40)
        Me.BtnCopiaSerr.TabIndex = 63
        Me.BtnCopiaSerr.Tag = "1"
        Me.BtnCopiaSerr.Text = "Copia"
        Me.BtnCopiaSerr.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(10, 23)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(62, 13)
        Me.Label77.TabIndex = 61
        Me.Label77.Text = "Descrizione"
        '
        'TxtMuW
        '
        Me.TxtMuW.Location = New System.Drawing.Point(112, 177)
        Me.TxtMuW.Name = "TxtMuW"
        Me.TxtMuW.Size = New System.Drawing.Size(50, 20)
        Me.TxtMuW.TabIndex = 60
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(5, 174)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(101, 26)
        Me.Label86.TabIndex = 59
        Me.Label86.Text = "Fattore di resistenza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al vapore"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLambdaW
        '
        Me.LblLambdaW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLambdaW.Location = New System.Drawing.Point(112, 142)
        Me.LblLambdaW.Name = "LblLambdaW"
        Me.LblLambdaW.Size = New System.Drawing.Size(50, 20)
        Me.LblLambdaW.TabIndex = 9
        Me.LblLambdaW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(168, 146)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(38, 13)
        Me.Label75.TabIndex = 8
        Me.Label75.Text = "W/mK"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(43, 139)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(63, 26)
        Me.Label76.TabIndex = 6
        Me.Label76.Text = "Conduttività" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equivalente"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(168, 113)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(15, 13)
        Me.Label73.TabIndex = 5
        Me.Label73.Text = "m"
        '
        'TxtSpessW
        '
        Me.TxtSpessW.Location = New System.Drawing.Point(112, 109)
        Me.TxtSpessW.Name = "TxtSpessW"
        Me.TxtSpessW.Size = New System.Drawing.Size(50, 20)
        Me.TxtSpessW.TabIndex = 4
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(55, 112)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(51, 13)
        Me.Label74.TabIndex = 3
        Me.Label74.Text = "Spessore"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(168, 76)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(41, 13)
        Me.Label70.TabIndex = 2
        Me.Label70.Text = "W/m²K"
        '
        'TxtUw
        '
        Me.TxtUw.Location = New System.Drawing.Point(112, 72)
        Me.TxtUw.Name = "TxtUw"
        Me.TxtUw.Size = New System.Drawing.Size(50, 20)
        Me.TxtUw.TabIndex = 1
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(39, 76)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(67, 13)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "Trasmittanza"
        '
        'GrpINA
        '
        Me.GrpINA.Controls.Add(Me.RbtB3)
        Me.GrpINA.Controls.Add(Me.RbtB2)
        Me.GrpINA.Controls.Add(Me.BtnINA)
        Me.GrpINA.Controls.Add(Me.Label93)
        Me.GrpINA.Controls.Add(Me.LblR)
        Me.GrpINA.Controls.Add(Me.Label94)
        Me.GrpINA.Controls.Add(Me.Label95)
        Me.GrpINA.Controls.Add(Me.Label96)
        Me.GrpINA.Controls.Add(Me.LblLambdaEq)
        Me.GrpINA.Controls.Add(Me.RbtB1)
        Me.GrpINA.Controls.Add(Me.RbtB0)
        Me.GrpINA.Controls.Add(Me.TxtSpess)
        Me.GrpINA.Controls.Add(Me.Label89)
        Me.GrpINA.Controls.Add(Me.Label90)
        Me.GrpINA.Controls.Add(Me.PicINA)
        Me.GrpINA.Controls.Add(Me.grpEps)
        Me.GrpINA.Controls.Add(Me.PnlB)
        Me.GrpINA.Location = New System.Drawing.Point(300, 5)
        Me.GrpINA.Name = "GrpINA"
        Me.GrpINA.Size = New System.Drawing.Size(580, 231)
        Me.GrpINA.TabIndex = 45
        Me.GrpINA.TabStop = False
        Me.GrpINA.Text = "Intercapedine non ventilata"
        Me.GrpINA.Visible = False
        '
        'RbtB3
        '
        Me.RbtB3.AutoSize = True
        Me.RbtB3.Location = New System.Drawing.Point(287, 23)
        Me.RbtB3.Name = "RbtB3"
        Me.RbtB3.Size = New System.Drawing.Size(127, 30)
        Me.RbtB3.TabIndex = 26
        Me.RbtB3.TabStop = True
        Me.RbtB3.Tag = "3"
        Me.RbtB3.Text = "Cavità con selezione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "libera delle dimensioni"
        Me.RbtB3.UseVisualStyleBackColor = True
        '
        'RbtB2
        '
        Me.RbtB2.AutoSize = True
        Me.RbtB2.Location = New System.Drawing.Point(214, 23)
        Me.RbtB2.Name = "RbtB2"
        Me.RbtB2.Size = New System.Drawing.Size(63, 30)
        Me.RbtB2.TabIndex = 25
        Me.RbtB2.TabStop = True
        Me.RbtB2.Tag = "2"
        Me.RbtB2.Text = "Vespaio" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aerato"
        Me.RbtB2.UseVisualStyleBackColor = True
        '
        'BtnINA
        '
        Me.BtnINA.BackgroundImage = My.Resources.Resources.Copy
        Me.BtnINA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnINA.Enabled = False
        Me.BtnINA.Location = New System.Drawing.Point(497, 157)
        Me.BtnINA.Name = "BtnINA"
        Me.BtnINA.Size = New System.Drawing.Size(40, 40)
        Me.BtnINA.TabIndex = 24
        Me.TipMat.SetToolTip(Me.BtnINA, "Copia")
        Me.BtnINA.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(414, 191)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(41, 13)
        Me.Label93.TabIndex = 23
        Me.Label93.Text = "W/m²K"
        '
        'LblR
        '
        Me.LblR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblR.Location = New System.Drawing.Point(358, 150)
        Me.LblR.Name = "LblR"
        Me.LblR.Size = New System.Drawing.Size(50, 20)
        Me.LblR.TabIndex = 22
        Me.LblR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label94.Location = New System.Drawing.Point(289, 184)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(63, 26)
        Me.Label94.TabIndex = 21
        Me.Label94.Text = "Conduttività" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equivalente"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(414, 152)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(41, 13)
        Me.Label95.TabIndex = 20
        Me.Label95.Text = "m²K/W"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(293, 154)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(59, 13)
        Me.Label96.TabIndex = 19
        Me.Label96.Text = "Resistenza"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLambdaEq
        '
        Me.LblLambdaEq.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLambdaEq.Location = New System.Drawing.Point(358, 187)
        Me.LblLambdaEq.Name = "LblLambdaEq"
        Me.LblLambdaEq.Size = New System.Drawing.Size(50, 20)
        Me.LblLambdaEq.TabIndex = 18
        Me.LblLambdaEq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RbtB1
        '
        Me.RbtB1.AutoSize = True
        Me.RbtB1.Location = New System.Drawing.Point(114, 23)
        Me.RbtB1.Name = "RbtB1"
        Me.RbtB1.Size = New System.Drawing.Size(90, 30)
        Me.RbtB1.TabIndex = 17
        Me.RbtB1.TabStop = True
        Me.RbtB1.Tag = "1"
        Me.RbtB1.Text = "Intercapedine" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in copertura"
        Me.RbtB1.UseVisualStyleBackColor = True
        '
        'RbtB0
        '
        Me.RbtB0.AutoSize = True
        Me.RbtB0.Location = New System.Drawing.Point(14, 23)
        Me.RbtB0.Name = "RbtB0"
        Me.RbtB0.Size = New System.Drawing.Size(90, 30)
        Me.RbtB0.TabIndex = 16
        Me.RbtB0.TabStop = True
        Me.RbtB0.Tag = "0"
        Me.RbtB0.Text = "Intercapedine" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in facciata"
        Me.RbtB0.UseVisualStyleBackColor = True
        '
        'TxtSpess
        '
        Me.TxtSpess.Location = New System.Drawing.Point(358, 60)
        Me.TxtSpess.Name = "TxtSpess"
        Me.TxtSpess.Size = New System.Drawing.Size(50, 20)
        Me.TxtSpess.TabIndex = 9
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(301, 64)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(51, 13)
        Me.Label89.TabIndex = 8
        Me.Label89.Text = "Spessore"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(414, 64)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(15, 13)
        Me.Label90.TabIndex = 10
        Me.Label90.Text = "m"
        '
        'PicINA
        '
        Me.PicINA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PicINA.Location = New System.Drawing.Point(439, 7)
        Me.PicINA.Name = "PicINA"
        Me.PicINA.Size = New System.Drawing.Size(125, 125)
        Me.PicINA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicINA.TabIndex = 11
        Me.PicINA.TabStop = False
        '
        'grpEps
        '
        Me.grpEps.Controls.Add(Me.TxtEpsEst)
        Me.grpEps.Controls.Add(Me.Label87)
        Me.grpEps.Controls.Add(Me.TxtEpsInt)
        Me.grpEps.Controls.Add(Me.Label88)
        Me.grpEps.ForeColor = System.Drawing.Color.Black
        Me.grpEps.Location = New System.Drawing.Point(38, 140)
        Me.grpEps.Name = "grpEps"
        Me.grpEps.Size = New System.Drawing.Size(207, 77)
        Me.grpEps.TabIndex = 3
        Me.grpEps.TabStop = False
        Me.grpEps.Text = "Emissività"
        '
        'TxtEpsEst
        '
        Me.TxtEpsEst.Location = New System.Drawing.Point(125, 17)
        Me.TxtEpsEst.Name = "TxtEpsEst"
        Me.TxtEpsEst.Size = New System.Drawing.Size(50, 20)
        Me.TxtEpsEst.TabIndex = 3
        Me.TxtEpsEst.Text = "0,9"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(27, 21)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(92, 13)
        Me.Label87.TabIndex = 2
        Me.Label87.Text = "Superficie esterna"
        '
        'TxtEpsInt
        '
        Me.TxtEpsInt.Location = New System.Drawing.Point(125, 48)
        Me.TxtEpsInt.Name = "TxtEpsInt"
        Me.TxtEpsInt.Size = New System.Drawing.Size(50, 20)
        Me.TxtEpsInt.TabIndex = 1
        Me.TxtEpsInt.Text = "0,9"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(30, 51)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(89, 13)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "Superficie interna"
        '
        'PnlB
        '
        Me.PnlB.Controls.Add(Me.GrpFlusso)
        Me.PnlB.Controls.Add(Me.TxtB)
        Me.PnlB.Controls.Add(Me.Label91)
        Me.PnlB.Controls.Add(Me.Label92)
        Me.PnlB.Location = New System.Drawing.Point(4, 83)
        Me.PnlB.Name = "PnlB"
        Me.PnlB.Size = New System.Drawing.Size(429, 48)
        Me.PnlB.TabIndex = 15
        Me.PnlB.Visible = False
        '
        'GrpFlusso
        '
        Me.GrpFlusso.Controls.Add(Me.RbtFluxDisc)
        Me.GrpFlusso.Controls.Add(Me.RbtFluxAsc)
        Me.GrpFlusso.Controls.Add(Me.RbtFluxOr)
        Me.GrpFlusso.Location = New System.Drawing.Point(4, -2)
        Me.GrpFlusso.Name = "GrpFlusso"
        Me.GrpFlusso.Size = New System.Drawing.Size(267, 47)
        Me.GrpFlusso.TabIndex = 15
        Me.GrpFlusso.TabStop = False
        Me.GrpFlusso.Text = "Flusso"
        '
        'RbtFluxDisc
        '
        Me.RbtFluxDisc.AutoSize = True
        Me.RbtFluxDisc.Location = New System.Drawing.Point(180, 19)
        Me.RbtFluxDisc.Name = "RbtFluxDisc"
        Me.RbtFluxDisc.Size = New System.Drawing.Size(85, 17)
        Me.RbtFluxDisc.TabIndex = 2
        Me.RbtFluxDisc.TabStop = True
        Me.RbtFluxDisc.Tag = "-1"
        Me.RbtFluxDisc.Text = "Discendente"
        Me.RbtFluxDisc.UseVisualStyleBackColor = True
        '
        'RbtFluxAsc
        '
        Me.RbtFluxAsc.AutoSize = True
        Me.RbtFluxAsc.Location = New System.Drawing.Point(90, 19)
        Me.RbtFluxAsc.Name = "RbtFluxAsc"
        Me.RbtFluxAsc.Size = New System.Drawing.Size(82, 17)
        Me.RbtFluxAsc.TabIndex = 1
        Me.RbtFluxAsc.TabStop = True
        Me.RbtFluxAsc.Tag = "0"
        Me.RbtFluxAsc.Text = "Ascendente"
        Me.RbtFluxAsc.UseVisualStyleBackColor = True
        '
        'RbtFluxOr
        '
        Me.RbtFluxOr.AutoSize = True
        Me.RbtFluxOr.Checked = True
        Me.RbtFluxOr.Location = New System.Drawing.Point(6, 19)
        Me.RbtFluxOr.Name = "RbtFluxOr"
        Me.RbtFluxOr.Size = New System.Drawing.Size(77, 17)
        Me.RbtFluxOr.TabIndex = 0
        Me.RbtFluxOr.TabStop = True
        Me.RbtFluxOr.Tag = "1"
        Me.RbtFluxOr.Text = "Orizzontale"
        Me.RbtFluxOr.UseVisualStyleBackColor = True
        '
        'TxtB
        '
        Me.TxtB.Location = New System.Drawing.Point(354, 16)
        Me.TxtB.Name = "TxtB"
        Me.TxtB.Size = New System.Drawing.Size(50, 20)
        Me.TxtB.TabIndex = 13
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(292, 20)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(56, 13)
        Me.Label91.TabIndex = 12
        Me.Label91.Text = "Larghezza"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(410, 20)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(15, 13)
        Me.Label92.TabIndex = 14
        Me.Label92.Text = "m"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GrdSpessVert)
        Me.TabPage3.Controls.Add(Me.GrdSpessOrizz)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1150, 245)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Modifica spessori"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.GrpCav)
        Me.TabPage4.Controls.Add(Me.GrpRs)
        Me.TabPage4.Controls.Add(Me.TabAmb)
        Me.TabPage4.Controls.Add(Me.ChkBcondDef)
        Me.TabPage4.Controls.Add(Me.GrpEst)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1150, 245)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Condizioni al contorno"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GrpCav
        '
        Me.GrpCav.Controls.Add(Me.GrdCav)
        Me.GrpCav.Location = New System.Drawing.Point(1023, 9)
        Me.GrpCav.Name = "GrpCav"
        Me.GrpCav.Size = New System.Drawing.Size(344, 196)
        Me.GrpCav.TabIndex = 52
        Me.GrpCav.TabStop = False
        Me.GrpCav.Text = "Cavità"
        '
        'GrdCav
        '
        Me.GrdCav.AllowUserToAddRows = False
        Me.GrdCav.AllowUserToDeleteRows = False
        Me.GrdCav.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdCav.ColumnHeadersHeight = 35
        Me.GrdCav.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdCav.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column17, Me.Column16, Me.Column15, Me.Column18})
        Me.GrdCav.Location = New System.Drawing.Point(6, 29)
        Me.GrdCav.Name = "GrdCav"
        Me.GrdCav.RowHeadersVisible = False
        Me.GrdCav.Size = New System.Drawing.Size(328, 155)
        Me.GrdCav.TabIndex = 50
        '
        'Column17
        '
        Me.Column17.HeaderText = ""
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 50
        '
        'Column16
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "F2"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column16.HeaderText = "Rs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[K/Wm²]"
        Me.Column16.Name = "Column16"
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.ToolTipText = "Resistenza superficiale"
        Me.Column16.Width = 80
        '
        'Column15
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "F1"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column15.HeaderText = "θ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column15.Name = "Column15"
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.ToolTipText = "Temperatura"
        Me.Column15.Width = 80
        '
        'Column18
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "F1"
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column18.HeaderText = "P" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Pa]"
        Me.Column18.Name = "Column18"
        Me.Column18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column18.ToolTipText = "Pressione"
        Me.Column18.Width = 80
        '
        'GrpRs
        '
        Me.GrpRs.Controls.Add(Me.BtnInfoR)
        Me.GrpRs.Controls.Add(Me.TxtRsiV)
        Me.GrpRs.Controls.Add(Me.Label24)
        Me.GrpRs.Controls.Add(Me.Label25)
        Me.GrpRs.Controls.Add(Me.TxtRse)
        Me.GrpRs.Controls.Add(Me.Label22)
        Me.GrpRs.Controls.Add(Me.Label23)
        Me.GrpRs.Controls.Add(Me.PnlRsi)
        Me.GrpRs.Location = New System.Drawing.Point(737, 32)
        Me.GrpRs.Name = "GrpRs"
        Me.GrpRs.Size = New System.Drawing.Size(278, 173)
        Me.GrpRs.TabIndex = 38
        Me.GrpRs.TabStop = False
        Me.GrpRs.Text = "Resistenze superficiali"
        '
        'BtnInfoR
        '
        Me.BtnInfoR.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoR.Image = CType(resources.GetObject("BtnInfoR.Image"), System.Drawing.Image)
        Me.BtnInfoR.Location = New System.Drawing.Point(234, 65)
        Me.BtnInfoR.Name = "BtnInfoR"
        Me.BtnInfoR.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfoR.TabIndex = 47
        Me.BtnInfoR.UseVisualStyleBackColor = True
        '
        'TxtRsiV
        '
        Me.TxtRsiV.Location = New System.Drawing.Point(122, 60)
        Me.TxtRsiV.Name = "TxtRsiV"
        Me.TxtRsiV.Size = New System.Drawing.Size(50, 20)
        Me.TxtRsiV.TabIndex = 39
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(29, 57)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(87, 26)
        Me.Label24.TabIndex = 38
        Me.Label24.Text = "Interna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "flusso orizzontale"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(178, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = "m²K/W"
        '
        'TxtRse
        '
        Me.TxtRse.Location = New System.Drawing.Point(122, 31)
        Me.TxtRse.Name = "TxtRse"
        Me.TxtRse.Size = New System.Drawing.Size(50, 20)
        Me.TxtRse.TabIndex = 36
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(73, 35)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 35
        Me.Label22.Text = "Esterna"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(178, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "m²K/W"
        '
        'PnlRsi
        '
        Me.PnlRsi.Controls.Add(Me.TxtRsiOb)
        Me.PnlRsi.Controls.Add(Me.Label28)
        Me.PnlRsi.Controls.Add(Me.Label29)
        Me.PnlRsi.Controls.Add(Me.TxtRsiOa)
        Me.PnlRsi.Controls.Add(Me.Label26)
        Me.PnlRsi.Controls.Add(Me.Label27)
        Me.PnlRsi.Location = New System.Drawing.Point(11, 86)
        Me.PnlRsi.Name = "PnlRsi"
        Me.PnlRsi.Size = New System.Drawing.Size(218, 61)
        Me.PnlRsi.TabIndex = 50
        '
        'TxtRsiOb
        '
        Me.TxtRsiOb.Location = New System.Drawing.Point(111, 36)
        Me.TxtRsiOb.Name = "TxtRsiOb"
        Me.TxtRsiOb.Size = New System.Drawing.Size(50, 20)
        Me.TxtRsiOb.TabIndex = 45
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 33)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(95, 26)
        Me.Label28.TabIndex = 44
        Me.Label28.Text = "Interna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "flusso discendente"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(167, 40)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 13)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "m²K/W"
        '
        'TxtRsiOa
        '
        Me.TxtRsiOa.Location = New System.Drawing.Point(111, 5)
        Me.TxtRsiOa.Name = "TxtRsiOa"
        Me.TxtRsiOa.Size = New System.Drawing.Size(50, 20)
        Me.TxtRsiOa.TabIndex = 42
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 26)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "Interna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "flusso ascendente"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(167, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "m²K/W"
        '
        'TabAmb
        '
        Me.TabAmb.Controls.Add(Me.TpgAmb1)
        Me.TabAmb.Controls.Add(Me.TpgAmb2)
        Me.TabAmb.Controls.Add(Me.TpgAmb3)
        Me.TabAmb.Controls.Add(Me.TpgAmb4)
        Me.TabAmb.Location = New System.Drawing.Point(259, 17)
        Me.TabAmb.Name = "TabAmb"
        Me.TabAmb.SelectedIndex = 0
        Me.TabAmb.Size = New System.Drawing.Size(470, 188)
        Me.TabAmb.TabIndex = 40
        '
        'TpgAmb1
        '
        Me.TpgAmb1.Controls.Add(Me.PnlTUR0)
        Me.TpgAmb1.Controls.Add(Me.PnlBtr0)
        Me.TpgAmb1.Controls.Add(Me.CboBint0)
        Me.TpgAmb1.Location = New System.Drawing.Point(4, 22)
        Me.TpgAmb1.Name = "TpgAmb1"
        Me.TpgAmb1.Padding = New System.Windows.Forms.Padding(3)
        Me.TpgAmb1.Size = New System.Drawing.Size(462, 162)
        Me.TpgAmb1.TabIndex = 0
        Me.TpgAmb1.Tag = "0"
        Me.TpgAmb1.Text = "Ambiente 1"
        Me.TpgAmb1.UseVisualStyleBackColor = True
        '
        'PnlTUR0
        '
        Me.PnlTUR0.Controls.Add(Me.TxtT0)
        Me.PnlTUR0.Controls.Add(Me.Label42)
        Me.PnlTUR0.Controls.Add(Me.Label40)
        Me.PnlTUR0.Controls.Add(Me.Label46)
        Me.PnlTUR0.Controls.Add(Me.TxtUr0)
        Me.PnlTUR0.Controls.Add(Me.Label41)
        Me.PnlTUR0.Location = New System.Drawing.Point(6, 96)
        Me.PnlTUR0.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlTUR0.Name = "PnlTUR0"
        Me.PnlTUR0.Size = New System.Drawing.Size(254, 55)
        Me.PnlTUR0.TabIndex = 38
        '
        'TxtT0
        '
        Me.TxtT0.Location = New System.Drawing.Point(123, 7)
        Me.TxtT0.Name = "TxtT0"
        Me.TxtT0.Size = New System.Drawing.Size(50, 20)
        Me.TxtT0.TabIndex = 21
        Me.TxtT0.Tag = "0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(179, 37)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(15, 13)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "%"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(50, 11)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(67, 13)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "Temperatura"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(179, 11)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(18, 13)
        Me.Label46.TabIndex = 22
        Me.Label46.Text = "°C"
        '
        'TxtUr0
        '
        Me.TxtUr0.Location = New System.Drawing.Point(123, 33)
        Me.TxtUr0.Name = "TxtUr0"
        Me.TxtUr0.Size = New System.Drawing.Size(50, 20)
        Me.TxtUr0.TabIndex = 24
        Me.TxtUr0.Tag = "0"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(38, 37)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(79, 13)
        Me.Label41.TabIndex = 23
        Me.Label41.Text = "Umidità relativa"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PnlBtr0
        '
        Me.PnlBtr0.Controls.Add(Me.Label12)
        Me.PnlBtr0.Controls.Add(Me.Label81)
        Me.PnlBtr0.Controls.Add(Me.BtnInfoBtr0)
        Me.PnlBtr0.Controls.Add(Me.TxtBtr0)
        Me.PnlBtr0.Controls.Add(Me.CboBtr0)
        Me.PnlBtr0.Location = New System.Drawing.Point(6, 33)
        Me.PnlBtr0.Name = "PnlBtr0"
        Me.PnlBtr0.Size = New System.Drawing.Size(457, 59)
        Me.PnlBtr0.TabIndex = 28
        Me.PnlBtr0.Tag = "0"
        Me.PnlBtr0.Visible = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(106, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 12)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = "tr"
        '
        'Label81
        '
        Me.Label81.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(98, 34)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(13, 13)
        Me.Label81.TabIndex = 83
        Me.Label81.Text = "b"
        '
        'BtnInfoBtr0
        '
        Me.BtnInfoBtr0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInfoBtr0.BackColor = System.Drawing.Color.White
        Me.BtnInfoBtr0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnInfoBtr0.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoBtr0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoBtr0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnInfoBtr0.Image = CType(resources.GetObject("BtnInfoBtr0.Image"), System.Drawing.Image)
        Me.BtnInfoBtr0.Location = New System.Drawing.Point(185, 24)
        Me.BtnInfoBtr0.Name = "BtnInfoBtr0"
        Me.BtnInfoBtr0.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfoBtr0.TabIndex = 48
        Me.BtnInfoBtr0.UseVisualStyleBackColor = False
        '
        'TxtBtr0
        '
        Me.TxtBtr0.Location = New System.Drawing.Point(123, 31)
        Me.TxtBtr0.Name = "TxtBtr0"
        Me.TxtBtr0.Size = New System.Drawing.Size(50, 20)
        Me.TxtBtr0.TabIndex = 27
        Me.TxtBtr0.Tag = "0"
        '
        'CboBtr0
        '
        Me.CboBtr0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBtr0.FormattingEnabled = True
        Me.CboBtr0.Location = New System.Drawing.Point(0, 3)
        Me.CboBtr0.Name = "CboBtr0"
        Me.CboBtr0.Size = New System.Drawing.Size(450, 21)
        Me.CboBtr0.TabIndex = 28
        Me.CboBtr0.Tag = "0"
        '
        'CboBint0
        '
        Me.CboBint0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBint0.FormattingEnabled = True
        Me.CboBint0.Items.AddRange(New Object() {"Ambiente riscaldato", "Ambiente non riscaldato", "Ambiente esterno", "Terreno"})
        Me.CboBint0.Location = New System.Drawing.Point(6, 6)
        Me.CboBint0.Name = "CboBint0"
        Me.CboBint0.Size = New System.Drawing.Size(450, 21)
        Me.CboBint0.TabIndex = 0
        Me.CboBint0.Tag = "0"
        '
        'TpgAmb2
        '
        Me.TpgAmb2.Controls.Add(Me.PnlTUR1)
        Me.TpgAmb2.Controls.Add(Me.PnlBtr1)
        Me.TpgAmb2.Controls.Add(Me.CboBint1)
        Me.TpgAmb2.Location = New System.Drawing.Point(4, 22)
        Me.TpgAmb2.Name = "TpgAmb2"
        Me.TpgAmb2.Padding = New System.Windows.Forms.Padding(3)
        Me.TpgAmb2.Size = New System.Drawing.Size(462, 162)
        Me.TpgAmb2.TabIndex = 1
        Me.TpgAmb2.Text = "Ambiente 2"
        Me.TpgAmb2.UseVisualStyleBackColor = True
        '
        'PnlTUR1
        '
        Me.PnlTUR1.Controls.Add(Me.TxtT1)
        Me.PnlTUR1.Controls.Add(Me.Label49)
        Me.PnlTUR1.Controls.Add(Me.Label47)
        Me.PnlTUR1.Controls.Add(Me.Label50)
        Me.PnlTUR1.Controls.Add(Me.TxtUr1)
        Me.PnlTUR1.Controls.Add(Me.Label48)
        Me.PnlTUR1.Location = New System.Drawing.Point(6, 96)
        Me.PnlTUR1.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlTUR1.Name = "PnlTUR1"
        Me.PnlTUR1.Size = New System.Drawing.Size(235, 55)
        Me.PnlTUR1.TabIndex = 38
        '
        'TxtT1
        '
        Me.TxtT1.Location = New System.Drawing.Point(123, 7)
        Me.TxtT1.Name = "TxtT1"
        Me.TxtT1.Size = New System.Drawing.Size(50, 20)
        Me.TxtT1.TabIndex = 21
        Me.TxtT1.Tag = "1"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(179, 37)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(15, 13)
        Me.Label49.TabIndex = 25
        Me.Label49.Text = "%"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(50, 11)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(67, 13)
        Me.Label47.TabIndex = 20
        Me.Label47.Text = "Temperatura"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(179, 11)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(18, 13)
        Me.Label50.TabIndex = 22
        Me.Label50.Text = "°C"
        '
        'TxtUr1
        '
        Me.TxtUr1.Location = New System.Drawing.Point(123, 33)
        Me.TxtUr1.Name = "TxtUr1"
        Me.TxtUr1.Size = New System.Drawing.Size(50, 20)
        Me.TxtUr1.TabIndex = 24
        Me.TxtUr1.Tag = "1"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(38, 37)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(79, 13)
        Me.Label48.TabIndex = 23
        Me.Label48.Text = "Umidità relativa"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PnlBtr1
        '
        Me.PnlBtr1.Controls.Add(Me.Label18)
        Me.PnlBtr1.Controls.Add(Me.Label82)
        Me.PnlBtr1.Controls.Add(Me.BtnInfoBtr1)
        Me.PnlBtr1.Controls.Add(Me.CboBtr1)
        Me.PnlBtr1.Controls.Add(Me.TxtBtr1)
        Me.PnlBtr1.Location = New System.Drawing.Point(6, 33)
        Me.PnlBtr1.Name = "PnlBtr1"
        Me.PnlBtr1.Size = New System.Drawing.Size(456, 59)
        Me.PnlBtr1.TabIndex = 36
        Me.PnlBtr1.Tag = "1"
        Me.PnlBtr1.Visible = False
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(106, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 12)
        Me.Label18.TabIndex = 84
        Me.Label18.Text = "tr"
        '
        'Label82
        '
        Me.Label82.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(98, 34)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(13, 13)
        Me.Label82.TabIndex = 83
        Me.Label82.Text = "b"
        '
        'BtnInfoBtr1
        '
        Me.BtnInfoBtr1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInfoBtr1.BackColor = System.Drawing.Color.White
        Me.BtnInfoBtr1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnInfoBtr1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoBtr1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoBtr1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnInfoBtr1.Image = CType(resources.GetObject("BtnInfoBtr1.Image"), System.Drawing.Image)
        Me.BtnInfoBtr1.Location = New System.Drawing.Point(185, 24)
        Me.BtnInfoBtr1.Name = "BtnInfoBtr1"
        Me.BtnInfoBtr1.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfoBtr1.TabIndex = 48
        Me.BtnInfoBtr1.UseVisualStyleBackColor = False
        '
        'CboBtr1
        '
        Me.CboBtr1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBtr1.FormattingEnabled = True
        Me.CboBtr1.Location = New System.Drawing.Point(0, 3)
        Me.CboBtr1.Name = "CboBtr1"
        Me.CboBtr1.Size = New System.Drawing.Size(450, 21)
        Me.CboBtr1.TabIndex = 28
        Me.CboBtr1.Tag = "1"
        '
        'TxtBtr1
        '
        Me.TxtBtr1.Location = New System.Drawing.Point(123, 31)
        Me.TxtBtr1.Name = "TxtBtr1"
        Me.TxtBtr1.Size = New System.Drawing.Size(50, 20)
        Me.TxtBtr1.TabIndex = 27
        Me.TxtBtr1.Tag = "1"
        '
        'CboBint1
        '
        Me.CboBint1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBint1.FormattingEnabled = True
        Me.CboBint1.Items.AddRange(New Object() {"Ambiente riscaldato", "Ambiente non riscaldato", "Ambiente esterno", "Terreno"})
        Me.CboBint1.Location = New System.Drawing.Point(6, 6)
        Me.CboBint1.Name = "CboBint1"
        Me.CboBint1.Size = New System.Drawing.Size(450, 21)
        Me.CboBint1.TabIndex = 35
        Me.CboBint1.Tag = "1"
        '
        'TpgAmb3
        '
        Me.TpgAmb3.Controls.Add(Me.PnlTUR2)
        Me.TpgAmb3.Controls.Add(Me.PnlBtr2)
        Me.TpgAmb3.Controls.Add(Me.CboBint2)
        Me.TpgAmb3.Location = New System.Drawing.Point(4, 22)
        Me.TpgAmb3.Name = "TpgAmb3"
        Me.TpgAmb3.Padding = New System.Windows.Forms.Padding(3)
        Me.TpgAmb3.Size = New System.Drawing.Size(462, 162)
        Me.TpgAmb3.TabIndex = 2
        Me.TpgAmb3.Text = "Ambiente 3"
        Me.TpgAmb3.UseVisualStyleBackColor = True
        '
        'PnlTUR2
        '
        Me.PnlTUR2.Controls.Add(Me.TxtT2)
        Me.PnlTUR2.Controls.Add(Me.Label57)
        Me.PnlTUR2.Controls.Add(Me.Label51)
        Me.PnlTUR2.Controls.Add(Me.Label58)
        Me.PnlTUR2.Controls.Add(Me.TxtUr2)
        Me.PnlTUR2.Controls.Add(Me.Label56)
        Me.PnlTUR2.Location = New System.Drawing.Point(6, 97)
        Me.PnlTUR2.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlTUR2.Name = "PnlTUR2"
        Me.PnlTUR2.Size = New System.Drawing.Size(218, 55)
        Me.PnlTUR2.TabIndex = 38
        '
        'TxtT2
        '
        Me.TxtT2.Location = New System.Drawing.Point(123, 6)
        Me.TxtT2.Name = "TxtT2"
        Me.TxtT2.Size = New System.Drawing.Size(50, 20)
        Me.TxtT2.TabIndex = 21
        Me.TxtT2.Tag = "2"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(179, 36)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(15, 13)
        Me.Label57.TabIndex = 25
        Me.Label57.Text = "%"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(50, 10)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(67, 13)
        Me.Label51.TabIndex = 20
        Me.Label51.Text = "Temperatura"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(179, 10)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(18, 13)
        Me.Label58.TabIndex = 22
        Me.Label58.Text = "°C"
        '
        'TxtUr2
        '
        Me.TxtUr2.Location = New System.Drawing.Point(123, 32)
        Me.TxtUr2.Name = "TxtUr2"
        Me.TxtUr2.Size = New System.Drawing.Size(50, 20)
        Me.TxtUr2.TabIndex = 24
        Me.TxtUr2.Tag = "2"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(38, 36)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(79, 13)
        Me.Label56.TabIndex = 23
        Me.Label56.Text = "Umidità relativa"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PnlBtr2
        '
        Me.PnlBtr2.Controls.Add(Me.Label19)
        Me.PnlBtr2.Controls.Add(Me.Label83)
        Me.PnlBtr2.Controls.Add(Me.BtnInfoBtr2)
        Me.PnlBtr2.Controls.Add(Me.CboBtr2)
        Me.PnlBtr2.Controls.Add(Me.TxtBtr2)
        Me.PnlBtr2.Location = New System.Drawing.Point(6, 33)
        Me.PnlBtr2.Name = "PnlBtr2"
        Me.PnlBtr2.Size = New System.Drawing.Size(456, 59)
        Me.PnlBtr2.TabIndex = 36
        Me.PnlBtr2.Tag = "2"
        Me.PnlBtr2.Visible = False
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(106, 39)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 12)
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "tr"
        '
        'Label83
        '
        Me.Label83.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(98, 34)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(13, 13)
        Me.Label83.TabIndex = 83
        Me.Label83.Text = "b"
        '
        'BtnInfoBtr2
        '
        Me.BtnInfoBtr2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInfoBtr2.BackColor = System.Drawing.Color.White
        Me.BtnInfoBtr2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnInfoBtr2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoBtr2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoBtr2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnInfoBtr2.Image = CType(resources.GetObject("BtnInfoBtr2.Image"), System.Drawing.Image)
        Me.BtnInfoBtr2.Location = New System.Drawing.Point(185, 24)
        Me.BtnInfoBtr2.Name = "BtnInfoBtr2"
        Me.BtnInfoBtr2.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfoBtr2.TabIndex = 48
        Me.BtnInfoBtr2.UseVisualStyleBackColor = False
        '
        'CboBtr2
        '
        Me.CboBtr2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBtr2.FormattingEnabled = True
        Me.CboBtr2.Location = New System.Drawing.Point(0, 3)
        Me.CboBtr2.Name = "CboBtr2"
        Me.CboBtr2.Size = New System.Drawing.Size(450, 21)
        Me.CboBtr2.TabIndex = 28
        Me.CboBtr2.Tag = "2"
        '
        'TxtBtr2
        '
        Me.TxtBtr2.Location = New System.Drawing.Point(123, 31)
        Me.TxtBtr2.Name = "TxtBtr2"
        Me.TxtBtr2.Size = New System.Drawing.Size(50, 20)
        Me.TxtBtr2.TabIndex = 27
        Me.TxtBtr2.Tag = "2"
        '
        'CboBint2
        '
        Me.CboBint2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBint2.FormattingEnabled = True
        Me.CboBint2.Items.AddRange(New Object() {"Ambiente riscaldato", "Ambiente non riscaldato", "Ambiente esterno", "Terreno"})
        Me.CboBint2.Location = New System.Drawing.Point(6, 6)
        Me.CboBint2.Name = "CboBint2"
        Me.CboBint2.Size = New System.Drawing.Size(450, 21)
        Me.CboBint2.TabIndex = 35
        Me.CboBint2.Tag = "2"
        '
        'TpgAmb4
        '
        Me.TpgAmb4.Controls.Add(Me.PnlBtr3)
        Me.TpgAmb4.Controls.Add(Me.CboBint3)
        Me.TpgAmb4.Controls.Add(Me.PnlTUR3)
        Me.TpgAmb4.Location = New System.Drawing.Point(4, 22)
        Me.TpgAmb4.Name = "TpgAmb4"
        Me.TpgAmb4.Padding = New System.Windows.Forms.Padding(3)
        Me.TpgAmb4.Size = New System.Drawing.Size(462, 162)
        Me.TpgAmb4.TabIndex = 3
        Me.TpgAmb4.Text = "Ambiente 4"
        Me.TpgAmb4.UseVisualStyleBackColor = True
        '
        'PnlBtr3
        '
        Me.PnlBtr3.Controls.Add(Me.Label20)
        Me.PnlBtr3.Controls.Add(Me.Label84)
        Me.PnlBtr3.Controls.Add(Me.BtnInfoBtr3)
        Me.PnlBtr3.Controls.Add(Me.CboBtr3)
        Me.PnlBtr3.Controls.Add(Me.TxtBtr3)
        Me.PnlBtr3.Location = New System.Drawing.Point(6, 33)
        Me.PnlBtr3.Name = "PnlBtr3"
        Me.PnlBtr3.Size = New System.Drawing.Size(456, 59)
        Me.PnlBtr3.TabIndex = 36
        Me.PnlBtr3.Tag = "3"
        Me.PnlBtr3.Visible = False
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(106, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 12)
        Me.Label20.TabIndex = 84
        Me.Label20.Text = "tr"
        '
        'Label84
        '
        Me.Label84.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(98, 34)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(13, 13)
        Me.Label84.TabIndex = 83
        Me.Label84.Text = "b"
        '
        'BtnInfoBtr3
        '
        Me.BtnInfoBtr3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInfoBtr3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnInfoBtr3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoBtr3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoBtr3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnInfoBtr3.Image = CType(resources.GetObject("BtnInfoBtr3.Image"), System.Drawing.Image)
        Me.BtnInfoBtr3.Location = New System.Drawing.Point(185, 24)
        Me.BtnInfoBtr3.Name = "BtnInfoBtr3"
        Me.BtnInfoBtr3.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfoBtr3.TabIndex = 48
        Me.BtnInfoBtr3.UseVisualStyleBackColor = True
        '
        'CboBtr3
        '
        Me.CboBtr3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBtr3.FormattingEnabled = True
        Me.CboBtr3.Location = New System.Drawing.Point(0, 3)
        Me.CboBtr3.Name = "CboBtr3"
        Me.CboBtr3.Size = New System.Drawing.Size(450, 21)
        Me.CboBtr3.TabIndex = 28
        Me.CboBtr3.Tag = "3"
        '
        'TxtBtr3
        '
        Me.TxtBtr3.Location = New System.Drawing.Point(123, 31)
        Me.TxtBtr3.Name = "TxtBtr3"
        Me.TxtBtr3.Size = New System.Drawing.Size(50, 20)
        Me.TxtBtr3.TabIndex = 27
        Me.TxtBtr3.Tag = "3"
        '
        'CboBint3
        '
        Me.CboBint3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBint3.FormattingEnabled = True
        Me.CboBint3.Items.AddRange(New Object() {"Ambiente riscaldato", "Ambiente non riscaldato", "Ambiente esterno", "Terreno"})
        Me.CboBint3.Location = New System.Drawing.Point(6, 6)
        Me.CboBint3.Name = "CboBint3"
        Me.CboBint3.Size = New System.Drawing.Size(450, 21)
        Me.CboBint3.TabIndex = 35
        Me.CboBint3.Tag = "3"
        '
        'PnlTUR3
        '
        Me.PnlTUR3.Controls.Add(Me.TxtT3)
        Me.PnlTUR3.Controls.Add(Me.Label59)
        Me.PnlTUR3.Controls.Add(Me.Label61)
        Me.PnlTUR3.Controls.Add(Me.TxtUr3)
        Me.PnlTUR3.Controls.Add(Me.Label62)
        Me.PnlTUR3.Controls.Add(Me.Label60)
        Me.PnlTUR3.Location = New System.Drawing.Point(6, 97)
        Me.PnlTUR3.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlTUR3.Name = "PnlTUR3"
        Me.PnlTUR3.Size = New System.Drawing.Size(218, 57)
        Me.PnlTUR3.TabIndex = 37
        '
        'TxtT3
        '
        Me.TxtT3.Location = New System.Drawing.Point(123, 6)
        Me.TxtT3.Name = "TxtT3"
        Me.TxtT3.Size = New System.Drawing.Size(50, 20)
        Me.TxtT3.TabIndex = 21
        Me.TxtT3.Tag = "3"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(50, 10)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(67, 13)
        Me.Label59.TabIndex = 20
        Me.Label59.Text = "Temperatura"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(179, 36)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(15, 13)
        Me.Label61.TabIndex = 25
        Me.Label61.Text = "%"
        '
        'TxtUr3
        '
        Me.TxtUr3.Location = New System.Drawing.Point(123, 32)
        Me.TxtUr3.Name = "TxtUr3"
        Me.TxtUr3.Size = New System.Drawing.Size(50, 20)
        Me.TxtUr3.TabIndex = 24
        Me.TxtUr3.Tag = "3"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(179, 10)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(18, 13)
        Me.Label62.TabIndex = 22
        Me.Label62.Text = "°C"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(38, 36)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(79, 13)
        Me.Label60.TabIndex = 23
        Me.Label60.Text = "Umidità relativa"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkBcondDef
        '
        Me.ChkBcondDef.AutoSize = True
        Me.ChkBcondDef.Location = New System.Drawing.Point(11, 9)
        Me.ChkBcondDef.Name = "ChkBcondDef"
        Me.ChkBcondDef.Size = New System.Drawing.Size(202, 17)
        Me.ChkBcondDef.TabIndex = 39
        Me.ChkBcondDef.Text = "Condizioni esterne e interne di default"
        Me.ChkBcondDef.UseVisualStyleBackColor = True
        '
        'GrpEst
        '
        Me.GrpEst.Controls.Add(Me.Label6)
        Me.GrpEst.Controls.Add(Me.TxtURest)
        Me.GrpEst.Controls.Add(Me.Label4)
        Me.GrpEst.Controls.Add(Me.TxtTest)
        Me.GrpEst.Controls.Add(Me.Label8)
        Me.GrpEst.Controls.Add(Me.Label7)
        Me.GrpEst.Controls.Add(Me.Label5)
        Me.GrpEst.Controls.Add(Me.CboMese)
        Me.GrpEst.Location = New System.Drawing.Point(11, 32)
        Me.GrpEst.Name = "GrpEst"
        Me.GrpEst.Size = New System.Drawing.Size(240, 173)
        Me.GrpEst.TabIndex = 33
        Me.GrpEst.TabStop = False
        Me.GrpEst.Text = "Condizioni esterne"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(56, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Temperatura"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtURest
        '
        Me.TxtURest.Location = New System.Drawing.Point(129, 109)
        Me.TxtURest.Name = "TxtURest"
        Me.TxtURest.Size = New System.Drawing.Size(50, 20)
        Me.TxtURest.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Valori da dati climatici"
        '
        'TxtTest
        '
        Me.TxtTest.Location = New System.Drawing.Point(129, 83)
        Me.TxtTest.Name = "TxtTest"
        Me.TxtTest.Size = New System.Drawing.Size(50, 20)
        Me.TxtTest.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(44, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Umidità relativa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(185, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "%"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(185, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "°C"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CboMese
        '
        Me.CboMese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMese.FormattingEnabled = True
        Me.CboMese.Items.AddRange(New Object() {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre", "Di progetto"})
        Me.CboMese.Location = New System.Drawing.Point(129, 34)
        Me.CboMese.Name = "CboMese"
        Me.CboMese.Size = New System.Drawing.Size(85, 21)
        Me.CboMese.TabIndex = 1
        '
        'TbpTerra
        '
        Me.TbpTerra.Controls.Add(Me.GrpMuro1)
        Me.TbpTerra.Controls.Add(Me.GrpMuro0)
        Me.TbpTerra.Controls.Add(Me.GroupBox5)
        Me.TbpTerra.Controls.Add(Me.GrpPav)
        Me.TbpTerra.Location = New System.Drawing.Point(4, 22)
        Me.TbpTerra.Name = "TbpTerra"
        Me.TbpTerra.Size = New System.Drawing.Size(1150, 245)
        Me.TbpTerra.TabIndex = 4
        Me.TbpTerra.Text = "Controterra"
        Me.TbpTerra.UseVisualStyleBackColor = True
        '
        'GrpMuro1
        '
        Me.GrpMuro1.Controls.Add(Me.Label54)
        Me.GrpMuro1.Controls.Add(Me.Label67)
        Me.GrpMuro1.Controls.Add(Me.LblDw1)
        Me.GrpMuro1.Controls.Add(Me.Label71)
        Me.GrpMuro1.Controls.Add(Me.Label72)
        Me.GrpMuro1.Controls.Add(Me.LblUbw1)
        Me.GrpMuro1.Controls.Add(Me.Label66)
        Me.GrpMuro1.Controls.Add(Me.PnlMuro1)
        Me.GrpMuro1.Location = New System.Drawing.Point(766, 12)
        Me.GrpMuro1.Name = "GrpMuro1"
        Me.GrpMuro1.Size = New System.Drawing.Size(261, 195)
        Me.GrpMuro1.TabIndex = 55
        Me.GrpMuro1.TabStop = False
        Me.GrpMuro1.Text = "Parete superiore"
        '
        'Label54
        '
        Me.Label54.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(60, 160)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(18, 12)
        Me.Label54.TabIndex = 84
        Me.Label54.Text = "bw"
        '
        'Label67
        '
        Me.Label67.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(50, 155)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(15, 13)
        Me.Label67.TabIndex = 83
        Me.Label67.Text = "U"
        '
        'LblDw1
        '
        Me.LblDw1.BackColor = System.Drawing.SystemColors.Control
        Me.LblDw1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDw1.Location = New System.Drawing.Point(84, 118)
        Me.LblDw1.Name = "LblDw1"
        Me.LblDw1.Size = New System.Drawing.Size(50, 20)
        Me.LblDw1.TabIndex = 62
        Me.LblDw1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(16, 115)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(62, 26)
        Me.Label71.TabIndex = 60
        Me.Label71.Text = "Spessore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equivalente"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(140, 122)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(15, 13)
        Me.Label72.TabIndex = 61
        Me.Label72.Text = "m"
        '
        'LblUbw1
        '
        Me.LblUbw1.BackColor = System.Drawing.SystemColors.Control
        Me.LblUbw1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUbw1.Location = New System.Drawing.Point(84, 151)
        Me.LblUbw1.Name = "LblUbw1"
        Me.LblUbw1.Size = New System.Drawing.Size(50, 20)
        Me.LblUbw1.TabIndex = 50
        Me.LblUbw1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(140, 156)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 13)
        Me.Label66.TabIndex = 44
        Me.Label66.Text = "W/m²K"
        '
        'PnlMuro1
        '
        Me.PnlMuro1.Controls.Add(Me.PictureBox1)
        Me.PnlMuro1.Controls.Add(Me.TxtZ1)
        Me.PnlMuro1.Controls.Add(Me.Label65)
        Me.PnlMuro1.Controls.Add(Me.Label63)
        Me.PnlMuro1.Location = New System.Drawing.Point(9, 12)
        Me.PnlMuro1.Name = "PnlMuro1"
        Me.PnlMuro1.Size = New System.Drawing.Size(243, 100)
        Me.PnlMuro1.TabIndex = 65
        Me.PnlMuro1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.terreno
        Me.PictureBox1.Location = New System.Drawing.Point(152, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(86, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 64
        Me.PictureBox1.TabStop = False
        '
        'TxtZ1
        '
        Me.TxtZ1.Location = New System.Drawing.Point(75, 42)
        Me.TxtZ1.Name = "TxtZ1"
        Me.TxtZ1.Size = New System.Drawing.Size(50, 20)
        Me.TxtZ1.TabIndex = 59
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(2, 25)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(67, 54)
        Me.Label65.TabIndex = 63
        Me.Label65.Text = "Profondità sotto il livello" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del terreno"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(131, 46)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(15, 13)
        Me.Label63.TabIndex = 58
        Me.Label63.Text = "m"
        '
        'GrpMuro0
        '
        Me.GrpMuro0.Controls.Add(Me.Label53)
        Me.GrpMuro0.Controls.Add(Me.Label80)
        Me.GrpMuro0.Controls.Add(Me.LblDw)
        Me.GrpMuro0.Controls.Add(Me.Label68)
        Me.GrpMuro0.Controls.Add(Me.Label69)
        Me.GrpMuro0.Controls.Add(Me.LblUbw)
        Me.GrpMuro0.Controls.Add(Me.Label52)
        Me.GrpMuro0.Controls.Add(Me.PnlMuro0)
        Me.GrpMuro0.Location = New System.Drawing.Point(497, 12)
        Me.GrpMuro0.Name = "GrpMuro0"
        Me.GrpMuro0.Size = New System.Drawing.Size(261, 195)
        Me.GrpMuro0.TabIndex = 54
        Me.GrpMuro0.TabStop = False
        Me.GrpMuro0.Text = "Parete inferiore"
        '
        'Label53
        '
        Me.Label53.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(64, 160)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(18, 12)
        Me.Label53.TabIndex = 82
        Me.Label53.Text = "bw"
        '
        'Label80
        '
        Me.Label80.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(54, 155)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(15, 13)
        Me.Label80.TabIndex = 81
        Me.Label80.Text = "U"
        '
        'LblDw
        '
        Me.LblDw.BackColor = System.Drawing.SystemColors.Control
        Me.LblDw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDw.Location = New System.Drawing.Point(88, 118)
        Me.LblDw.Name = "LblDw"
        Me.LblDw.Size = New System.Drawing.Size(50, 20)
        Me.LblDw.TabIndex = 62
        Me.LblDw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(20, 115)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(62, 26)
        Me.Label68.TabIndex = 60
        Me.Label68.Text = "Spessore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equivalente"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(144, 122)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(15, 13)
        Me.Label69.TabIndex = 61
        Me.Label69.Text = "m"
        '
        'LblUbw
        '
        Me.LblUbw.BackColor = System.Drawing.SystemColors.Control
        Me.LblUbw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUbw.Location = New System.Drawing.Point(88, 152)
        Me.LblUbw.Name = "LblUbw"
        Me.LblUbw.Size = New System.Drawing.Size(50, 20)
        Me.LblUbw.TabIndex = 50
        Me.LblUbw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(144, 156)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(41, 13)
        Me.Label52.TabIndex = 44
        Me.Label52.Text = "W/m²K"
        '
        'PnlMuro0
        '
        Me.PnlMuro0.Controls.Add(Me.PicMuro0)
        Me.PnlMuro0.Controls.Add(Me.TxtZ)
        Me.PnlMuro0.Controls.Add(Me.Label30)
        Me.PnlMuro0.Controls.Add(Me.Label33)
        Me.PnlMuro0.Location = New System.Drawing.Point(9, 12)
        Me.PnlMuro0.Name = "PnlMuro0"
        Me.PnlMuro0.Size = New System.Drawing.Size(243, 100)
        Me.PnlMuro0.TabIndex = 63
        Me.PnlMuro0.Visible = False
        '
        'PicMuro0
        '
        Me.PicMuro0.Image = My.Resources.Resources.terreno
        Me.PicMuro0.Location = New System.Drawing.Point(153, 0)
        Me.PicMuro0.Name = "PicMuro0"
        Me.PicMuro0.Size = New System.Drawing.Size(86, 100)
        Me.PicMuro0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicMuro0.TabIndex = 56
        Me.PicMuro0.TabStop = False
        '
        'TxtZ
        '
        Me.TxtZ.Location = New System.Drawing.Point(79, 42)
        Me.TxtZ.Name = "TxtZ"
        Me.TxtZ.Size = New System.Drawing.Size(50, 20)
        Me.TxtZ.TabIndex = 59
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(135, 46)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 13)
        Me.Label30.TabIndex = 58
        Me.Label30.Text = "m"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(6, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(67, 54)
        Me.Label33.TabIndex = 57
        Me.Label33.Text = "Profondità sotto il livello" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del terreno"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LblMuG)
        Me.GroupBox5.Controls.Add(Me.LblLambdaG)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.CboTerreno)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(243, 195)
        Me.GroupBox5.TabIndex = 53
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tipo di terreno"
        '
        'LblMuG
        '
        Me.LblMuG.BackColor = System.Drawing.SystemColors.Control
        Me.LblMuG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMuG.Location = New System.Drawing.Point(122, 129)
        Me.LblMuG.Name = "LblMuG"
        Me.LblMuG.Size = New System.Drawing.Size(50, 20)
        Me.LblMuG.TabIndex = 58
        Me.LblMuG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblLambdaG
        '
        Me.LblLambdaG.BackColor = System.Drawing.SystemColors.Control
        Me.LblLambdaG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLambdaG.Location = New System.Drawing.Point(122, 92)
        Me.LblLambdaG.Name = "LblLambdaG"
        Me.LblLambdaG.Size = New System.Drawing.Size(50, 20)
        Me.LblLambdaG.TabIndex = 57
        Me.LblLambdaG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(53, 96)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(63, 13)
        Me.Label43.TabIndex = 53
        Me.Label43.Text = "Conduttività"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(15, 126)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 26)
        Me.Label44.TabIndex = 55
        Me.Label44.Text = "Fattore di resistenza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al vapore"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(178, 96)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(38, 13)
        Me.Label45.TabIndex = 54
        Me.Label45.Text = "W/mK"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CboTerreno
        '
        Me.CboTerreno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTerreno.FormattingEnabled = True
        Me.CboTerreno.Location = New System.Drawing.Point(18, 32)
        Me.CboTerreno.Name = "CboTerreno"
        Me.CboTerreno.Size = New System.Drawing.Size(210, 21)
        Me.CboTerreno.TabIndex = 52
        '
        'GrpPav
        '
        Me.GrpPav.Controls.Add(Me.Label78)
        Me.GrpPav.Controls.Add(Me.Label79)
        Me.GrpPav.Controls.Add(Me.lblD)
        Me.GrpPav.Controls.Add(Me.Label31)
        Me.GrpPav.Controls.Add(Me.Label32)
        Me.GrpPav.Controls.Add(Me.txtPerimetro)
        Me.GrpPav.Controls.Add(Me.LblUbf)
        Me.GrpPav.Controls.Add(Me.txtArea)
        Me.GrpPav.Controls.Add(Me.btnInfoC)
        Me.GrpPav.Controls.Add(Me.LblB)
        Me.GrpPav.Controls.Add(Me.Label55)
        Me.GrpPav.Controls.Add(Me.Label34)
        Me.GrpPav.Controls.Add(Me.Label35)
        Me.GrpPav.Controls.Add(Me.Label36)
        Me.GrpPav.Controls.Add(Me.Label39)
        Me.GrpPav.Controls.Add(Me.Label37)
        Me.GrpPav.Controls.Add(Me.Label38)
        Me.GrpPav.Location = New System.Drawing.Point(262, 12)
        Me.GrpPav.Name = "GrpPav"
        Me.GrpPav.Size = New System.Drawing.Size(227, 195)
        Me.GrpPav.TabIndex = 51
        Me.GrpPav.TabStop = False
        Me.GrpPav.Text = "Pavimento"
        '
        'Label78
        '
        Me.Label78.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(78, 169)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(13, 12)
        Me.Label78.TabIndex = 82
        Me.Label78.Text = "bf"
        '
        'Label79
        '
        Me.Label79.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(68, 164)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(15, 13)
        Me.Label79.TabIndex = 81
        Me.Label79.Text = "U"
        '
        'lblD
        '
        Me.lblD.BackColor = System.Drawing.SystemColors.Control
        Me.lblD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblD.Location = New System.Drawing.Point(97, 129)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(50, 20)
        Me.lblD.TabIndex = 56
        Me.lblD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(29, 126)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 26)
        Me.Label31.TabIndex = 54
        Me.Label31.Text = "Spessore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equivalente"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(153, 133)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(15, 13)
        Me.Label32.TabIndex = 55
        Me.Label32.Text = "m"
        '
        'txtPerimetro
        '
        Me.txtPerimetro.Location = New System.Drawing.Point(97, 65)
        Me.txtPerimetro.Name = "txtPerimetro"
        Me.txtPerimetro.Size = New System.Drawing.Size(50, 20)
        Me.txtPerimetro.TabIndex = 53
        '
        'LblUbf
        '
        Me.LblUbf.BackColor = System.Drawing.SystemColors.Control
        Me.LblUbf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUbf.Location = New System.Drawing.Point(97, 161)
        Me.LblUbf.Name = "LblUbf"
        Me.LblUbf.Size = New System.Drawing.Size(50, 20)
        Me.LblUbf.TabIndex = 49
        Me.LblUbf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(97, 33)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(50, 20)
        Me.txtArea.TabIndex = 52
        '
        'btnInfoC
        '
        Me.btnInfoC.BackColor = System.Drawing.Color.White
        Me.btnInfoC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnInfoC.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnInfoC.FlatAppearance.BorderSize = 0
        Me.btnInfoC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInfoC.Image = CType(resources.GetObject("btnInfoC.Image"), System.Drawing.Image)
        Me.btnInfoC.Location = New System.Drawing.Point(179, 16)
        Me.btnInfoC.Name = "btnInfoC"
        Me.btnInfoC.Size = New System.Drawing.Size(34, 34)
        Me.btnInfoC.TabIndex = 51
        Me.btnInfoC.UseVisualStyleBackColor = False
        '
        'LblB
        '
        Me.LblB.BackColor = System.Drawing.SystemColors.Control
        Me.LblB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblB.Location = New System.Drawing.Point(97, 97)
        Me.LblB.Name = "LblB"
        Me.LblB.Size = New System.Drawing.Size(50, 20)
        Me.LblB.TabIndex = 48
        Me.LblB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(153, 165)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 13)
        Me.Label55.TabIndex = 41
        Me.Label55.Text = "W/m²K"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(153, 101)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(15, 13)
        Me.Label34.TabIndex = 47
        Me.Label34.Text = "m"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(24, 94)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(67, 26)
        Me.Label35.TabIndex = 46
        Me.Label35.Text = "Dimensione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "caratteristica"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(153, 69)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(15, 13)
        Me.Label36.TabIndex = 44
        Me.Label36.Text = "m"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(62, 37)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 13)
        Me.Label39.TabIndex = 40
        Me.Label39.Text = "Area"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(40, 69)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(51, 13)
        Me.Label37.TabIndex = 43
        Me.Label37.Text = "Perimetro"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(153, 37)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(18, 13)
        Me.Label38.TabIndex = 41
        Me.Label38.Text = "m²"
        '
        'TpgRes
        '
        Me.TpgRes.Controls.Add(Me.GrdRT)
        Me.TpgRes.Location = New System.Drawing.Point(4, 22)
        Me.TpgRes.Name = "TpgRes"
        Me.TpgRes.Padding = New System.Windows.Forms.Padding(3)
        Me.TpgRes.Size = New System.Drawing.Size(1150, 245)
        Me.TpgRes.TabIndex = 5
        Me.TpgRes.Text = "Resistenza termica"
        Me.TpgRes.UseVisualStyleBackColor = True
        '
        'GrdRT
        '
        Me.GrdRT.AllowUserToAddRows = False
        Me.GrdRT.AllowUserToDeleteRows = False
        Me.GrdRT.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdRT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdRT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdRT.ColumnHeadersVisible = False
        Me.GrdRT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.GrdRT.Location = New System.Drawing.Point(13, 13)
        Me.GrdRT.Name = "GrdRT"
        Me.GrdRT.ReadOnly = True
        Me.GrdRT.RowHeadersWidth = 100
        Me.GrdRT.Size = New System.Drawing.Size(258, 226)
        Me.GrdRT.TabIndex = 57
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "s [m]"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TipMat
        '
        Me.TipMat.AutoPopDelay = 5000
        Me.TipMat.InitialDelay = 500
        Me.TipMat.ReshowDelay = 100
        '
        'BtnUndo
        '
        Me.BtnUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUndo.BackgroundImage = My.Resources.Resources.undo
        Me.BtnUndo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnUndo.Enabled = False
        Me.BtnUndo.Location = New System.Drawing.Point(944, 10)
        Me.BtnUndo.Name = "BtnUndo"
        Me.BtnUndo.Size = New System.Drawing.Size(40, 40)
        Me.BtnUndo.TabIndex = 3
        Me.TipMat.SetToolTip(Me.BtnUndo, "Undo (Ctrl+Z)")
        Me.BtnUndo.UseVisualStyleBackColor = True
        '
        'BtnRedo
        '
        Me.BtnRedo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRedo.BackgroundImage = My.Resources.Resources.redo
        Me.BtnRedo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnRedo.Enabled = False
        Me.BtnRedo.Location = New System.Drawing.Point(990, 10)
        Me.BtnRedo.Name = "BtnRedo"
        Me.BtnRedo.Size = New System.Drawing.Size(40, 40)
        Me.BtnRedo.TabIndex = 4
        Me.TipMat.SetToolTip(Me.BtnRedo, "Redo (Ctrl+Y)")
        Me.BtnRedo.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalc.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalc.BackgroundImage = My.Resources.Resources.gears
        Me.btnCalc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCalc.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCalc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalc.Location = New System.Drawing.Point(1080, 10)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCalc.Size = New System.Drawing.Size(40, 40)
        Me.btnCalc.TabIndex = 6
        Me.btnCalc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TipMat.SetToolTip(Me.btnCalc, "Calcola")
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'BtnRis
        '
        Me.BtnRis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRis.BackColor = System.Drawing.SystemColors.Control
        Me.BtnRis.BackgroundImage = My.Resources.Resources.results
        Me.BtnRis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnRis.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnRis.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnRis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnRis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRis.Location = New System.Drawing.Point(1126, 10)
        Me.BtnRis.Name = "BtnRis"
        Me.BtnRis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnRis.Size = New System.Drawing.Size(40, 40)
        Me.BtnRis.TabIndex = 5
        Me.TipMat.SetToolTip(Me.BtnRis, "Visualizza risultati")
        Me.BtnRis.UseVisualStyleBackColor = True
        Me.BtnRis.Visible = False
        '
        'btnNota
        '
        Me.btnNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNota.BackgroundImage = My.Resources.Resources.note
        Me.btnNota.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNota.Location = New System.Drawing.Point(1034, 10)
        Me.btnNota.Name = "btnNota"
        Me.btnNota.Size = New System.Drawing.Size(40, 40)
        Me.btnNota.TabIndex = 101
        Me.TipMat.SetToolTip(Me.btnNota, "Aggiungi nota")
        Me.btnNota.UseVisualStyleBackColor = True
        '
        'LblIsokorb
        '
        Me.LblIsokorb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblIsokorb.Location = New System.Drawing.Point(902, 161)
        Me.LblIsokorb.Name = "LblIsokorb"
        Me.LblIsokorb.Size = New System.Drawing.Size(261, 44)
        Me.LblIsokorb.TabIndex = 58
        Me.LblIsokorb.Text = "Attenzione! Questo tipo di elemento deve essere dimensionato correttamente con il " &
    "software ISOKORB fornito da Schoeck."
        Me.LblIsokorb.Visible = False
        '
        'ImlINA
        '
        Me.ImlINA.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImlINA.ImageSize = New System.Drawing.Size(125, 125)
        Me.ImlINA.TransparentColor = System.Drawing.Color.Transparent
        '
        'FrmDefPonte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1178, 708)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNota)
        Me.Controls.Add(Me.BtnRis)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.LblIsokorb)
        Me.Controls.Add(Me.BtnRedo)
        Me.Controls.Add(Me.BtnUndo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnZoomPiu)
        Me.Controls.Add(Me.BtnZoomMeno)
        Me.Controls.Add(Me.TxtDescrPonte)
        Me.Controls.Add(Me.TabPonte)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.PnlGraf)
        Me.KeyPreview = True
        Me.Name = "FrmDefPonte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dettaglio ponte termico"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GrdMat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpDati.ResumeLayout(False)
        Me.GrpDati.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GrdSpessOrizz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdSpessVert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CtmMat.ResumeLayout(False)
        CType(Me.PicGraf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlGraf.ResumeLayout(False)
        Me.TabPonte.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GrpCass.ResumeLayout(False)
        Me.GrpCass.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GrpSerr.ResumeLayout(False)
        Me.GrpSerr.PerformLayout()
        Me.GrpINA.ResumeLayout(False)
        Me.GrpINA.PerformLayout()
        CType(Me.PicINA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEps.ResumeLayout(False)
        Me.grpEps.PerformLayout()
        Me.PnlB.ResumeLayout(False)
        Me.PnlB.PerformLayout()
        Me.GrpFlusso.ResumeLayout(False)
        Me.GrpFlusso.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GrpCav.ResumeLayout(False)
        CType(Me.GrdCav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpRs.ResumeLayout(False)
        Me.GrpRs.PerformLayout()
        Me.PnlRsi.ResumeLayout(False)
        Me.PnlRsi.PerformLayout()
        Me.TabAmb.ResumeLayout(False)
        Me.TpgAmb1.ResumeLayout(False)
        Me.PnlTUR0.ResumeLayout(False)
        Me.PnlTUR0.PerformLayout()
        Me.PnlBtr0.ResumeLayout(False)
        Me.PnlBtr0.PerformLayout()
        Me.TpgAmb2.ResumeLayout(False)
        Me.PnlTUR1.ResumeLayout(False)
        Me.PnlTUR1.PerformLayout()
        Me.PnlBtr1.ResumeLayout(False)
        Me.PnlBtr1.PerformLayout()
        Me.TpgAmb3.ResumeLayout(False)
        Me.PnlTUR2.ResumeLayout(False)
        Me.PnlTUR2.PerformLayout()
        Me.PnlBtr2.ResumeLayout(False)
        Me.PnlBtr2.PerformLayout()
        Me.TpgAmb4.ResumeLayout(False)
        Me.PnlBtr3.ResumeLayout(False)
        Me.PnlBtr3.PerformLayout()
        Me.PnlTUR3.ResumeLayout(False)
        Me.PnlTUR3.PerformLayout()
        Me.GrpEst.ResumeLayout(False)
        Me.GrpEst.PerformLayout()
        Me.TbpTerra.ResumeLayout(False)
        Me.GrpMuro1.ResumeLayout(False)
        Me.GrpMuro1.PerformLayout()
        Me.PnlMuro1.ResumeLayout(False)
        Me.PnlMuro1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpMuro0.ResumeLayout(False)
        Me.GrpMuro0.PerformLayout()
        Me.PnlMuro0.ResumeLayout(False)
        Me.PnlMuro0.PerformLayout()
        CType(Me.PicMuro0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GrpPav.ResumeLayout(False)
        Me.GrpPav.PerformLayout()
        Me.TpgRes.ResumeLayout(False)
        CType(Me.GrdRT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

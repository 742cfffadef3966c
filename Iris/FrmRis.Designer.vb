Partial Class FrmRis
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRis))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabRis = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnExp = New System.Windows.Forms.Button()
        Me.btnVal = New System.Windows.Forms.Button()
        Me.GrpPsiLim = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.CboBiso = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.LblPsiLim = New System.Windows.Forms.Label()
        Me.picEstInt = New System.Windows.Forms.PictureBox()
        Me.PnlRis = New System.Windows.Forms.Panel()
        Me.PnlRisAgg = New System.Windows.Forms.Panel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PnlPsi = New System.Windows.Forms.Panel()
        Me.GrdPsi = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblDT = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GrdPsiDett = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PicFormula = New System.Windows.Forms.PictureBox()
        Me.GrdFlussi = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdIter = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabGraf = New System.Windows.Forms.TabControl()
        Me.tabTemp = New System.Windows.Forms.TabPage()
        Me.grpTemp = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TxtMaxTemp = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TxtMinTemp = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnZoomPiuTemp = New System.Windows.Forms.Button()
        Me.btnZoomMenoTemp = New System.Windows.Forms.Button()
        Me.grdTemp = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PnlTemp = New System.Windows.Forms.Panel()
        Me.PicTemp = New System.Windows.Forms.PictureBox()
        Me.tabTempG = New System.Windows.Forms.TabPage()
        Me.grpTempG = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtMaxTempG = New System.Windows.Forms.TextBox()
        Me.TxtMinTempG = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnZoomPiuTempG = New System.Windows.Forms.Button()
        Me.btnZoomMenoTempG = New System.Windows.Forms.Button()
        Me.grdTempG = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTempG = New System.Windows.Forms.Panel()
        Me.PicTempG = New System.Windows.Forms.PictureBox()
        Me.tabFlux = New System.Windows.Forms.TabPage()
        Me.grpFlux = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtMinFlux = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtMaxFlux = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnZoomPiuFlux = New System.Windows.Forms.Button()
        Me.btnZoomMenoFlux = New System.Windows.Forms.Button()
        Me.grdFlux = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlFlux = New System.Windows.Forms.Panel()
        Me.picFlux = New System.Windows.Forms.PictureBox()
        Me.tabUR = New System.Windows.Forms.TabPage()
        Me.grpUr = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtMaxUr = New System.Windows.Forms.TextBox()
        Me.txtMinUr = New System.Windows.Forms.TextBox()
        Me.BtnInfoSim = New System.Windows.Forms.Button()
        Me.btnZoomPiuUr = New System.Windows.Forms.Button()
        Me.btnZoomMenoUr = New System.Windows.Forms.Button()
        Me.grdUr = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlUr = New System.Windows.Forms.Panel()
        Me.picUr = New System.Windows.Forms.PictureBox()
        Me.tabErrore = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TxtMaxErr = New System.Windows.Forms.TextBox()
        Me.TxtMinErr = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.BtnZoomPiuErr = New System.Windows.Forms.Button()
        Me.BtnZoomMenoErr = New System.Windows.Forms.Button()
        Me.PnlErr = New System.Windows.Forms.Panel()
        Me.PicErr = New System.Windows.Forms.PictureBox()
        Me.GrdErr = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabTempSup = New System.Windows.Forms.TabPage()
        Me.grpTempSup = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtMinTempSup = New System.Windows.Forms.TextBox()
        Me.TxtMaxTempSup = New System.Windows.Forms.TextBox()
        Me.PicBordi = New System.Windows.Forms.PictureBox()
        Me.ChrTempSup = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GrdTempSup = New System.Windows.Forms.DataGridView()
        Me.tipVal = New System.Windows.Forms.ToolTip(Me.components)
        Me.TtpGrafico = New System.Windows.Forms.ToolTip(Me.components)
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colFluxPar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFluxSol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTmin = New System.Windows.Forms.Label()
        Me.LblTsupMin100 = New System.Windows.Forms.Label()
        Me.lblConfrTmin100 = New System.Windows.Forms.Label()
        Me.LblTsupMin80 = New System.Windows.Forms.Label()
        Me.lblTmin80 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblConfrTmin80 = New System.Windows.Forms.Label()
        Me.lblTmin100 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblUm = New System.Windows.Forms.Label()
        Me.lblRm = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPsiInt = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblPsiEst = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblUxAe = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblFlussoEst = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblL2D = New System.Windows.Forms.Label()
        Me.lblUxAi = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TabRis.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GrpPsiLim.SuspendLayout()
        CType(Me.picEstInt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlRis.SuspendLayout()
        Me.PnlRisAgg.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PnlPsi.SuspendLayout()
        CType(Me.GrdPsi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GrdPsiDett, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdFlussi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdIter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGraf.SuspendLayout()
        Me.tabTemp.SuspendLayout()
        Me.grpTemp.SuspendLayout()
        CType(Me.grdTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTemp.SuspendLayout()
        CType(Me.PicTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTempG.SuspendLayout()
        Me.grpTempG.SuspendLayout()
        CType(Me.grdTempG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTempG.SuspendLayout()
        CType(Me.PicTempG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFlux.SuspendLayout()
        Me.grpFlux.SuspendLayout()
        CType(Me.grdFlux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFlux.SuspendLayout()
        CType(Me.picFlux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabUR.SuspendLayout()
        Me.grpUr.SuspendLayout()
        CType(Me.grdUr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUr.SuspendLayout()
        CType(Me.picUr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabErrore.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlErr.SuspendLayout()
        CType(Me.PicErr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdErr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTempSup.SuspendLayout()
        Me.grpTempSup.SuspendLayout()
        CType(Me.PicBordi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChrTempSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdTempSup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabRis
        '
        Me.TabRis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabRis.Controls.Add(Me.TabPage1)
        Me.TabRis.Controls.Add(Me.TabPage2)
        Me.TabRis.Location = New System.Drawing.Point(783, 5)
        Me.TabRis.Name = "TabRis"
        Me.TabRis.SelectedIndex = 0
        Me.TabRis.Size = New System.Drawing.Size(376, 904)
        Me.TabRis.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.BtnExp)
        Me.TabPage1.Controls.Add(Me.btnVal)
        Me.TabPage1.Controls.Add(Me.GrpPsiLim)
        Me.TabPage1.Controls.Add(Me.picEstInt)
        Me.TabPage1.Controls.Add(Me.PnlRisAgg)
        Me.TabPage1.Controls.Add(Me.PnlRis)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(368, 878)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Principali risultati del calcolo"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'BtnExp
        '
        Me.BtnExp.Location = New System.Drawing.Point(13, 696)
        Me.BtnExp.Name = "BtnExp"
        Me.BtnExp.Size = New System.Drawing.Size(80, 40)
        Me.BtnExp.TabIndex = 99
        Me.BtnExp.Text = "Esporta XML"
        Me.BtnExp.UseVisualStyleBackColor = True
        '
        'btnVal
        '
        Me.btnVal.Location = New System.Drawing.Point(14, 696)
        Me.btnVal.Name = "btnVal"
        Me.btnVal.Size = New System.Drawing.Size(80, 40)
        Me.btnVal.TabIndex = 98
        Me.btnVal.Text = "Visualizza validazione"
        Me.btnVal.UseVisualStyleBackColor = True
        Me.btnVal.Visible = False
        '
        'GrpPsiLim
        '
        Me.GrpPsiLim.Controls.Add(Me.Label43)
        Me.GrpPsiLim.Controls.Add(Me.Label50)
        Me.GrpPsiLim.Controls.Add(Me.Label49)
        Me.GrpPsiLim.Controls.Add(Me.CboBiso)
        Me.GrpPsiLim.Controls.Add(Me.Label33)
        Me.GrpPsiLim.Controls.Add(Me.LblPsiLim)
        Me.GrpPsiLim.Location = New System.Drawing.Point(130, 700)
        Me.GrpPsiLim.Name = "GrpPsiLim"
        Me.GrpPsiLim.Size = New System.Drawing.Size(227, 89)
        Me.GrpPsiLim.TabIndex = 129
        Me.GrpPsiLim.TabStop = False
        Me.GrpPsiLim.Text = "Trasmittanza lineare esterna per il calcolo della trasmittanza media limite"
        Me.GrpPsiLim.Visible = False
        '
        'Label43
        '
        Me.Label43.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(92, 68)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(18, 12)
        Me.Label43.TabIndex = 139
        Me.Label43.Text = "tab"
        '
        'Label50
        '
        Me.Label50.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(82, 64)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(15, 13)
        Me.Label50.TabIndex = 138
        Me.Label50.Text = "Ψ"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(7, 35)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(109, 13)
        Me.Label49.TabIndex = 129
        Me.Label49.Text = "Posizione dell'isolante"
        '
        'CboBiso
        '
        Me.CboBiso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBiso.FormattingEnabled = True
        Me.CboBiso.Items.AddRange(New Object() {"sul lato esterno", "sul lato interno", "in intercapedine"})
        Me.CboBiso.Location = New System.Drawing.Point(116, 32)
        Me.CboBiso.Name = "CboBiso"
        Me.CboBiso.Size = New System.Drawing.Size(100, 21)
        Me.CboBiso.TabIndex = 128
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(172, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(38, 13)
        Me.Label33.TabIndex = 127
        Me.Label33.Text = "W/mK"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPsiLim
        '
        Me.LblPsiLim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPsiLim.Location = New System.Drawing.Point(116, 60)
        Me.LblPsiLim.Name = "LblPsiLim"
        Me.LblPsiLim.Size = New System.Drawing.Size(50, 20)
        Me.LblPsiLim.TabIndex = 126
        Me.LblPsiLim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picEstInt
        '
        Me.picEstInt.Location = New System.Drawing.Point(13, 355)
        Me.picEstInt.Name = "picEstInt"
        Me.picEstInt.Size = New System.Drawing.Size(344, 333)
        Me.picEstInt.TabIndex = 84
        Me.picEstInt.TabStop = False
        '
        'PnlRis
        '
        Me.PnlRis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlRis.Controls.Add(Me.GroupBox6)
        Me.PnlRis.Location = New System.Drawing.Point(4, 3)
        Me.PnlRis.Name = "PnlRis"
        Me.PnlRis.Size = New System.Drawing.Size(361, 216)
        Me.PnlRis.TabIndex = 102
        '
        'PnlRisAgg
        '
        Me.PnlRisAgg.Controls.Add(Me.GroupBox5)
        Me.PnlRisAgg.Location = New System.Drawing.Point(4, 3)
        Me.PnlRisAgg.Name = "PnlRisAgg"
        Me.PnlRisAgg.Size = New System.Drawing.Size(361, 124)
        Me.PnlRisAgg.TabIndex = 125
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.PnlPsi)
        Me.TabPage2.Controls.Add(Me.GrdFlussi)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(368, 878)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dettaglio risultati"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PnlPsi
        '
        Me.PnlPsi.Controls.Add(Me.GrdPsi)
        Me.PnlPsi.Controls.Add(Me.GroupBox2)
        Me.PnlPsi.Location = New System.Drawing.Point(0, 132)
        Me.PnlPsi.Name = "PnlPsi"
        Me.PnlPsi.Size = New System.Drawing.Size(363, 396)
        Me.PnlPsi.TabIndex = 109
        '
        'GrdPsi
        '
        Me.GrdPsi.AllowUserToAddRows = False
        Me.GrdPsi.AllowUserToDeleteRows = False
        Me.GrdPsi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdPsi.ColumnHeadersHeight = 35
        Me.GrdPsi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdPsi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.Format = "N3"
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPsi.DefaultCellStyle = DataGridViewCellStyle1
        Me.GrdPsi.Location = New System.Drawing.Point(13, 10)
        Me.GrdPsi.Name = "GrdPsi"
        Me.GrdPsi.ReadOnly = True
        Me.GrdPsi.RowHeadersWidth = 101
        Me.GrdPsi.Size = New System.Drawing.Size(333, 103)
        Me.GrdPsi.TabIndex = 97
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.LblDT)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.GrdPsiDett)
        Me.GroupBox2.Controls.Add(Me.PicFormula)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 126)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 267)
        Me.GroupBox2.TabIndex = 107
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dettagli calcolo Ψ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(303, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = "°C"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDT
        '
        Me.LblDT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDT.Location = New System.Drawing.Point(247, 34)
        Me.LblDT.Name = "LblDT"
        Me.LblDT.Size = New System.Drawing.Size(50, 20)
        Me.LblDT.TabIndex = 110
        Me.LblDT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(220, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "ΔT"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrdPsiDett
        '
        Me.GrdPsiDett.AllowUserToAddRows = False
        Me.GrdPsiDett.AllowUserToDeleteRows = False
        Me.GrdPsiDett.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdPsiDett.ColumnHeadersHeight = 35
        Me.GrdPsiDett.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdPsiDett.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.Column7, Me.Column8, Me.Column9, Me.DataGridViewTextBoxColumn15})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.Format = "N3"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPsiDett.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrdPsiDett.Location = New System.Drawing.Point(6, 75)
        Me.GrdPsiDett.Name = "GrdPsiDett"
        Me.GrdPsiDett.ReadOnly = True
        Me.GrdPsiDett.RowHeadersWidth = 101
        Me.GrdPsiDett.RowTemplate.Height = 30
        Me.GrdPsiDett.Size = New System.Drawing.Size(341, 186)
        Me.GrdPsiDett.TabIndex = 108
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Φ/ΔT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/K]"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²]"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.ToolTipText = "Area"
        Me.DataGridViewTextBoxColumn11.Width = 60
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.ToolTipText = "Trasmittanza"
        Me.DataGridViewTextBoxColumn12.Width = 60
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle3.Format = "N2"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn13.HeaderText = "btr" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 60
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Ag" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²]"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.ToolTipText = "Area interrata"
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "Ug" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.ToolTipText = "Trasmittanza parete/terreno"
        Me.Column7.Visible = False
        Me.Column7.Width = 60
        '
        'Column8
        '
        Me.Column8.HeaderText = "Aw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²]"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.ToolTipText = "Area del serramento"
        Me.Column8.Visible = False
        Me.Column8.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "Uw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.ToolTipText = "Trasmittanza del serramento"
        Me.Column9.Visible = False
        Me.Column9.Width = 60
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Ψ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.ToolTipText = "Trasmittanza lineare"
        Me.DataGridViewTextBoxColumn15.Width = 60
        '
        'PicFormula
        '
        Me.PicFormula.Image = Global.Iris.My.Resources.Resources.FormulaPsi
        Me.PicFormula.Location = New System.Drawing.Point(6, 21)
        Me.PicFormula.Name = "PicFormula"
        Me.PicFormula.Size = New System.Drawing.Size(179, 46)
        Me.PicFormula.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicFormula.TabIndex = 107
        Me.PicFormula.TabStop = False
        '
        'GrdFlussi
        '
        Me.GrdFlussi.AllowUserToAddRows = False
        Me.GrdFlussi.AllowUserToDeleteRows = False
        Me.GrdFlussi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdFlussi.ColumnHeadersHeight = 35
        Me.GrdFlussi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdFlussi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFluxPar, Me.colFluxSol})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.Format = "N3"
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdFlussi.DefaultCellStyle = DataGridViewCellStyle4
        Me.GrdFlussi.Location = New System.Drawing.Point(13, 17)
        Me.GrdFlussi.Name = "GrdFlussi"
        Me.GrdFlussi.ReadOnly = True
        Me.GrdFlussi.RowHeadersWidth = 101
        Me.GrdFlussi.Size = New System.Drawing.Size(333, 111)
        Me.GrdFlussi.TabIndex = 92
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grdIter)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 540)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(350, 203)
        Me.GroupBox3.TabIndex = 112
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Iterazioni"
        '
        'grdIter
        '
        Me.grdIter.AllowUserToAddRows = False
        Me.grdIter.AllowUserToDeleteRows = False
        Me.grdIter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdIter.ColumnHeadersHeight = 35
        Me.grdIter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdIter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdIter.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdIter.Location = New System.Drawing.Point(6, 19)
        Me.grdIter.Name = "grdIter"
        Me.grdIter.ReadOnly = True
        Me.grdIter.RowHeadersWidth = 40
        Me.grdIter.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdIter.Size = New System.Drawing.Size(340, 165)
        Me.grdIter.TabIndex = 111
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle6.Format = "F0"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn8.HeaderText = "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.ToolTipText = "Dimensione spazio"
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle7.Format = "F3"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn9.HeaderText = "Φ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W]"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.ToolTipText = "Flusso totale"
        Me.DataGridViewTextBoxColumn9.Width = 60
        '
        'DataGridViewTextBoxColumn21
        '
        DataGridViewCellStyle8.Format = "F3"
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn21.HeaderText = "ΔΦi/e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W]"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 60
        '
        'DataGridViewTextBoxColumn22
        '
        DataGridViewCellStyle9.Format = "F3"
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn22.HeaderText = "L2D" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.ToolTipText = "Coefficiente di accoppiamento"
        Me.DataGridViewTextBoxColumn22.Width = 60
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewCellStyle10.Format = "F3"
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn23.HeaderText = "ε" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[%]"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.ToolTipText = "Scostamento"
        Me.DataGridViewTextBoxColumn23.Width = 60
        '
        'tabGraf
        '
        Me.tabGraf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabGraf.Controls.Add(Me.tabTemp)
        Me.tabGraf.Controls.Add(Me.tabTempG)
        Me.tabGraf.Controls.Add(Me.tabFlux)
        Me.tabGraf.Controls.Add(Me.tabUR)
        Me.tabGraf.Controls.Add(Me.tabErrore)
        Me.tabGraf.Controls.Add(Me.tabTempSup)
        Me.tabGraf.Location = New System.Drawing.Point(5, 5)
        Me.tabGraf.Name = "tabGraf"
        Me.tabGraf.SelectedIndex = 0
        Me.tabGraf.Size = New System.Drawing.Size(777, 904)
        Me.tabGraf.TabIndex = 6
        '
        'tabTemp
        '
        Me.tabTemp.AutoScroll = True
        Me.tabTemp.Controls.Add(Me.grpTemp)
        Me.tabTemp.Controls.Add(Me.btnZoomPiuTemp)
        Me.tabTemp.Controls.Add(Me.btnZoomMenoTemp)
        Me.tabTemp.Controls.Add(Me.grdTemp)
        Me.tabTemp.Controls.Add(Me.PnlTemp)
        Me.tabTemp.Location = New System.Drawing.Point(4, 22)
        Me.tabTemp.Name = "tabTemp"
        Me.tabTemp.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTemp.Size = New System.Drawing.Size(769, 878)
        Me.tabTemp.TabIndex = 0
        Me.tabTemp.Text = "Temperatura"
        Me.tabTemp.UseVisualStyleBackColor = True
        '
        'grpTemp
        '
        Me.grpTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTemp.Controls.Add(Me.Label55)
        Me.grpTemp.Controls.Add(Me.TxtMaxTemp)
        Me.grpTemp.Controls.Add(Me.Label58)
        Me.grpTemp.Controls.Add(Me.TxtMinTemp)
        Me.grpTemp.Controls.Add(Me.Label46)
        Me.grpTemp.Controls.Add(Me.Label52)
        Me.grpTemp.Controls.Add(Me.Label23)
        Me.grpTemp.Controls.Add(Me.Label22)
        Me.grpTemp.Location = New System.Drawing.Point(634, 630)
        Me.grpTemp.Name = "grpTemp"
        Me.grpTemp.Size = New System.Drawing.Size(129, 107)
        Me.grpTemp.TabIndex = 68
        Me.grpTemp.TabStop = False
        Me.grpTemp.Text = "Definisci scala " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "temperatura"
        '
        'Label55
        '
        Me.Label55.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(18, 76)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(20, 12)
        Me.Label55.TabIndex = 143
        Me.Label55.Text = "min"
        '
        'TxtMaxTemp
        '
        Me.TxtMaxTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMaxTemp.Location = New System.Drawing.Point(47, 38)
        Me.TxtMaxTemp.Name = "TxtMaxTemp"
        Me.TxtMaxTemp.Size = New System.Drawing.Size(37, 20)
        Me.TxtMaxTemp.TabIndex = 62
        '
        'Label58
        '
        Me.Label58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(8, 72)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(13, 13)
        Me.Label58.TabIndex = 142
        Me.Label58.Text = "θ"
        '
        'TxtMinTemp
        '
        Me.TxtMinTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMinTemp.Location = New System.Drawing.Point(47, 68)
        Me.TxtMinTemp.Name = "TxtMinTemp"
        Me.TxtMinTemp.Size = New System.Drawing.Size(37, 20)
        Me.TxtMinTemp.TabIndex = 63
        '
        'Label46
        '
        Me.Label46.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(18, 46)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 12)
        Me.Label46.TabIndex = 141
        Me.Label46.Text = "max"
        '
        'Label52
        '
        Me.Label52.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(8, 42)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(13, 13)
        Me.Label52.TabIndex = 140
        Me.Label52.Text = "θ"
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(90, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(18, 13)
        Me.Label23.TabIndex = 67
        Me.Label23.Text = "°C"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(90, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(18, 13)
        Me.Label22.TabIndex = 66
        Me.Label22.Text = "°C"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnZoomPiuTemp
        '
        Me.btnZoomPiuTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZoomPiuTemp.BackColor = System.Drawing.Color.White
        Me.btnZoomPiuTemp.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Piu
        Me.btnZoomPiuTemp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomPiuTemp.Location = New System.Drawing.Point(634, 6)
        Me.btnZoomPiuTemp.Name = "btnZoomPiuTemp"
        Me.btnZoomPiuTemp.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomPiuTemp.TabIndex = 58
        Me.btnZoomPiuTemp.UseVisualStyleBackColor = False
        '
        'btnZoomMenoTemp
        '
        Me.btnZoomMenoTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZoomMenoTemp.BackColor = System.Drawing.Color.White
        Me.btnZoomMenoTemp.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Meno
        Me.btnZoomMenoTemp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomMenoTemp.Enabled = False
        Me.btnZoomMenoTemp.Location = New System.Drawing.Point(665, 6)
        Me.btnZoomMenoTemp.Name = "btnZoomMenoTemp"
        Me.btnZoomMenoTemp.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomMenoTemp.TabIndex = 57
        Me.btnZoomMenoTemp.UseVisualStyleBackColor = False
        '
        'grdTemp
        '
        Me.grdTemp.AllowUserToAddRows = False
        Me.grdTemp.AllowUserToDeleteRows = False
        Me.grdTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTemp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.grdTemp.Location = New System.Drawing.Point(634, 35)
        Me.grdTemp.Name = "grdTemp"
        Me.grdTemp.ReadOnly = True
        Me.grdTemp.RowHeadersVisible = False
        Me.grdTemp.Size = New System.Drawing.Size(120, 600)
        Me.grdTemp.TabIndex = 3
        '
        'Column1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column1.HeaderText = "θ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Temperatura"
        Me.Column1.Width = 70
        '
        'PnlTemp
        '
        Me.PnlTemp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTemp.AutoScroll = True
        Me.PnlTemp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlTemp.Controls.Add(Me.PicTemp)
        Me.PnlTemp.Location = New System.Drawing.Point(6, 6)
        Me.PnlTemp.Name = "PnlTemp"
        Me.PnlTemp.Size = New System.Drawing.Size(622, 870)
        Me.PnlTemp.TabIndex = 60
        '
        'PicTemp
        '
        Me.PicTemp.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PicTemp.Location = New System.Drawing.Point(0, 0)
        Me.PicTemp.Name = "PicTemp"
        Me.PicTemp.Size = New System.Drawing.Size(615, 601)
        Me.PicTemp.TabIndex = 0
        Me.PicTemp.TabStop = False
        '
        'tabTempG
        '
        Me.tabTempG.AutoScroll = True
        Me.tabTempG.Controls.Add(Me.grpTempG)
        Me.tabTempG.Controls.Add(Me.btnZoomPiuTempG)
        Me.tabTempG.Controls.Add(Me.btnZoomMenoTempG)
        Me.tabTempG.Controls.Add(Me.grdTempG)
        Me.tabTempG.Controls.Add(Me.pnlTempG)
        Me.tabTempG.Location = New System.Drawing.Point(4, 22)
        Me.tabTempG.Name = "tabTempG"
        Me.tabTempG.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTempG.Size = New System.Drawing.Size(769, 878)
        Me.tabTempG.TabIndex = 1
        Me.tabTempG.Text = "Isoterme"
        Me.tabTempG.UseVisualStyleBackColor = True
        '
        'grpTempG
        '
        Me.grpTempG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTempG.Controls.Add(Me.Label10)
        Me.grpTempG.Controls.Add(Me.Label17)
        Me.grpTempG.Controls.Add(Me.Label18)
        Me.grpTempG.Controls.Add(Me.Label34)
        Me.grpTempG.Controls.Add(Me.TxtMaxTempG)
        Me.grpTempG.Controls.Add(Me.TxtMinTempG)
        Me.grpTempG.Controls.Add(Me.Label13)
        Me.grpTempG.Controls.Add(Me.Label37)
        Me.grpTempG.Location = New System.Drawing.Point(634, 630)
        Me.grpTempG.Name = "grpTempG"
        Me.grpTempG.Size = New System.Drawing.Size(129, 107)
        Me.grpTempG.TabIndex = 74
        Me.grpTempG.TabStop = False
        Me.grpTempG.Text = "Definisci scala " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "temperatura"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 12)
        Me.Label10.TabIndex = 147
        Me.Label10.Text = "min"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 146
        Me.Label17.Text = "θ"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(18, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 12)
        Me.Label18.TabIndex = 145
        Me.Label18.Text = "max"
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 42)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 144
        Me.Label34.Text = "θ"
        '
        'TxtMaxTempG
        '
        Me.TxtMaxTempG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMaxTempG.Location = New System.Drawing.Point(47, 38)
        Me.TxtMaxTempG.Name = "TxtMaxTempG"
        Me.TxtMaxTempG.Size = New System.Drawing.Size(36, 20)
        Me.TxtMaxTempG.TabIndex = 62
        '
        'TxtMinTempG
        '
        Me.TxtMinTempG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMinTempG.Location = New System.Drawing.Point(47, 68)
        Me.TxtMinTempG.Name = "TxtMinTempG"
        Me.TxtMinTempG.Size = New System.Drawing.Size(36, 20)
        Me.TxtMinTempG.TabIndex = 63
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(89, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "°C"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(89, 44)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(18, 13)
        Me.Label37.TabIndex = 66
        Me.Label37.Text = "°C"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnZoomPiuTempG
        '
        Me.btnZoomPiuTempG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZoomPiuTempG.BackColor = System.Drawing.Color.White
        Me.btnZoomPiuTempG.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Piu
        Me.btnZoomPiuTempG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomPiuTempG.Location = New System.Drawing.Point(634, 6)
        Me.btnZoomPiuTempG.Name = "btnZoomPiuTempG"
        Me.btnZoomPiuTempG.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomPiuTempG.TabIndex = 71
        Me.btnZoomPiuTempG.UseVisualStyleBackColor = False
        '
        'btnZoomMenoTempG
        '
        Me.btnZoomMenoTempG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZoomMenoTempG.BackColor = System.Drawing.Color.White
        Me.btnZoomMenoTempG.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Meno
        Me.btnZoomMenoTempG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomMenoTempG.Enabled = False
        Me.btnZoomMenoTempG.Location = New System.Drawing.Point(665, 6)
        Me.btnZoomMenoTempG.Name = "btnZoomMenoTempG"
        Me.btnZoomMenoTempG.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomMenoTempG.TabIndex = 70
        Me.btnZoomMenoTempG.UseVisualStyleBackColor = False
        '
        'grdTempG
        '
        Me.grdTempG.AllowUserToAddRows = False
        Me.grdTempG.AllowUserToDeleteRows = False
        Me.grdTempG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTempG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdTempG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTempG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7})
        Me.grdTempG.Location = New System.Drawing.Point(634, 35)
        Me.grdTempG.Name = "grdTempG"
        Me.grdTempG.ReadOnly = True
        Me.grdTempG.RowHeadersVisible = False
        Me.grdTempG.Size = New System.Drawing.Size(120, 600)
        Me.grdTempG.TabIndex = 69
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn7.HeaderText = "θ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.ToolTipText = "Temperatura"
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'pnlTempG
        '
        Me.pnlTempG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTempG.AutoScroll = True
        Me.pnlTempG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTempG.Controls.Add(Me.PicTempG)
        Me.pnlTempG.Location = New System.Drawing.Point(6, 6)
        Me.pnlTempG.Name = "pnlTempG"
        Me.pnlTempG.Size = New System.Drawing.Size(622, 779)
        Me.pnlTempG.TabIndex = 72
        '
        'PicTempG
        '
        Me.PicTempG.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PicTempG.Location = New System.Drawing.Point(0, 0)
        Me.PicTempG.Name = "PicTempG"
        Me.PicTempG.Size = New System.Drawing.Size(615, 601)
        Me.PicTempG.TabIndex = 0
        Me.PicTempG.TabStop = False
        '
        'tabFlux
        '
        Me.tabFlux.AutoScroll = True
        Me.tabFlux.Controls.Add(Me.grpFlux)
        Me.tabFlux.Controls.Add(Me.btnZoomPiuFlux)
        Me.tabFlux.Controls.Add(Me.btnZoomMenoFlux)
        Me.tabFlux.Controls.Add(Me.grdFlux)
        Me.tabFlux.Controls.Add(Me.pnlFlux)
        Me.tabFlux.Location = New System.Drawing.Point(4, 22)
        Me.tabFlux.Name = "tabFlux"
        Me.tabFlux.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFlux.Size = New System.Drawing.Size(769, 878)
        Me.tabFlux.TabIndex = 2
        Me.tabFlux.Text = "Flusso"
        Me.tabFlux.UseVisualStyleBackColor = True
        '
        'grpFlux
        '
        Me.grpFlux.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFlux.Controls.Add(Me.Label26)
        Me.grpFlux.Controls.Add(Me.Label61)
        Me.grpFlux.Controls.Add(Me.Label62)
        Me.grpFlux.Controls.Add(Me.Label63)
        Me.grpFlux.Controls.Add(Me.txtMinFlux)
        Me.grpFlux.Controls.Add(Me.Label25)
        Me.grpFlux.Controls.Add(Me.txtMaxFlux)
        Me.grpFlux.Controls.Add(Me.Label24)
        Me.grpFlux.Location = New System.Drawing.Point(634, 630)
        Me.grpFlux.Name = "grpFlux"
        Me.grpFlux.Size = New System.Drawing.Size(129, 107)
        Me.grpFlux.TabIndex = 74
        Me.grpFlux.TabStop = False
        Me.grpFlux.Text = "Definisci scala " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "flusso"
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(18, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 12)
        Me.Label26.TabIndex = 147
        Me.Label26.Text = "min"
        '
        'Label61
        '
        Me.Label61.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(6, 72)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(17, 13)
        Me.Label61.TabIndex = 146
        Me.Label61.Text = "Φ"
        '
        'Label62
        '
        Me.Label62.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(18, 46)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(23, 12)
        Me.Label62.TabIndex = 145
        Me.Label62.Text = "max"
        '
        'Label63
        '
        Me.Label63.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(6, 42)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(17, 13)
        Me.Label63.TabIndex = 144
        Me.Label63.Text = "Φ"
        '
        'txtMinFlux
        '
        Me.txtMinFlux.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMinFlux.Location = New System.Drawing.Point(47, 68)
        Me.txtMinFlux.Name = "txtMinFlux"
        Me.txtMinFlux.Size = New System.Drawing.Size(36, 20)
        Me.txtMinFlux.TabIndex = 69
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(89, 72)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(34, 13)
        Me.Label25.TabIndex = 72
        Me.Label25.Text = "W/m²"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMaxFlux
        '
        Me.txtMaxFlux.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaxFlux.Location = New System.Drawing.Point(47, 38)
        Me.txtMaxFlux.Name = "txtMaxFlux"
        Me.txtMaxFlux.Size = New System.Drawing.Size(36, 20)
        Me.txtMaxFlux.TabIndex = 68
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(89, 42)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 13)
        Me.Label24.TabIndex = 73
        Me.Label24.Text = "W/m²"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnZoomPiuFlux
        '
        Me.btnZoomPiuFlux.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZoomPiuFlux.BackColor = System.Drawing.Color.White
        Me.btnZoomPiuFlux.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Piu
        Me.btnZoomPiuFlux.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomPiuFlux.Location = New System.Drawing.Point(634, 6)
        Me.btnZoomPiuFlux.Name = "btnZoomPiuFlux"
        Me.btnZoomPiuFlux.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomPiuFlux.TabIndex = 72
        Me.btnZoomPiuFlux.UseVisualStyleBackColor = False
        '
        'btnZoomMenoFlux
        '
        Me.btnZoomMenoFlux.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZoomMenoFlux.BackColor = System.Drawing.Color.White
        Me.btnZoomMenoFlux.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Meno
        Me.btnZoomMenoFlux.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomMenoFlux.Enabled = False
        Me.btnZoomMenoFlux.Location = New System.Drawing.Point(665, 6)
        Me.btnZoomMenoFlux.Name = "btnZoomMenoFlux"
        Me.btnZoomMenoFlux.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomMenoFlux.TabIndex = 71
        Me.btnZoomMenoFlux.UseVisualStyleBackColor = False
        '
        'grdFlux
        '
        Me.grdFlux.AllowUserToAddRows = False
        Me.grdFlux.AllowUserToDeleteRows = False
        Me.grdFlux.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdFlux.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdFlux.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFlux.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.grdFlux.Location = New System.Drawing.Point(634, 35)
        Me.grdFlux.Name = "grdFlux"
        Me.grdFlux.ReadOnly = True
        Me.grdFlux.RowHeadersVisible = False
        Me.grdFlux.Size = New System.Drawing.Size(120, 600)
        Me.grdFlux.TabIndex = 70
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn1.HeaderText = "Φ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²]"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Flusso"
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'pnlFlux
        '
        Me.pnlFlux.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFlux.AutoScroll = True
        Me.pnlFlux.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFlux.Controls.Add(Me.picFlux)
        Me.pnlFlux.Location = New System.Drawing.Point(6, 6)
        Me.pnlFlux.Name = "pnlFlux"
        Me.pnlFlux.Size = New System.Drawing.Size(622, 779)
        Me.pnlFlux.TabIndex = 73
        '
        'picFlux
        '
        Me.picFlux.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picFlux.Location = New System.Drawing.Point(0, 0)
        Me.picFlux.Name = "picFlux"
        Me.picFlux.Size = New System.Drawing.Size(615, 601)
        Me.picFlux.TabIndex = 0
        Me.picFlux.TabStop = False
        '
        'tabUR
        '
        Me.tabUR.AutoScroll = True
        Me.tabUR.Controls.Add(Me.grpUr)
        Me.tabUR.Controls.Add(Me.BtnInfoSim)
        Me.tabUR.Controls.Add(Me.btnZoomPiuUr)
        Me.tabUR.Controls.Add(Me.btnZoomMenoUr)
        Me.tabUR.Controls.Add(Me.grdUr)
        Me.tabUR.Controls.Add(Me.pnlUr)
        Me.tabUR.Location = New System.Drawing.Point(4, 22)
        Me.tabUR.Name = "tabUR"
        Me.tabUR.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUR.Size = New System.Drawing.Size(769, 878)
        Me.tabUR.TabIndex = 3
        Me.tabUR.Text = "Umidità relativa"
        Me.tabUR.UseVisualStyleBackColor = True
        '
        'grpUr
        '
        Me.grpUr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpUr.Controls.Add(Me.Label30)
        Me.grpUr.Controls.Add(Me.Label31)
        Me.grpUr.Controls.Add(Me.Label64)
        Me.grpUr.Controls.Add(Me.Label65)
        Me.grpUr.Controls.Add(Me.Label29)
        Me.grpUr.Controls.Add(Me.Label28)
        Me.grpUr.Controls.Add(Me.txtMaxUr)
        Me.grpUr.Controls.Add(Me.txtMinUr)
        Me.grpUr.Location = New System.Drawing.Point(634, 630)
        Me.grpUr.Name = "grpUr"
        Me.grpUr.Size = New System.Drawing.Size(129, 107)
        Me.grpUr.TabIndex = 86
        Me.grpUr.TabStop = False
        Me.grpUr.Text = "Definisci scala " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "umidità relativa"
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(18, 76)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(20, 12)
        Me.Label30.TabIndex = 151
        Me.Label30.Text = "min"
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(0, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 13)
        Me.Label31.TabIndex = 150
        Me.Label31.Text = "UR"
        '
        'Label64
        '
        Me.Label64.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(18, 46)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(23, 12)
        Me.Label64.TabIndex = 149
        Me.Label64.Text = "max"
        '
        'Label65
        '
        Me.Label65.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(0, 42)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(23, 13)
        Me.Label65.TabIndex = 148
        Me.Label65.Text = "UR"
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(89, 72)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 13)
        Me.Label29.TabIndex = 78
        Me.Label29.Text = "%"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(89, 42)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(15, 13)
        Me.Label28.TabIndex = 79
        Me.Label28.Text = "%"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMaxUr
        '
        Me.txtMaxUr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaxUr.Location = New System.Drawing.Point(47, 38)
        Me.txtMaxUr.Name = "txtMaxUr"
        Me.txtMaxUr.Size = New System.Drawing.Size(36, 20)
        Me.txtMaxUr.TabIndex = 74
        '
        'txtMinUr
        '
        Me.txtMinUr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMinUr.Location = New System.Drawing.Point(47, 68)
        Me.txtMinUr.Name = "txtMinUr"
        Me.txtMinUr.Size = New System.Drawing.Size(36, 20)
        Me.txtMinUr.TabIndex = 75
        '
        'BtnInfoSim
        '
        Me.BtnInfoSim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInfoSim.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoSim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoSim.Image = Global.Iris.My.Resources.Resources.info
        Me.BtnInfoSim.Location = New System.Drawing.Point(722, 3)
        Me.BtnInfoSim.Name = "BtnInfoSim"
        Me.BtnInfoSim.Size = New System.Drawing.Size(33, 30)
        Me.BtnInfoSim.TabIndex = 82
        Me.BtnInfoSim.UseVisualStyleBackColor = False
        '
        'btnZoomPiuUr
        '
        Me.btnZoomPiuUr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZoomPiuUr.BackColor = System.Drawing.Color.White
        Me.btnZoomPiuUr.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Piu
        Me.btnZoomPiuUr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomPiuUr.Location = New System.Drawing.Point(634, 6)
        Me.btnZoomPiuUr.Name = "btnZoomPiuUr"
        Me.btnZoomPiuUr.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomPiuUr.TabIndex = 84
        Me.btnZoomPiuUr.UseVisualStyleBackColor = False
        '
        'btnZoomMenoUr
        '
        Me.btnZoomMenoUr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZoomMenoUr.BackColor = System.Drawing.Color.White
        Me.btnZoomMenoUr.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Meno
        Me.btnZoomMenoUr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomMenoUr.Enabled = False
        Me.btnZoomMenoUr.Location = New System.Drawing.Point(665, 6)
        Me.btnZoomMenoUr.Name = "btnZoomMenoUr"
        Me.btnZoomMenoUr.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomMenoUr.TabIndex = 83
        Me.btnZoomMenoUr.UseVisualStyleBackColor = False
        '
        'grdUr
        '
        Me.grdUr.AllowUserToAddRows = False
        Me.grdUr.AllowUserToDeleteRows = False
        Me.grdUr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdUr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdUr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdUr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.grdUr.Location = New System.Drawing.Point(634, 35)
        Me.grdUr.Name = "grdUr"
        Me.grdUr.ReadOnly = True
        Me.grdUr.RowHeadersVisible = False
        Me.grdUr.Size = New System.Drawing.Size(120, 600)
        Me.grdUr.TabIndex = 81
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn2.HeaderText = "UR" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[%]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Umidità relativa"
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'pnlUr
        '
        Me.pnlUr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUr.AutoScroll = True
        Me.pnlUr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlUr.Controls.Add(Me.picUr)
        Me.pnlUr.Location = New System.Drawing.Point(6, 6)
        Me.pnlUr.Name = "pnlUr"
        Me.pnlUr.Size = New System.Drawing.Size(622, 779)
        Me.pnlUr.TabIndex = 85
        '
        'picUr
        '
        Me.picUr.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picUr.Location = New System.Drawing.Point(0, 0)
        Me.picUr.Name = "picUr"
        Me.picUr.Size = New System.Drawing.Size(615, 601)
        Me.picUr.TabIndex = 0
        Me.picUr.TabStop = False
        '
        'tabErrore
        '
        Me.tabErrore.AutoScroll = True
        Me.tabErrore.Controls.Add(Me.GroupBox1)
        Me.tabErrore.Controls.Add(Me.BtnZoomPiuErr)
        Me.tabErrore.Controls.Add(Me.BtnZoomMenoErr)
        Me.tabErrore.Controls.Add(Me.PnlErr)
        Me.tabErrore.Controls.Add(Me.GrdErr)
        Me.tabErrore.Location = New System.Drawing.Point(4, 22)
        Me.tabErrore.Name = "tabErrore"
        Me.tabErrore.Size = New System.Drawing.Size(769, 878)
        Me.tabErrore.TabIndex = 5
        Me.tabErrore.Text = "Controllo dell'errore"
        Me.tabErrore.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label66)
        Me.GroupBox1.Controls.Add(Me.Label67)
        Me.GroupBox1.Controls.Add(Me.TxtMaxErr)
        Me.GroupBox1.Controls.Add(Me.TxtMinErr)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Location = New System.Drawing.Point(634, 630)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(129, 107)
        Me.GroupBox1.TabIndex = 73
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Definisci scala" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "errore"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 12)
        Me.Label9.TabIndex = 151
        Me.Label9.Text = "min"
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(10, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 150
        Me.Label21.Text = "ε"
        '
        'Label66
        '
        Me.Label66.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(18, 46)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(23, 12)
        Me.Label66.TabIndex = 149
        Me.Label66.Text = "max"
        '
        'Label67
        '
        Me.Label67.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(10, 42)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(13, 13)
        Me.Label67.TabIndex = 148
        Me.Label67.Text = "ε"
        '
        'TxtMaxErr
        '
        Me.TxtMaxErr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMaxErr.Location = New System.Drawing.Point(47, 38)
        Me.TxtMaxErr.Name = "TxtMaxErr"
        Me.TxtMaxErr.Size = New System.Drawing.Size(37, 20)
        Me.TxtMaxErr.TabIndex = 62
        '
        'TxtMinErr
        '
        Me.TxtMinErr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMinErr.Location = New System.Drawing.Point(47, 68)
        Me.TxtMinErr.Name = "TxtMinErr"
        Me.TxtMinErr.Size = New System.Drawing.Size(37, 20)
        Me.TxtMinErr.TabIndex = 63
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(90, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "°C"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(90, 41)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(18, 13)
        Me.Label32.TabIndex = 66
        Me.Label32.Text = "°C"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnZoomPiuErr
        '
        Me.BtnZoomPiuErr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZoomPiuErr.BackColor = System.Drawing.Color.White
        Me.BtnZoomPiuErr.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Piu
        Me.BtnZoomPiuErr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnZoomPiuErr.Location = New System.Drawing.Point(634, 6)
        Me.BtnZoomPiuErr.Name = "BtnZoomPiuErr"
        Me.BtnZoomPiuErr.Size = New System.Drawing.Size(25, 25)
        Me.BtnZoomPiuErr.TabIndex = 71
        Me.BtnZoomPiuErr.UseVisualStyleBackColor = False
        '
        'BtnZoomMenoErr
        '
        Me.BtnZoomMenoErr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZoomMenoErr.BackColor = System.Drawing.Color.White
        Me.BtnZoomMenoErr.BackgroundImage = Global.Iris.My.Resources.Resources.Zoom_Meno
        Me.BtnZoomMenoErr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnZoomMenoErr.Enabled = False
        Me.BtnZoomMenoErr.Location = New System.Drawing.Point(665, 6)
        Me.BtnZoomMenoErr.Name = "BtnZoomMenoErr"
        Me.BtnZoomMenoErr.Size = New System.Drawing.Size(25, 25)
        Me.BtnZoomMenoErr.TabIndex = 70
        Me.BtnZoomMenoErr.UseVisualStyleBackColor = False
        '
        'PnlErr
        '
        Me.PnlErr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlErr.AutoScroll = True
        Me.PnlErr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlErr.Controls.Add(Me.PicErr)
        Me.PnlErr.Location = New System.Drawing.Point(6, 6)
        Me.PnlErr.Name = "PnlErr"
        Me.PnlErr.Size = New System.Drawing.Size(622, 779)
        Me.PnlErr.TabIndex = 72
        '
        'PicErr
        '
        Me.PicErr.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PicErr.Location = New System.Drawing.Point(0, 0)
        Me.PicErr.Name = "PicErr"
        Me.PicErr.Size = New System.Drawing.Size(615, 601)
        Me.PicErr.TabIndex = 0
        Me.PicErr.TabStop = False
        '
        'GrdErr
        '
        Me.GrdErr.AllowUserToAddRows = False
        Me.GrdErr.AllowUserToDeleteRows = False
        Me.GrdErr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdErr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdErr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdErr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4})
        Me.GrdErr.Location = New System.Drawing.Point(634, 35)
        Me.GrdErr.Name = "GrdErr"
        Me.GrdErr.ReadOnly = True
        Me.GrdErr.RowHeadersVisible = False
        Me.GrdErr.Size = New System.Drawing.Size(120, 600)
        Me.GrdErr.TabIndex = 69
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn4.HeaderText = "ε" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Errore sulla temperatura"
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'tabTempSup
        '
        Me.tabTempSup.AutoScroll = True
        Me.tabTempSup.Controls.Add(Me.grpTempSup)
        Me.tabTempSup.Controls.Add(Me.PicBordi)
        Me.tabTempSup.Controls.Add(Me.ChrTempSup)
        Me.tabTempSup.Controls.Add(Me.GrdTempSup)
        Me.tabTempSup.Location = New System.Drawing.Point(4, 22)
        Me.tabTempSup.Name = "tabTempSup"
        Me.tabTempSup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTempSup.Size = New System.Drawing.Size(769, 878)
        Me.tabTempSup.TabIndex = 4
        Me.tabTempSup.Text = "Temperature superficiali"
        Me.tabTempSup.UseVisualStyleBackColor = True
        '
        'grpTempSup
        '
        Me.grpTempSup.Controls.Add(Me.Label2)
        Me.grpTempSup.Controls.Add(Me.Label8)
        Me.grpTempSup.Controls.Add(Me.Label68)
        Me.grpTempSup.Controls.Add(Me.Label69)
        Me.grpTempSup.Controls.Add(Me.Label7)
        Me.grpTempSup.Controls.Add(Me.Label5)
        Me.grpTempSup.Controls.Add(Me.TxtMinTempSup)
        Me.grpTempSup.Controls.Add(Me.TxtMaxTempSup)
        Me.grpTempSup.Location = New System.Drawing.Point(585, 10)
        Me.grpTempSup.Name = "grpTempSup"
        Me.grpTempSup.Size = New System.Drawing.Size(129, 107)
        Me.grpTempSup.TabIndex = 11
        Me.grpTempSup.TabStop = False
        Me.grpTempSup.Text = "Estremi asse Y"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 12)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "min"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 146
        Me.Label8.Text = "θ"
        '
        'Label68
        '
        Me.Label68.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(21, 41)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(23, 12)
        Me.Label68.TabIndex = 145
        Me.Label68.Text = "max"
        '
        'Label69
        '
        Me.Label69.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(11, 37)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(13, 13)
        Me.Label69.TabIndex = 144
        Me.Label69.Text = "θ"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(93, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "°C"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(93, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "°C"
        '
        'TxtMinTempSup
        '
        Me.TxtMinTempSup.Location = New System.Drawing.Point(50, 63)
        Me.TxtMinTempSup.Name = "TxtMinTempSup"
        Me.TxtMinTempSup.Size = New System.Drawing.Size(37, 20)
        Me.TxtMinTempSup.TabIndex = 1
        '
        'TxtMaxTempSup
        '
        Me.TxtMaxTempSup.Location = New System.Drawing.Point(50, 33)
        Me.TxtMaxTempSup.Name = "TxtMaxTempSup"
        Me.TxtMaxTempSup.Size = New System.Drawing.Size(37, 20)
        Me.TxtMaxTempSup.TabIndex = 4
        '
        'PicBordi
        '
        Me.PicBordi.Location = New System.Drawing.Point(405, 3)
        Me.PicBordi.Name = "PicBordi"
        Me.PicBordi.Size = New System.Drawing.Size(157, 157)
        Me.PicBordi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBordi.TabIndex = 10
        Me.PicBordi.TabStop = False
        '
        'ChrTempSup
        '
        Me.ChrTempSup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChrTempSup.Cursor = System.Windows.Forms.Cursors.Cross
        Me.ChrTempSup.Location = New System.Drawing.Point(17, 168)
        Me.ChrTempSup.Name = "ChrTempSup"
        Me.ChrTempSup.Size = New System.Drawing.Size(749, 619)
        Me.ChrTempSup.TabIndex = 68
        '
        'GrdTempSup
        '
        Me.GrdTempSup.AllowUserToAddRows = False
        Me.GrdTempSup.AllowUserToDeleteRows = False
        Me.GrdTempSup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdTempSup.ColumnHeadersHeight = 35
        Me.GrdTempSup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdTempSup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.GrdTempSup.Location = New System.Drawing.Point(17, 10)
        Me.GrdTempSup.Name = "GrdTempSup"
        Me.GrdTempSup.Size = New System.Drawing.Size(355, 150)
        Me.GrdTempSup.TabIndex = 13
        '
        'TtpGrafico
        '
        Me.TtpGrafico.OwnerDraw = True
        '
        'Column2
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "F1"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column2.HeaderText = "θs,min" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.ToolTipText = "Temperatura superficiale minima"
        Me.Column2.Width = 60
        '
        'Column3
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "F1"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column3.HeaderText = "θs,max" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.ToolTipText = "Temperatura superficiale massima"
        Me.Column3.Width = 60
        '
        'Column4
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "F1"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column4.HeaderText = "θs,avg" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.ToolTipText = "Temperatura superficiale media"
        Me.Column4.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 50
        '
        'colFluxPar
        '
        Me.colFluxPar.HeaderText = "Φi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W]"
        Me.colFluxPar.Name = "colFluxPar"
        Me.colFluxPar.ReadOnly = True
        Me.colFluxPar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFluxPar.ToolTipText = "Flusso interno"
        Me.colFluxPar.Width = 60
        '
        'colFluxSol
        '
        Me.colFluxSol.HeaderText = "Φe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W]"
        Me.colFluxSol.Name = "colFluxSol"
        Me.colFluxSol.ReadOnly = True
        Me.colFluxSol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFluxSol.ToolTipText = "Flusso esterno"
        Me.colFluxSol.Width = 60
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Red
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn3.HeaderText = "Ψi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.ToolTipText = "Trasmittanza lineare interna"
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Blue
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn5.HeaderText = "Ψe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.ToolTipText = "Trasmittanza lineare esterna"
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 229)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(350, 113)
        Me.GroupBox4.TabIndex = 130
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Condensa e muffa"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.lblTmin, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LblTsupMin100, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblConfrTmin100, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LblTsupMin80, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTmin80, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label36, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblConfrTmin80, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTmin100, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label48, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label40, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(344, 94)
        Me.TableLayoutPanel2.TabIndex = 138
        '
        'lblTmin
        '
        Me.lblTmin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTmin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTmin.Location = New System.Drawing.Point(223, 5)
        Me.lblTmin.Name = "lblTmin"
        Me.lblTmin.Size = New System.Drawing.Size(50, 20)
        Me.lblTmin.TabIndex = 127
        Me.lblTmin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTsupMin100
        '
        Me.LblTsupMin100.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LblTsupMin100.AutoSize = True
        Me.LblTsupMin100.Location = New System.Drawing.Point(59, 64)
        Me.LblTsupMin100.Name = "LblTsupMin100"
        Me.LblTsupMin100.Size = New System.Drawing.Size(158, 26)
        Me.LblTsupMin100.TabIndex = 132
        Me.LblTsupMin100.Text = "Temperatura superficiale minima" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per evitare condensa"
        Me.LblTsupMin100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConfrTmin100
        '
        Me.lblConfrTmin100.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblConfrTmin100.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblConfrTmin100.ForeColor = System.Drawing.Color.Black
        Me.lblConfrTmin100.Location = New System.Drawing.Point(302, 67)
        Me.lblConfrTmin100.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConfrTmin100.Name = "lblConfrTmin100"
        Me.lblConfrTmin100.Size = New System.Drawing.Size(22, 19)
        Me.lblConfrTmin100.TabIndex = 136
        Me.lblConfrTmin100.Text = "q"
        Me.lblConfrTmin100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTsupMin80
        '
        Me.LblTsupMin80.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LblTsupMin80.AutoSize = True
        Me.LblTsupMin80.Location = New System.Drawing.Point(59, 32)
        Me.LblTsupMin80.Name = "LblTsupMin80"
        Me.LblTsupMin80.Size = New System.Drawing.Size(158, 26)
        Me.LblTsupMin80.TabIndex = 129
        Me.LblTsupMin80.Text = "Temperatura superficiale minima" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per evitare formazione di muffa"
        Me.LblTsupMin80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTmin80
        '
        Me.lblTmin80.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTmin80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTmin80.Location = New System.Drawing.Point(223, 35)
        Me.lblTmin80.Name = "lblTmin80"
        Me.lblTmin80.Size = New System.Drawing.Size(50, 20)
        Me.lblTmin80.TabIndex = 130
        Me.lblTmin80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(59, 2)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(158, 26)
        Me.Label36.TabIndex = 126
        Me.Label36.Text = "Temperatura superficiale minima" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di progetto"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConfrTmin80
        '
        Me.lblConfrTmin80.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblConfrTmin80.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblConfrTmin80.ForeColor = System.Drawing.Color.Black
        Me.lblConfrTmin80.Location = New System.Drawing.Point(302, 35)
        Me.lblConfrTmin80.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConfrTmin80.Name = "lblConfrTmin80"
        Me.lblConfrTmin80.Size = New System.Drawing.Size(22, 19)
        Me.lblConfrTmin80.TabIndex = 135
        Me.lblConfrTmin80.Text = "q"
        Me.lblConfrTmin80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTmin100
        '
        Me.lblTmin100.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTmin100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTmin100.Location = New System.Drawing.Point(223, 67)
        Me.lblTmin100.Name = "lblTmin100"
        Me.lblTmin100.Size = New System.Drawing.Size(50, 20)
        Me.lblTmin100.TabIndex = 133
        Me.lblTmin100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(279, 70)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(18, 13)
        Me.Label48.TabIndex = 134
        Me.Label48.Text = "°C"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(279, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(18, 13)
        Me.Label16.TabIndex = 128
        Me.Label16.Text = "°C"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(279, 38)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(18, 13)
        Me.Label40.TabIndex = 131
        Me.Label40.Text = "°C"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(350, 107)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Trasmittanza"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label59, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label51, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label56, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label54, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblA, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label57, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label53, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblUm, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblRm, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(344, 88)
        Me.TableLayoutPanel3.TabIndex = 117
        '
        'Label59
        '
        Me.Label59.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(119, 8)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(98, 13)
        Me.Label59.TabIndex = 107
        Me.Label59.Text = "Trasmittanza media"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(279, 68)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(18, 13)
        Me.Label51.TabIndex = 115
        Me.Label51.Text = "m²"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(127, 38)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(90, 13)
        Me.Label56.TabIndex = 110
        Me.Label56.Text = "Resistenza media"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(279, 38)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(41, 13)
        Me.Label54.TabIndex = 112
        Me.Label54.Text = "m²K/W"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblA
        '
        Me.lblA.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblA.Location = New System.Drawing.Point(223, 65)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(50, 20)
        Me.lblA.TabIndex = 114
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(279, 8)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(41, 13)
        Me.Label57.TabIndex = 109
        Me.Label57.Text = "W/m²K"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(188, 68)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 13)
        Me.Label53.TabIndex = 113
        Me.Label53.Text = "Area"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUm
        '
        Me.lblUm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUm.Location = New System.Drawing.Point(223, 5)
        Me.lblUm.Name = "lblUm"
        Me.lblUm.Size = New System.Drawing.Size(50, 20)
        Me.lblUm.TabIndex = 108
        Me.lblUm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRm
        '
        Me.lblRm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblRm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRm.Location = New System.Drawing.Point(223, 35)
        Me.lblRm.Name = "lblRm"
        Me.lblRm.Size = New System.Drawing.Size(50, 20)
        Me.lblRm.TabIndex = 111
        Me.lblRm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(350, 200)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Trasmittanze lineari"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblPsiInt, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label45, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPsiEst, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label42, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label47, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label39, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUxAe, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label35, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFlussoEst, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label44, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL2D, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUxAi, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label41, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label27, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label38, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(344, 181)
        Me.TableLayoutPanel1.TabIndex = 126
        '
        'lblPsiInt
        '
        Me.lblPsiInt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPsiInt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPsiInt.Location = New System.Drawing.Point(223, 5)
        Me.lblPsiInt.Name = "lblPsiInt"
        Me.lblPsiInt.Size = New System.Drawing.Size(50, 20)
        Me.lblPsiInt.TabIndex = 108
        Me.lblPsiInt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(279, 159)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 13)
        Me.Label45.TabIndex = 124
        Me.Label45.Text = "W/K"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPsiEst
        '
        Me.lblPsiEst.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPsiEst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPsiEst.Location = New System.Drawing.Point(223, 35)
        Me.lblPsiEst.Name = "lblPsiEst"
        Me.lblPsiEst.Size = New System.Drawing.Size(50, 20)
        Me.lblPsiEst.TabIndex = 111
        Me.lblPsiEst.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(279, 128)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(30, 13)
        Me.Label42.TabIndex = 121
        Me.Label42.Text = "W/K"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(112, 159)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(105, 13)
        Me.Label47.TabIndex = 122
        Me.Label47.Text = "Dispersioni U×A (est)"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(279, 98)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(30, 13)
        Me.Label39.TabIndex = 118
        Me.Label39.Text = "W/K"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUxAe
        '
        Me.lblUxAe.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUxAe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUxAe.Location = New System.Drawing.Point(223, 155)
        Me.lblUxAe.Name = "lblUxAe"
        Me.lblUxAe.Size = New System.Drawing.Size(50, 20)
        Me.lblUxAe.TabIndex = 123
        Me.lblUxAe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(279, 68)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(18, 13)
        Me.Label35.TabIndex = 115
        Me.Label35.Text = "W"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFlussoEst
        '
        Me.lblFlussoEst.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFlussoEst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFlussoEst.Location = New System.Drawing.Point(223, 65)
        Me.lblFlussoEst.Name = "lblFlussoEst"
        Me.lblFlussoEst.Size = New System.Drawing.Size(50, 20)
        Me.lblFlussoEst.TabIndex = 114
        Me.lblFlussoEst.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(279, 38)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 112
        Me.Label20.Text = "W/mK"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(115, 128)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(102, 13)
        Me.Label44.TabIndex = 119
        Me.Label44.Text = "Dispersioni U×A (int)"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(279, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 109
        Me.Label15.Text = "W/mK"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL2D
        '
        Me.lblL2D.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblL2D.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblL2D.Location = New System.Drawing.Point(223, 95)
        Me.lblL2D.Name = "lblL2D"
        Me.lblL2D.Size = New System.Drawing.Size(50, 20)
        Me.lblL2D.TabIndex = 117
        Me.lblL2D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUxAi
        '
        Me.lblUxAi.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUxAi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUxAi.Location = New System.Drawing.Point(223, 125)
        Me.lblUxAi.Name = "lblUxAi"
        Me.lblUxAi.Size = New System.Drawing.Size(50, 20)
        Me.lblUxAi.TabIndex = 120
        Me.lblUxAi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(67, 98)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(150, 13)
        Me.Label41.TabIndex = 116
        Me.Label41.Text = "Coefficiente di accoppiamento"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(81, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(136, 13)
        Me.Label19.TabIndex = 107
        Me.Label19.Text = "Trasmittanza lineare interna"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(78, 38)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(139, 13)
        Me.Label27.TabIndex = 110
        Me.Label27.Text = "Trasmittanza lineare esterna"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(64, 68)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(153, 13)
        Me.Label38.TabIndex = 113
        Me.Label38.Text = "Flusso totale attraverso il ponte"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmRis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1161, 910)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabRis)
        Me.Controls.Add(Me.tabGraf)
        Me.Name = "FrmRis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Risultati"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabRis.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GrpPsiLim.ResumeLayout(False)
        Me.GrpPsiLim.PerformLayout()
        CType(Me.picEstInt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlRis.ResumeLayout(False)
        Me.PnlRisAgg.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.PnlPsi.ResumeLayout(False)
        CType(Me.GrdPsi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GrdPsiDett, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFormula, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdFlussi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdIter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGraf.ResumeLayout(False)
        Me.tabTemp.ResumeLayout(False)
        Me.grpTemp.ResumeLayout(False)
        Me.grpTemp.PerformLayout()
        CType(Me.grdTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTemp.ResumeLayout(False)
        CType(Me.PicTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTempG.ResumeLayout(False)
        Me.grpTempG.ResumeLayout(False)
        Me.grpTempG.PerformLayout()
        CType(Me.grdTempG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTempG.ResumeLayout(False)
        CType(Me.PicTempG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFlux.ResumeLayout(False)
        Me.grpFlux.ResumeLayout(False)
        Me.grpFlux.PerformLayout()
        CType(Me.grdFlux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFlux.ResumeLayout(False)
        CType(Me.picFlux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabUR.ResumeLayout(False)
        Me.grpUr.ResumeLayout(False)
        Me.grpUr.PerformLayout()
        CType(Me.grdUr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUr.ResumeLayout(False)
        CType(Me.picUr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabErrore.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlErr.ResumeLayout(False)
        CType(Me.PicErr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdErr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTempSup.ResumeLayout(False)
        Me.grpTempSup.ResumeLayout(False)
        Me.grpTempSup.PerformLayout()
        CType(Me.PicBordi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChrTempSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdTempSup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

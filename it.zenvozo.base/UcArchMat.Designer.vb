<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UcArchMat
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblCat = New System.Windows.Forms.Label()
        Me.CboCat = New System.Windows.Forms.ComboBox()
        Me.GrpDati = New System.Windows.Forms.GroupBox()
        Me.RbtDatoUte = New System.Windows.Forms.RadioButton()
        Me.RbtDato10355 = New System.Windows.Forms.RadioButton()
        Me.RbtDato10456 = New System.Windows.Forms.RadioButton()
        Me.RbtDato10351 = New System.Windows.Forms.RadioButton()
        Me.RbtDato10351n = New System.Windows.Forms.RadioButton()
        Me.RbtDatoLett = New System.Windows.Forms.RadioButton()
        Me.RbtDato6946 = New System.Windows.Forms.RadioButton()
        Me.RbtDato11552 = New System.Windows.Forms.RadioButton()
        Me.RbtDatoAziende = New System.Windows.Forms.RadioButton()
        Me.CboAziende = New System.Windows.Forms.ComboBox()
        Me.lblFiltro = New System.Windows.Forms.Label()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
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
        Me.GrpUte = New System.Windows.Forms.GroupBox()
        Me.lblDescr = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.lblLambda = New System.Windows.Forms.Label()
        Me.txtLambda = New System.Windows.Forms.TextBox()
        Me.lblRho = New System.Windows.Forms.Label()
        Me.txtRho = New System.Windows.Forms.TextBox()
        Me.lblC = New System.Windows.Forms.Label()
        Me.txtC = New System.Windows.Forms.TextBox()
        Me.lblMu = New System.Windows.Forms.Label()
        Me.txtMu = New System.Windows.Forms.TextBox()
        Me.BtnNuovo = New System.Windows.Forms.Button()
        Me.BtnSalva = New System.Windows.Forms.Button()
        Me.BtnElimina = New System.Windows.Forms.Button()
        Me.GrpDati.SuspendLayout()
        CType(Me.GrdMat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpUte.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCat
        '
        Me.lblCat.AutoSize = True
        Me.lblCat.Location = New System.Drawing.Point(10, 12)
        Me.lblCat.Name = "lblCat"
        Me.lblCat.Size = New System.Drawing.Size(52, 13)
        Me.lblCat.TabIndex = 0
        Me.lblCat.Text = "Categoria"
        '
        'CboCat
        '
        Me.CboCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCat.FormattingEnabled = True
        Me.CboCat.Location = New System.Drawing.Point(80, 9)
        Me.CboCat.Name = "CboCat"
        Me.CboCat.Size = New System.Drawing.Size(400, 21)
        Me.CboCat.TabIndex = 1
        '
        'GrpDati
        '
        Me.GrpDati.Controls.Add(Me.RbtDatoUte)
        Me.GrpDati.Controls.Add(Me.RbtDato10355)
        Me.GrpDati.Controls.Add(Me.RbtDato10456)
        Me.GrpDati.Controls.Add(Me.RbtDato10351)
        Me.GrpDati.Controls.Add(Me.RbtDato10351n)
        Me.GrpDati.Controls.Add(Me.RbtDatoLett)
        Me.GrpDati.Controls.Add(Me.RbtDato6946)
        Me.GrpDati.Controls.Add(Me.RbtDato11552)
        Me.GrpDati.Controls.Add(Me.RbtDatoAziende)
        Me.GrpDati.Controls.Add(Me.CboAziende)
        Me.GrpDati.Location = New System.Drawing.Point(10, 38)
        Me.GrpDati.Name = "GrpDati"
        Me.GrpDati.Size = New System.Drawing.Size(782, 72)
        Me.GrpDati.TabIndex = 2
        Me.GrpDati.TabStop = False
        Me.GrpDati.Text = "Provenienza dei dati"
        '
        'RbtDatoUte
        '
        Me.RbtDatoUte.AutoSize = True
        Me.RbtDatoUte.Location = New System.Drawing.Point(10, 20)
        Me.RbtDatoUte.Name = "RbtDatoUte"
        Me.RbtDatoUte.Size = New System.Drawing.Size(100, 17)
        Me.RbtDatoUte.TabIndex = 0
        Me.RbtDatoUte.TabStop = True
        Me.RbtDatoUte.Tag = "ute"
        Me.RbtDatoUte.Text = "Utente"
        Me.RbtDatoUte.UseVisualStyleBackColor = True
        '
        'RbtDato10355
        '
        Me.RbtDato10355.AutoSize = True
        Me.RbtDato10355.Location = New System.Drawing.Point(120, 20)
        Me.RbtDato10355.Name = "RbtDato10355"
        Me.RbtDato10355.Size = New System.Drawing.Size(100, 17)
        Me.RbtDato10355.TabIndex = 1
        Me.RbtDato10355.TabStop = True
        Me.RbtDato10355.Tag = "10355"
        Me.RbtDato10355.Text = "UNI 10355"
        Me.RbtDato10355.UseVisualStyleBackColor = True
        '
        'RbtDato10456
        '
        Me.RbtDato10456.AutoSize = True
        Me.RbtDato10456.Location = New System.Drawing.Point(250, 20)
        Me.RbtDato10456.Name = "RbtDato10456"
        Me.RbtDato10456.Size = New System.Drawing.Size(100, 17)
        Me.RbtDato10456.TabIndex = 2
        Me.RbtDato10456.TabStop = True
        Me.RbtDato10456.Tag = "10456"
        Me.RbtDato10456.Text = "UNI EN ISO 10456"
        Me.RbtDato10456.UseVisualStyleBackColor = True
        '
        'RbtDato10351
        '
        Me.RbtDato10351.AutoSize = True
        Me.RbtDato10351.Location = New System.Drawing.Point(400, 20)
        Me.RbtDato10351.Name = "RbtDato10351"
        Me.RbtDato10351.Size = New System.Drawing.Size(100, 17)
        Me.RbtDato10351.TabIndex = 3
        Me.RbtDato10351.TabStop = True
        Me.RbtDato10351.Tag = "10351p2"
        Me.RbtDato10351.Text = "UNI 10351 - prosp.2"
        Me.RbtDato10351.UseVisualStyleBackColor = True
        '
        'RbtDato10351n
        '
        Me.RbtDato10351n.AutoSize = True
        Me.RbtDato10351n.Location = New System.Drawing.Point(560, 20)
        Me.RbtDato10351n.Name = "RbtDato10351n"
        Me.RbtDato10351n.Size = New System.Drawing.Size(100, 17)
        Me.RbtDato10351n.TabIndex = 4
        Me.RbtDato10351n.TabStop = True
        Me.RbtDato10351n.Tag = "10351pA"
        Me.RbtDato10351n.Text = "UNI 10351 - prosp.A.1"
        Me.RbtDato10351n.UseVisualStyleBackColor = True
        '
        'RbtDatoLett
        '
        Me.RbtDatoLett.AutoSize = True
        Me.RbtDatoLett.Location = New System.Drawing.Point(10, 45)
        Me.RbtDatoLett.Name = "RbtDatoLett"
        Me.RbtDatoLett.Size = New System.Drawing.Size(100, 17)
        Me.RbtDatoLett.TabIndex = 5
        Me.RbtDatoLett.TabStop = True
        Me.RbtDatoLett.Tag = "letteratura"
        Me.RbtDatoLett.Text = "da letteratura"
        Me.RbtDatoLett.UseVisualStyleBackColor = True
        '
        'RbtDato6946
        '
        Me.RbtDato6946.AutoSize = True
        Me.RbtDato6946.Location = New System.Drawing.Point(120, 45)
        Me.RbtDato6946.Name = "RbtDato6946"
        Me.RbtDato6946.Size = New System.Drawing.Size(100, 17)
        Me.RbtDato6946.TabIndex = 6
        Me.RbtDato6946.TabStop = True
        Me.RbtDato6946.Tag = "6946"
        Me.RbtDato6946.Text = "UNI EN ISO 6946"
        Me.RbtDato6946.UseVisualStyleBackColor = True
        '
        'RbtDato11552
        '
        Me.RbtDato11552.AutoSize = True
        Me.RbtDato11552.Location = New System.Drawing.Point(250, 45)
        Me.RbtDato11552.Name = "RbtDato11552"
        Me.RbtDato11552.Size = New System.Drawing.Size(100, 17)
        Me.RbtDato11552.TabIndex = 7
        Me.RbtDato11552.TabStop = True
        Me.RbtDato11552.Tag = "11552"
        Me.RbtDato11552.Text = "UNI TR 11552"
        Me.RbtDato11552.UseVisualStyleBackColor = True
        '
        'RbtDatoAziende
        '
        Me.RbtDatoAziende.AutoSize = True
        Me.RbtDatoAziende.Location = New System.Drawing.Point(400, 45)
        Me.RbtDatoAziende.Name = "RbtDatoAziende"
        Me.RbtDatoAziende.Size = New System.Drawing.Size(100, 17)
        Me.RbtDatoAziende.TabIndex = 8
        Me.RbtDatoAziende.TabStop = True
        Me.RbtDatoAziende.Tag = "azienda"
        Me.RbtDatoAziende.Text = "Aziende"
        Me.RbtDatoAziende.UseVisualStyleBackColor = True
        '
        'CboAziende
        '
        Me.CboAziende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAziende.FormattingEnabled = True
        Me.CboAziende.Location = New System.Drawing.Point(480, 43)
        Me.CboAziende.Name = "CboAziende"
        Me.CboAziende.Size = New System.Drawing.Size(290, 21)
        Me.CboAziende.TabIndex = 9
        Me.CboAziende.Visible = False
        '
        'lblFiltro
        '
        Me.lblFiltro.AutoSize = True
        Me.lblFiltro.Location = New System.Drawing.Point(10, 122)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Size = New System.Drawing.Size(32, 13)
        Me.lblFiltro.TabIndex = 3
        Me.lblFiltro.Text = "Filtro"
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(80, 119)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(300, 20)
        Me.txtFiltro.TabIndex = 4
        '
        'GrdMat
        '
        Me.GrdMat.AllowUserToAddRows = False
        Me.GrdMat.AllowUserToDeleteRows = False
        Me.GrdMat.AllowUserToResizeRows = False
        Me.GrdMat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdMat.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdMat.BackgroundColor = System.Drawing.Color.White
        Me.GrdMat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdMat.ColumnHeadersHeight = 35
        Me.GrdMat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdMat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCat, Me.colDescr, Me.colSpess, Me.colRho, Me.colLambda, Me.colMassaSup, Me.colR, Me.colCp, Me.colMu, Me.colRigDin})
        Me.GrdMat.Location = New System.Drawing.Point(10, 148)
        Me.GrdMat.MultiSelect = False
        Me.GrdMat.Name = "GrdMat"
        Me.GrdMat.ReadOnly = True
        Me.GrdMat.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdMat.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrdMat.Size = New System.Drawing.Size(782, 332)
        Me.GrdMat.TabIndex = 5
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
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.MinimumWidth = 100
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        Me.colDescr.Width = 370
        '
        'colSpess
        '
        DataGridViewCellStyle1.Format = "F4"
        Me.colSpess.DefaultCellStyle = DataGridViewCellStyle1
        Me.colSpess.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.colSpess.Name = "colSpess"
        Me.colSpess.ReadOnly = True
        Me.colSpess.ToolTipText = "Spessore"
        Me.colSpess.Width = 70
        '
        'colRho
        '
        DataGridViewCellStyle2.Format = "F0"
        Me.colRho.DefaultCellStyle = DataGridViewCellStyle2
        Me.colRho.HeaderText = "ρ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m³]"
        Me.colRho.Name = "colRho"
        Me.colRho.ReadOnly = True
        Me.colRho.ToolTipText = "Densità"
        Me.colRho.Width = 70
        '
        'colLambda
        '
        DataGridViewCellStyle3.Format = "F3"
        Me.colLambda.DefaultCellStyle = DataGridViewCellStyle3
        Me.colLambda.HeaderText = "λ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.colLambda.Name = "colLambda"
        Me.colLambda.ReadOnly = True
        Me.colLambda.ToolTipText = "Conduttività"
        Me.colLambda.Width = 70
        '
        'colMassaSup
        '
        DataGridViewCellStyle4.Format = "F1"
        Me.colMassaSup.DefaultCellStyle = DataGridViewCellStyle4
        Me.colMassaSup.HeaderText = "mₛ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m²]"
        Me.colMassaSup.Name = "colMassaSup"
        Me.colMassaSup.ReadOnly = True
        Me.colMassaSup.ToolTipText = "Massa superficiale"
        Me.colMassaSup.Visible = False
        Me.colMassaSup.Width = 70
        '
        'colR
        '
        DataGridViewCellStyle5.Format = "F3"
        Me.colR.DefaultCellStyle = DataGridViewCellStyle5
        Me.colR.HeaderText = "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²K/W]"
        Me.colR.Name = "colR"
        Me.colR.ReadOnly = True
        Me.colR.ToolTipText = "Resistenza"
        Me.colR.Visible = False
        Me.colR.Width = 70
        '
        'colCp
        '
        DataGridViewCellStyle6.Format = "F3"
        Me.colCp.DefaultCellStyle = DataGridViewCellStyle6
        Me.colCp.HeaderText = "cₚ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kcal/kgK]"
        Me.colCp.Name = "colCp"
        Me.colCp.ReadOnly = True
        Me.colCp.ToolTipText = "Calore specifico"
        Me.colCp.Width = 70
        '
        'colMu
        '
        DataGridViewCellStyle7.Format = "F0"
        Me.colMu.DefaultCellStyle = DataGridViewCellStyle7
        Me.colMu.HeaderText = "μ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.colMu.Name = "colMu"
        Me.colMu.ReadOnly = True
        Me.colMu.ToolTipText = "Fattore di resistenza al vapore"
        Me.colMu.Width = 70
        '
        'colRigDin
        '
        DataGridViewCellStyle8.Format = "F0"
        Me.colRigDin.DefaultCellStyle = DataGridViewCellStyle8
        Me.colRigDin.HeaderText = "s'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[MN/³]"
        Me.colRigDin.Name = "colRigDin"
        Me.colRigDin.ReadOnly = True
        Me.colRigDin.ToolTipText = "Rigidità dinamica"
        Me.colRigDin.Visible = False
        Me.colRigDin.Width = 70
        '
        'GrpUte
        '
        Me.GrpUte.Controls.Add(Me.lblDescr)
        Me.GrpUte.Controls.Add(Me.txtDescr)
        Me.GrpUte.Controls.Add(Me.lblLambda)
        Me.GrpUte.Controls.Add(Me.txtLambda)
        Me.GrpUte.Controls.Add(Me.lblRho)
        Me.GrpUte.Controls.Add(Me.txtRho)
        Me.GrpUte.Controls.Add(Me.lblC)
        Me.GrpUte.Controls.Add(Me.txtC)
        Me.GrpUte.Controls.Add(Me.lblMu)
        Me.GrpUte.Controls.Add(Me.txtMu)
        Me.GrpUte.Controls.Add(Me.BtnNuovo)
        Me.GrpUte.Controls.Add(Me.BtnSalva)
        Me.GrpUte.Controls.Add(Me.BtnElimina)
        Me.GrpUte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpUte.Enabled = False
        Me.GrpUte.Location = New System.Drawing.Point(10, 490)
        Me.GrpUte.Name = "GrpUte"
        Me.GrpUte.Size = New System.Drawing.Size(782, 160)
        Me.GrpUte.TabIndex = 6
        Me.GrpUte.TabStop = False
        Me.GrpUte.Text = "Materiale utente"
        '
        'lblDescr
        '
        Me.lblDescr.AutoSize = True
        Me.lblDescr.Location = New System.Drawing.Point(10, 28)
        Me.lblDescr.Name = "lblDescr"
        Me.lblDescr.Size = New System.Drawing.Size(80, 13)
        Me.lblDescr.TabIndex = 0
        Me.lblDescr.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(100, 25)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(660, 20)
        Me.txtDescr.TabIndex = 1
        '
        'lblLambda
        '
        Me.lblLambda.AutoSize = True
        Me.lblLambda.Location = New System.Drawing.Point(10, 63)
        Me.lblLambda.Name = "lblLambda"
        Me.lblLambda.Size = New System.Drawing.Size(80, 13)
        Me.lblLambda.TabIndex = 2
        Me.lblLambda.Text = "λ [W/mK]"
        '
        'txtLambda
        '
        Me.txtLambda.Location = New System.Drawing.Point(100, 60)
        Me.txtLambda.Name = "txtLambda"
        Me.txtLambda.Size = New System.Drawing.Size(80, 20)
        Me.txtLambda.TabIndex = 3
        '
        'lblRho
        '
        Me.lblRho.AutoSize = True
        Me.lblRho.Location = New System.Drawing.Point(200, 63)
        Me.lblRho.Name = "lblRho"
        Me.lblRho.Size = New System.Drawing.Size(80, 13)
        Me.lblRho.TabIndex = 4
        Me.lblRho.Text = "ρ [kg/m³]"
        '
        'txtRho
        '
        Me.txtRho.Location = New System.Drawing.Point(290, 60)
        Me.txtRho.Name = "txtRho"
        Me.txtRho.Size = New System.Drawing.Size(80, 20)
        Me.txtRho.TabIndex = 5
        '
        'lblC
        '
        Me.lblC.AutoSize = True
        Me.lblC.Location = New System.Drawing.Point(390, 63)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(80, 13)
        Me.lblC.TabIndex = 6
        Me.lblC.Text = "cₚ [kcal/kgK]"
        '
        'txtC
        '
        Me.txtC.Location = New System.Drawing.Point(480, 60)
        Me.txtC.Name = "txtC"
        Me.txtC.Size = New System.Drawing.Size(80, 20)
        Me.txtC.TabIndex = 7
        '
        'lblMu
        '
        Me.lblMu.AutoSize = True
        Me.lblMu.Location = New System.Drawing.Point(580, 63)
        Me.lblMu.Name = "lblMu"
        Me.lblMu.Size = New System.Drawing.Size(80, 13)
        Me.lblMu.TabIndex = 8
        Me.lblMu.Text = "μ [-]"
        '
        'txtMu
        '
        Me.txtMu.Location = New System.Drawing.Point(650, 60)
        Me.txtMu.Name = "txtMu"
        Me.txtMu.Size = New System.Drawing.Size(80, 20)
        Me.txtMu.TabIndex = 9
        '
        'BtnNuovo
        '
        Me.BtnNuovo.Location = New System.Drawing.Point(500, 110)
        Me.BtnNuovo.Name = "BtnNuovo"
        Me.BtnNuovo.Size = New System.Drawing.Size(80, 30)
        Me.BtnNuovo.TabIndex = 10
        Me.BtnNuovo.Text = "Nuovo"
        Me.BtnNuovo.UseVisualStyleBackColor = True
        '
        'BtnSalva
        '
        Me.BtnSalva.Location = New System.Drawing.Point(590, 110)
        Me.BtnSalva.Name = "BtnSalva"
        Me.BtnSalva.Size = New System.Drawing.Size(80, 30)
        Me.BtnSalva.TabIndex = 11
        Me.BtnSalva.Text = "Salva"
        Me.BtnSalva.UseVisualStyleBackColor = True
        '
        'BtnElimina
        '
        Me.BtnElimina.Location = New System.Drawing.Point(680, 110)
        Me.BtnElimina.Name = "BtnElimina"
        Me.BtnElimina.Size = New System.Drawing.Size(80, 30)
        Me.BtnElimina.TabIndex = 12
        Me.BtnElimina.Text = "Elimina"
        Me.BtnElimina.UseVisualStyleBackColor = True
        '
        'UcArchMat
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GrpUte)
        Me.Controls.Add(Me.GrdMat)
        Me.Controls.Add(Me.txtFiltro)
        Me.Controls.Add(Me.lblFiltro)
        Me.Controls.Add(Me.GrpDati)
        Me.Controls.Add(Me.CboCat)
        Me.Controls.Add(Me.lblCat)
        Me.Name = "UcArchMat"
        Me.Size = New System.Drawing.Size(802, 660)
        Me.GrpDati.ResumeLayout(False)
        Me.GrpDati.PerformLayout()
        CType(Me.GrdMat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpUte.ResumeLayout(False)
        Me.GrpUte.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblCat As System.Windows.Forms.Label
    Friend WithEvents CboCat As System.Windows.Forms.ComboBox
    Friend WithEvents GrpDati As System.Windows.Forms.GroupBox
    Friend WithEvents RbtDatoUte As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDato10355 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDato10456 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDato10351 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDato10351n As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDatoLett As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDato6946 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDato11552 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDatoAziende As System.Windows.Forms.RadioButton
    Friend WithEvents CboAziende As System.Windows.Forms.ComboBox
    Friend WithEvents lblFiltro As System.Windows.Forms.Label
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents GrdMat As System.Windows.Forms.DataGridView
    Friend WithEvents colCat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSpess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLambda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMassaSup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRigDin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrpUte As System.Windows.Forms.GroupBox
    Friend WithEvents lblDescr As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents lblLambda As System.Windows.Forms.Label
    Friend WithEvents txtLambda As System.Windows.Forms.TextBox
    Friend WithEvents lblRho As System.Windows.Forms.Label
    Friend WithEvents txtRho As System.Windows.Forms.TextBox
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents txtC As System.Windows.Forms.TextBox
    Friend WithEvents lblMu As System.Windows.Forms.Label
    Friend WithEvents txtMu As System.Windows.Forms.TextBox
    Friend WithEvents BtnNuovo As System.Windows.Forms.Button
    Friend WithEvents BtnSalva As System.Windows.Forms.Button
    Friend WithEvents BtnElimina As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClimaInt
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClimaInt))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grdFattTemp = New System.Windows.Forms.DataGridView()
        Me.tempEst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pressEst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempInt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pressInt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pressSat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempSupMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblMese80 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblMese100 = New System.Windows.Forms.Label()
        Me._lblRis_0 = New System.Windows.Forms.Label()
        Me.fraDatiNoti = New System.Windows.Forms.GroupBox()
        Me.BtnInfoCC = New System.Windows.Forms.Button()
        Me.ChkCasaClima = New System.Windows.Forms.CheckBox()
        Me.cmdStandard = New System.Windows.Forms.Button()
        Me._optDati_2 = New System.Windows.Forms.RadioButton()
        Me._optDati_1 = New System.Windows.Forms.RadioButton()
        Me._optDati_0 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblRmin80 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblRis_1 = New System.Windows.Forms.Label()
        Me.lblRmin100 = New System.Windows.Forms.Label()
        Me.fraConcVap = New System.Windows.Forms.GroupBox()
        Me._optConcVapInt_3 = New System.Windows.Forms.RadioButton()
        Me._optConcVapInt_2 = New System.Windows.Forms.RadioButton()
        Me._optConcVapInt_1 = New System.Windows.Forms.RadioButton()
        Me._optConcVapInt_0 = New System.Windows.Forms.RadioButton()
        Me._optConcVapInt_4 = New System.Windows.Forms.RadioButton()
        Me.fraCostanti = New System.Windows.Forms.GroupBox()
        Me.txtTempInt = New System.Windows.Forms.TextBox()
        Me.txtUmid = New System.Windows.Forms.TextBox()
        Me._lblTempInt_0 = New System.Windows.Forms.Label()
        Me._lblTempInt_1 = New System.Windows.Forms.Label()
        Me._lblTempInt_2 = New System.Windows.Forms.Label()
        Me._lblTempInt_3 = New System.Windows.Forms.Label()
        Me.fraProdVap = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnInfo = New System.Windows.Forms.Button()
        Me.rbtNcost = New System.Windows.Forms.RadioButton()
        Me.rbtNtemp = New System.Windows.Forms.RadioButton()
        Me.pnlNcost = New System.Windows.Forms.Panel()
        Me.txtRicAria = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlNtemp = New System.Windows.Forms.Panel()
        Me.txtRicAria0 = New System.Windows.Forms.TextBox()
        Me.txtRicAria1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtVolume = New System.Windows.Forms.TextBox()
        Me._lblTempInt_6 = New System.Windows.Forms.Label()
        Me.txtProdVap = New System.Windows.Forms.TextBox()
        Me._lblTempInt_4 = New System.Windows.Forms.Label()
        Me._lblTempInt_5 = New System.Windows.Forms.Label()
        Me._lblTempInt_7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PnlFrsi = New System.Windows.Forms.Panel()
        Me.LblFrsi1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.grdFattTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.fraDatiNoti.SuspendLayout()
        Me.fraConcVap.SuspendLayout()
        Me.fraCostanti.SuspendLayout()
        Me.fraProdVap.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlNcost.SuspendLayout()
        Me.pnlNtemp.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlFrsi.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.grdFattTemp)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.PnlFrsi)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1065, 737)
        Me.Panel1.TabIndex = 0
        '
        'grdFattTemp
        '
        Me.grdFattTemp.AllowUserToAddRows = False
        Me.grdFattTemp.AllowUserToDeleteRows = False
        Me.grdFattTemp.AllowUserToOrderColumns = True
        Me.grdFattTemp.AllowUserToResizeColumns = False
        Me.grdFattTemp.AllowUserToResizeRows = False
        Me.grdFattTemp.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdFattTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdFattTemp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdFattTemp.ColumnHeadersHeight = 35
        Me.grdFattTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdFattTemp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tempEst, Me.pressEst, Me.Column5, Me.Column6, Me.tempInt, Me.pressInt, Me.Column4, Me.Column7, Me.pressSat, Me.tempSupMin, Me.Column2, Me.Column1, Me.Column3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdFattTemp.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdFattTemp.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdFattTemp.Location = New System.Drawing.Point(20, 309)
        Me.grdFattTemp.Name = "grdFattTemp"
        Me.grdFattTemp.ReadOnly = True
        Me.grdFattTemp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdFattTemp.RowTemplate.ReadOnly = True
        Me.grdFattTemp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdFattTemp.ShowCellErrors = False
        Me.grdFattTemp.Size = New System.Drawing.Size(1026, 320)
        Me.grdFattTemp.TabIndex = 109
        '
        'tempEst
        '
        Me.tempEst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempEst.DefaultCellStyle = DataGridViewCellStyle3
        Me.tempEst.HeaderText = "θe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.tempEst.MinimumWidth = 40
        Me.tempEst.Name = "tempEst"
        Me.tempEst.ReadOnly = True
        Me.tempEst.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tempEst.ToolTipText = "Temperatura dell'aria esterna"
        '
        'pressEst
        '
        Me.pressEst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pressEst.DefaultCellStyle = DataGridViewCellStyle4
        Me.pressEst.HeaderText = "Pe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Pa]"
        Me.pressEst.MinimumWidth = 40
        Me.pressEst.Name = "pressEst"
        Me.pressEst.ReadOnly = True
        Me.pressEst.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pressEst.ToolTipText = "Pressione di vapore dell'aria esterna"
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "URe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[%]"
        Me.Column5.MinimumWidth = 40
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.ToolTipText = "Umidità relativa dell'aria esterna"
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column6.HeaderText = "UAe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[g/kg]"
        Me.Column6.MinimumWidth = 40
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.ToolTipText = "Umidità assoluta dell'aria esterna"
        '
        'tempInt
        '
        Me.tempInt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempInt.DefaultCellStyle = DataGridViewCellStyle7
        Me.tempInt.HeaderText = "θi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.tempInt.MinimumWidth = 40
        Me.tempInt.Name = "tempInt"
        Me.tempInt.ReadOnly = True
        Me.tempInt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tempInt.ToolTipText = "Temperatura dell'aria interna"
        '
        'pressInt
        '
        Me.pressInt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pressInt.DefaultCellStyle = DataGridViewCellStyle8
        Me.pressInt.HeaderText = "Pi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Pa]"
        Me.pressInt.MinimumWidth = 40
        Me.pressInt.Name = "pressInt"
        Me.pressInt.ReadOnly = True
        Me.pressInt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pressInt.ToolTipText = "Pressione di vapore dell'aria interna"
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column4.HeaderText = "URi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[%] "
        Me.Column4.MinimumWidth = 40
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.ToolTipText = "Umidità relativa dell'aria interna"
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column7.HeaderText = "UAi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[g/kg]"
        Me.Column7.MinimumWidth = 40
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.ToolTipText = "Umidità assoluta dell'aria interna"
        '
        'pressSat
        '
        Me.pressSat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pressSat.DefaultCellStyle = DataGridViewCellStyle11
        Me.pressSat.HeaderText = "Psm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Pa]"
        Me.pressSat.MinimumWidth = 40
        Me.pressSat.Name = "pressSat"
        Me.pressSat.ReadOnly = True
        Me.pressSat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pressSat.ToolTipText = "Pressione di vapore superficiale minima per il rischio muffa"
        '
        'tempSupMin
        '
        Me.tempSupMin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempSupMin.DefaultCellStyle = DataGridViewCellStyle12
        Me.tempSupMin.HeaderText = "θsm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.tempSupMin.MinimumWidth = 40
        Me.tempSupMin.Name = "tempSupMin"
        Me.tempSupMin.ReadOnly = True
        Me.tempSupMin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tempSupMin.ToolTipText = "Temperatura superficiale minima per il rischio muffa"
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column2.HeaderText = "θsc" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column2.MinimumWidth = 40
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.ToolTipText = "Temperatura superficiale minima di condensazione (temperatura di rugiada)"
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column1.HeaderText = "fRsm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.Column1.MinimumWidth = 40
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Fattore di temperatura per il rischio muffa"
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column3.HeaderText = "fRsc" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.Column3.MinimumWidth = 40
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.ToolTipText = "Fattore di temperatura di condensazione"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblMese80)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblMese100)
        Me.Panel2.Controls.Add(Me._lblRis_0)
        Me.Panel2.Controls.Add(Me.fraDatiNoti)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblRmin80)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me._lblRis_1)
        Me.Panel2.Controls.Add(Me.lblRmin100)
        Me.Panel2.Controls.Add(Me.fraConcVap)
        Me.Panel2.Controls.Add(Me.fraCostanti)
        Me.Panel2.Controls.Add(Me.fraProdVap)
        Me.Panel2.Location = New System.Drawing.Point(8, 77)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1046, 227)
        Me.Panel2.TabIndex = 107
        '
        'lblMese80
        '
        Me.lblMese80.BackColor = System.Drawing.Color.Yellow
        Me.lblMese80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMese80.Location = New System.Drawing.Point(115, 184)
        Me.lblMese80.Name = "lblMese80"
        Me.lblMese80.Size = New System.Drawing.Size(75, 21)
        Me.lblMese80.TabIndex = 107
        Me.lblMese80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(18, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(91, 26)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "Mese critico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per il rischio muffa"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMese100
        '
        Me.lblMese100.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMese100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMese100.Location = New System.Drawing.Point(115, 142)
        Me.lblMese100.Name = "lblMese100"
        Me.lblMese100.Size = New System.Drawing.Size(75, 21)
        Me.lblMese100.TabIndex = 105
        Me.lblMese100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblRis_0
        '
        Me._lblRis_0.AutoSize = True
        Me._lblRis_0.BackColor = System.Drawing.Color.Transparent
        Me._lblRis_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRis_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRis_0.Location = New System.Drawing.Point(26, 139)
        Me._lblRis_0.Name = "_lblRis_0"
        Me._lblRis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRis_0.Size = New System.Drawing.Size(83, 26)
        Me._lblRis_0.TabIndex = 103
        Me._lblRis_0.Text = "Mese critico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per la condensa"
        Me._lblRis_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraDatiNoti
        '
        Me.fraDatiNoti.BackColor = System.Drawing.Color.White
        Me.fraDatiNoti.Controls.Add(Me.BtnInfoCC)
        Me.fraDatiNoti.Controls.Add(Me.ChkCasaClima)
        Me.fraDatiNoti.Controls.Add(Me.cmdStandard)
        Me.fraDatiNoti.Controls.Add(Me._optDati_2)
        Me.fraDatiNoti.Controls.Add(Me._optDati_1)
        Me.fraDatiNoti.Controls.Add(Me._optDati_0)
        Me.fraDatiNoti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDatiNoti.Location = New System.Drawing.Point(12, 5)
        Me.fraDatiNoti.Name = "fraDatiNoti"
        Me.fraDatiNoti.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDatiNoti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDatiNoti.Size = New System.Drawing.Size(468, 121)
        Me.fraDatiNoti.TabIndex = 104
        Me.fraDatiNoti.TabStop = False
        Me.fraDatiNoti.Text = "Dati noti"
        '
        'BtnInfoCC
        '
        Me.BtnInfoCC.BackColor = System.Drawing.Color.White
        Me.BtnInfoCC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnInfoCC.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoCC.FlatAppearance.BorderSize = 0
        Me.BtnInfoCC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoCC.Image = Global.Iris.My.Resources.Resources.info
        Me.BtnInfoCC.Location = New System.Drawing.Point(424, 75)
        Me.BtnInfoCC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtnInfoCC.Name = "BtnInfoCC"
        Me.BtnInfoCC.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfoCC.TabIndex = 117
        Me.BtnInfoCC.UseVisualStyleBackColor = False
        '
        'ChkCasaClima
        '
        Me.ChkCasaClima.AutoSize = True
        Me.ChkCasaClima.Location = New System.Drawing.Point(305, 78)
        Me.ChkCasaClima.Name = "ChkCasaClima"
        Me.ChkCasaClima.Size = New System.Drawing.Size(114, 30)
        Me.ChkCasaClima.TabIndex = 116
        Me.ChkCasaClima.Text = "Condizioni direttiva" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CasaClima"
        Me.ChkCasaClima.UseVisualStyleBackColor = True
        '
        'cmdStandard
        '
        Me.cmdStandard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStandard.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStandard.Location = New System.Drawing.Point(358, 18)
        Me.cmdStandard.Name = "cmdStandard"
        Me.cmdStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStandard.Size = New System.Drawing.Size(100, 51)
        Me.cmdStandard.TabIndex = 3
        Me.cmdStandard.Text = "Condizioni standard " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di legge"
        Me.cmdStandard.UseVisualStyleBackColor = False
        '
        '_optDati_2
        '
        Me._optDati_2.BackColor = System.Drawing.Color.White
        Me._optDati_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDati_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDati_2.Location = New System.Drawing.Point(16, 91)
        Me._optDati_2.Name = "_optDati_2"
        Me._optDati_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDati_2.Size = New System.Drawing.Size(217, 17)
        Me._optDati_2.TabIndex = 2
        Me._optDati_2.TabStop = True
        Me._optDati_2.Tag = "2"
        Me._optDati_2.Text = "Ricambio d'aria e produzione di vapore"
        Me._optDati_2.UseVisualStyleBackColor = False
        '
        '_optDati_1
        '
        Me._optDati_1.BackColor = System.Drawing.Color.White
        Me._optDati_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDati_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDati_1.Location = New System.Drawing.Point(16, 58)
        Me._optDati_1.Name = "_optDati_1"
        Me._optDati_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDati_1.Size = New System.Drawing.Size(288, 17)
        Me._optDati_1.TabIndex = 1
        Me._optDati_1.TabStop = True
        Me._optDati_1.Tag = "1"
        Me._optDati_1.Text = "Temperatura interna e umidità relativa interna costanti"
        Me._optDati_1.UseVisualStyleBackColor = False
        '
        '_optDati_0
        '
        Me._optDati_0.BackColor = System.Drawing.Color.White
        Me._optDati_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDati_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDati_0.Location = New System.Drawing.Point(16, 25)
        Me._optDati_0.Name = "_optDati_0"
        Me._optDati_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDati_0.Size = New System.Drawing.Size(245, 17)
        Me._optDati_0.TabIndex = 0
        Me._optDati_0.TabStop = True
        Me._optDati_0.Tag = "0"
        Me._optDati_0.Text = "Classe di concentrazione del vapore all'interno"
        Me._optDati_0.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(389, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "m²K/W"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(389, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "m²K/W"
        '
        'lblRmin80
        '
        Me.lblRmin80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRmin80.Location = New System.Drawing.Point(333, 184)
        Me.lblRmin80.Name = "lblRmin80"
        Me.lblRmin80.Size = New System.Drawing.Size(50, 21)
        Me.lblRmin80.TabIndex = 98
        Me.lblRmin80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(208, 181)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(119, 26)
        Me.Label1.TabIndex = 95
        Me.Label1.Text = "Resistenza minima" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per evitare rischio muffa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblRis_1
        '
        Me._lblRis_1.AutoSize = True
        Me._lblRis_1.BackColor = System.Drawing.Color.Transparent
        Me._lblRis_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRis_1.Location = New System.Drawing.Point(220, 139)
        Me._lblRis_1.Name = "_lblRis_1"
        Me._lblRis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRis_1.Size = New System.Drawing.Size(107, 26)
        Me._lblRis_1.TabIndex = 94
        Me._lblRis_1.Text = "Resistenza minima" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per evitare condensa"
        Me._lblRis_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRmin100
        '
        Me.lblRmin100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRmin100.Location = New System.Drawing.Point(333, 142)
        Me.lblRmin100.Name = "lblRmin100"
        Me.lblRmin100.Size = New System.Drawing.Size(50, 21)
        Me.lblRmin100.TabIndex = 97
        Me.lblRmin100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraConcVap
        '
        Me.fraConcVap.BackColor = System.Drawing.Color.White
        Me.fraConcVap.Controls.Add(Me._optConcVapInt_3)
        Me.fraConcVap.Controls.Add(Me._optConcVapInt_2)
        Me.fraConcVap.Controls.Add(Me._optConcVapInt_1)
        Me.fraConcVap.Controls.Add(Me._optConcVapInt_0)
        Me.fraConcVap.Controls.Add(Me._optConcVapInt_4)
        Me.fraConcVap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraConcVap.Location = New System.Drawing.Point(496, 5)
        Me.fraConcVap.Name = "fraConcVap"
        Me.fraConcVap.Padding = New System.Windows.Forms.Padding(0)
        Me.fraConcVap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraConcVap.Size = New System.Drawing.Size(542, 215)
        Me.fraConcVap.TabIndex = 89
        Me.fraConcVap.TabStop = False
        Me.fraConcVap.Text = "Classi di concentrazione del vapore all'interno degli ambienti"
        Me.fraConcVap.Visible = False
        '
        '_optConcVapInt_3
        '
        Me._optConcVapInt_3.AutoSize = True
        Me._optConcVapInt_3.BackColor = System.Drawing.Color.White
        Me._optConcVapInt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optConcVapInt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optConcVapInt_3.Location = New System.Drawing.Point(20, 67)
        Me._optConcVapInt_3.Name = "_optConcVapInt_3"
        Me._optConcVapInt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optConcVapInt_3.Size = New System.Drawing.Size(358, 17)
        Me._optConcVapInt_3.TabIndex = 5
        Me._optConcVapInt_3.Tag = "2"
        Me._optConcVapInt_3.Text = "Classe 2 - Uffici, negozi, alloggi con ventilazione meccanica controllata"
        Me._optConcVapInt_3.UseVisualStyleBackColor = False
        '
        '_optConcVapInt_2
        '
        Me._optConcVapInt_2.AutoSize = True
        Me._optConcVapInt_2.BackColor = System.Drawing.Color.White
        Me._optConcVapInt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optConcVapInt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optConcVapInt_2.Location = New System.Drawing.Point(20, 99)
        Me._optConcVapInt_2.Name = "_optConcVapInt_2"
        Me._optConcVapInt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optConcVapInt_2.Size = New System.Drawing.Size(503, 17)
        Me._optConcVapInt_2.TabIndex = 3
        Me._optConcVapInt_2.Tag = "3"
        Me._optConcVapInt_2.Text = "Classe 3 - Alloggi senza ventilazione meccanica controllata, edifici con indice di" & _
    " affollamento non noto"
        Me._optConcVapInt_2.UseVisualStyleBackColor = False
        '
        '_optConcVapInt_1
        '
        Me._optConcVapInt_1.AutoSize = True
        Me._optConcVapInt_1.BackColor = System.Drawing.Color.White
        Me._optConcVapInt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optConcVapInt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optConcVapInt_1.Location = New System.Drawing.Point(20, 131)
        Me._optConcVapInt_1.Name = "_optConcVapInt_1"
        Me._optConcVapInt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optConcVapInt_1.Size = New System.Drawing.Size(187, 17)
        Me._optConcVapInt_1.TabIndex = 2
        Me._optConcVapInt_1.Tag = "4"
        Me._optConcVapInt_1.Text = "Classe 4 - Palestre, cucine, mense"
        Me._optConcVapInt_1.UseVisualStyleBackColor = False
        '
        '_optConcVapInt_0
        '
        Me._optConcVapInt_0.AutoSize = True
        Me._optConcVapInt_0.BackColor = System.Drawing.Color.White
        Me._optConcVapInt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optConcVapInt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optConcVapInt_0.Location = New System.Drawing.Point(20, 163)
        Me._optConcVapInt_0.Name = "_optConcVapInt_0"
        Me._optConcVapInt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optConcVapInt_0.Size = New System.Drawing.Size(349, 17)
        Me._optConcVapInt_0.TabIndex = 1
        Me._optConcVapInt_0.Tag = "5"
        Me._optConcVapInt_0.Text = "Classe 5 - Edifici particolari, per esempio lavanderie, distillerie, piscine"
        Me._optConcVapInt_0.UseVisualStyleBackColor = False
        '
        '_optConcVapInt_4
        '
        Me._optConcVapInt_4.AutoSize = True
        Me._optConcVapInt_4.BackColor = System.Drawing.Color.White
        Me._optConcVapInt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optConcVapInt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optConcVapInt_4.Location = New System.Drawing.Point(20, 35)
        Me._optConcVapInt_4.Name = "_optConcVapInt_4"
        Me._optConcVapInt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optConcVapInt_4.Size = New System.Drawing.Size(380, 17)
        Me._optConcVapInt_4.TabIndex = 6
        Me._optConcVapInt_4.Tag = "1"
        Me._optConcVapInt_4.Text = "Classe 1 - Magazzini per stoccaggio di materiale secco, edifici non occupati"
        Me._optConcVapInt_4.UseVisualStyleBackColor = False
        '
        'fraCostanti
        '
        Me.fraCostanti.BackColor = System.Drawing.Color.White
        Me.fraCostanti.Controls.Add(Me.txtTempInt)
        Me.fraCostanti.Controls.Add(Me.txtUmid)
        Me.fraCostanti.Controls.Add(Me._lblTempInt_0)
        Me.fraCostanti.Controls.Add(Me._lblTempInt_1)
        Me.fraCostanti.Controls.Add(Me._lblTempInt_2)
        Me.fraCostanti.Controls.Add(Me._lblTempInt_3)
        Me.fraCostanti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCostanti.Location = New System.Drawing.Point(496, 5)
        Me.fraCostanti.Name = "fraCostanti"
        Me.fraCostanti.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCostanti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCostanti.Size = New System.Drawing.Size(422, 215)
        Me.fraCostanti.TabIndex = 91
        Me.fraCostanti.TabStop = False
        Me.fraCostanti.Visible = False
        '
        'txtTempInt
        '
        Me.txtTempInt.AcceptsReturn = True
        Me.txtTempInt.BackColor = System.Drawing.SystemColors.Window
        Me.txtTempInt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTempInt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempInt.Location = New System.Drawing.Point(235, 66)
        Me.txtTempInt.MaxLength = 0
        Me.txtTempInt.Name = "txtTempInt"
        Me.txtTempInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTempInt.Size = New System.Drawing.Size(49, 20)
        Me.txtTempInt.TabIndex = 1
        '
        'txtUmid
        '
        Me.txtUmid.AcceptsReturn = True
        Me.txtUmid.BackColor = System.Drawing.SystemColors.Window
        Me.txtUmid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUmid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUmid.Location = New System.Drawing.Point(235, 128)
        Me.txtUmid.MaxLength = 0
        Me.txtUmid.Name = "txtUmid"
        Me.txtUmid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUmid.Size = New System.Drawing.Size(49, 20)
        Me.txtUmid.TabIndex = 4
        '
        '_lblTempInt_0
        '
        Me._lblTempInt_0.AutoSize = True
        Me._lblTempInt_0.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_0.Location = New System.Drawing.Point(127, 70)
        Me._lblTempInt_0.Name = "_lblTempInt_0"
        Me._lblTempInt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_0.Size = New System.Drawing.Size(102, 13)
        Me._lblTempInt_0.TabIndex = 0
        Me._lblTempInt_0.Text = "Temperatura interna"
        Me._lblTempInt_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblTempInt_1
        '
        Me._lblTempInt_1.AutoSize = True
        Me._lblTempInt_1.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_1.Location = New System.Drawing.Point(290, 70)
        Me._lblTempInt_1.Name = "_lblTempInt_1"
        Me._lblTempInt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_1.Size = New System.Drawing.Size(18, 13)
        Me._lblTempInt_1.TabIndex = 2
        Me._lblTempInt_1.Text = "°C"
        Me._lblTempInt_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblTempInt_2
        '
        Me._lblTempInt_2.AutoSize = True
        Me._lblTempInt_2.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_2.Location = New System.Drawing.Point(290, 132)
        Me._lblTempInt_2.Name = "_lblTempInt_2"
        Me._lblTempInt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_2.Size = New System.Drawing.Size(15, 13)
        Me._lblTempInt_2.TabIndex = 5
        Me._lblTempInt_2.Text = "%"
        Me._lblTempInt_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblTempInt_3
        '
        Me._lblTempInt_3.AutoSize = True
        Me._lblTempInt_3.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_3.Location = New System.Drawing.Point(115, 132)
        Me._lblTempInt_3.Name = "_lblTempInt_3"
        Me._lblTempInt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_3.Size = New System.Drawing.Size(114, 13)
        Me._lblTempInt_3.TabIndex = 3
        Me._lblTempInt_3.Text = "Umidità relativa interna"
        Me._lblTempInt_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraProdVap
        '
        Me.fraProdVap.BackColor = System.Drawing.Color.White
        Me.fraProdVap.Controls.Add(Me.GroupBox1)
        Me.fraProdVap.Controls.Add(Me.txtVolume)
        Me.fraProdVap.Controls.Add(Me._lblTempInt_6)
        Me.fraProdVap.Controls.Add(Me.txtProdVap)
        Me.fraProdVap.Controls.Add(Me._lblTempInt_4)
        Me.fraProdVap.Controls.Add(Me._lblTempInt_5)
        Me.fraProdVap.Controls.Add(Me._lblTempInt_7)
        Me.fraProdVap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraProdVap.Location = New System.Drawing.Point(496, 5)
        Me.fraProdVap.Name = "fraProdVap"
        Me.fraProdVap.Padding = New System.Windows.Forms.Padding(0)
        Me.fraProdVap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraProdVap.Size = New System.Drawing.Size(422, 215)
        Me.fraProdVap.TabIndex = 90
        Me.fraProdVap.TabStop = False
        Me.fraProdVap.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.BtnInfo)
        Me.GroupBox1.Controls.Add(Me.rbtNcost)
        Me.GroupBox1.Controls.Add(Me.rbtNtemp)
        Me.GroupBox1.Controls.Add(Me.pnlNcost)
        Me.GroupBox1.Controls.Add(Me.pnlNtemp)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(21, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(381, 124)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ricambi d'aria"
        '
        'BtnInfo
        '
        Me.BtnInfo.BackColor = System.Drawing.Color.White
        Me.BtnInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnInfo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfo.FlatAppearance.BorderSize = 0
        Me.BtnInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfo.Location = New System.Drawing.Point(335, 51)
        Me.BtnInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtnInfo.Name = "BtnInfo"
        Me.BtnInfo.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfo.TabIndex = 53
        Me.BtnInfo.UseVisualStyleBackColor = False
        '
        'rbtNcost
        '
        Me.rbtNcost.BackColor = System.Drawing.Color.White
        Me.rbtNcost.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtNcost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtNcost.Location = New System.Drawing.Point(13, 39)
        Me.rbtNcost.Name = "rbtNcost"
        Me.rbtNcost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtNcost.Size = New System.Drawing.Size(70, 17)
        Me.rbtNcost.TabIndex = 0
        Me.rbtNcost.TabStop = True
        Me.rbtNcost.Tag = "1"
        Me.rbtNcost.Text = "costanti"
        Me.rbtNcost.UseVisualStyleBackColor = False
        '
        'rbtNtemp
        '
        Me.rbtNtemp.BackColor = System.Drawing.Color.White
        Me.rbtNtemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtNtemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtNtemp.Location = New System.Drawing.Point(13, 68)
        Me.rbtNtemp.Name = "rbtNtemp"
        Me.rbtNtemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtNtemp.Size = New System.Drawing.Size(169, 36)
        Me.rbtNtemp.TabIndex = 1
        Me.rbtNtemp.TabStop = True
        Me.rbtNtemp.Tag = "0"
        Me.rbtNtemp.Text = "dipendenti dalla temperatura esterna T:                n=a+bT"
        Me.rbtNtemp.UseVisualStyleBackColor = False
        '
        'pnlNcost
        '
        Me.pnlNcost.Controls.Add(Me.txtRicAria)
        Me.pnlNcost.Controls.Add(Me.Label12)
        Me.pnlNcost.Controls.Add(Me.Label13)
        Me.pnlNcost.Location = New System.Drawing.Point(188, 31)
        Me.pnlNcost.Name = "pnlNcost"
        Me.pnlNcost.Size = New System.Drawing.Size(131, 33)
        Me.pnlNcost.TabIndex = 3
        '
        'txtRicAria
        '
        Me.txtRicAria.AcceptsReturn = True
        Me.txtRicAria.BackColor = System.Drawing.SystemColors.Window
        Me.txtRicAria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRicAria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRicAria.Location = New System.Drawing.Point(32, 7)
        Me.txtRicAria.MaxLength = 0
        Me.txtRicAria.Name = "txtRicAria"
        Me.txtRicAria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRicAria.Size = New System.Drawing.Size(50, 20)
        Me.txtRicAria.TabIndex = 1
        Me.txtRicAria.Tag = "cost"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(7, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(19, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "n="
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(88, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(19, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "h" & Global.Microsoft.VisualBasic.ChrW(173) & "¹"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Visible = False
        '
        'pnlNtemp
        '
        Me.pnlNtemp.Controls.Add(Me.txtRicAria0)
        Me.pnlNtemp.Controls.Add(Me.txtRicAria1)
        Me.pnlNtemp.Controls.Add(Me.Label11)
        Me.pnlNtemp.Controls.Add(Me.Label7)
        Me.pnlNtemp.Controls.Add(Me.Label10)
        Me.pnlNtemp.Controls.Add(Me.Label8)
        Me.pnlNtemp.Location = New System.Drawing.Point(188, 31)
        Me.pnlNtemp.Name = "pnlNtemp"
        Me.pnlNtemp.Size = New System.Drawing.Size(142, 74)
        Me.pnlNtemp.TabIndex = 4
        '
        'txtRicAria0
        '
        Me.txtRicAria0.AcceptsReturn = True
        Me.txtRicAria0.BackColor = System.Drawing.SystemColors.Window
        Me.txtRicAria0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRicAria0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRicAria0.Location = New System.Drawing.Point(32, 7)
        Me.txtRicAria0.MaxLength = 0
        Me.txtRicAria0.Name = "txtRicAria0"
        Me.txtRicAria0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRicAria0.Size = New System.Drawing.Size(50, 20)
        Me.txtRicAria0.TabIndex = 1
        Me.txtRicAria0.Tag = "0"
        '
        'txtRicAria1
        '
        Me.txtRicAria1.AcceptsReturn = True
        Me.txtRicAria1.BackColor = System.Drawing.SystemColors.Window
        Me.txtRicAria1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRicAria1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRicAria1.Location = New System.Drawing.Point(32, 43)
        Me.txtRicAria1.MaxLength = 0
        Me.txtRicAria1.Name = "txtRicAria1"
        Me.txtRicAria1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRicAria1.Size = New System.Drawing.Size(50, 20)
        Me.txtRicAria1.TabIndex = 4
        Me.txtRicAria1.Tag = "1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(88, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "(°Ch)" & Global.Microsoft.VisualBasic.ChrW(173) & "¹"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(7, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(19, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "a="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(88, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(19, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "h" & Global.Microsoft.VisualBasic.ChrW(173) & "¹"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(7, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "b="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVolume
        '
        Me.txtVolume.AcceptsReturn = True
        Me.txtVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolume.Location = New System.Drawing.Point(241, 56)
        Me.txtVolume.MaxLength = 0
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolume.Size = New System.Drawing.Size(50, 20)
        Me.txtVolume.TabIndex = 4
        '
        '_lblTempInt_6
        '
        Me._lblTempInt_6.AutoSize = True
        Me._lblTempInt_6.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_6.Location = New System.Drawing.Point(297, 60)
        Me._lblTempInt_6.Name = "_lblTempInt_6"
        Me._lblTempInt_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_6.Size = New System.Drawing.Size(18, 13)
        Me._lblTempInt_6.TabIndex = 5
        Me._lblTempInt_6.Text = "m³"
        Me._lblTempInt_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProdVap
        '
        Me.txtProdVap.AcceptsReturn = True
        Me.txtProdVap.BackColor = System.Drawing.SystemColors.Window
        Me.txtProdVap.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProdVap.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProdVap.Location = New System.Drawing.Point(241, 20)
        Me.txtProdVap.MaxLength = 0
        Me.txtProdVap.Name = "txtProdVap"
        Me.txtProdVap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProdVap.Size = New System.Drawing.Size(50, 20)
        Me.txtProdVap.TabIndex = 1
        '
        '_lblTempInt_4
        '
        Me._lblTempInt_4.AutoSize = True
        Me._lblTempInt_4.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_4.Location = New System.Drawing.Point(297, 24)
        Me._lblTempInt_4.Name = "_lblTempInt_4"
        Me._lblTempInt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_4.Size = New System.Drawing.Size(30, 13)
        Me._lblTempInt_4.TabIndex = 2
        Me._lblTempInt_4.Text = "kg/h"
        Me._lblTempInt_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblTempInt_5
        '
        Me._lblTempInt_5.AutoSize = True
        Me._lblTempInt_5.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_5.Location = New System.Drawing.Point(128, 24)
        Me._lblTempInt_5.Name = "_lblTempInt_5"
        Me._lblTempInt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_5.Size = New System.Drawing.Size(107, 13)
        Me._lblTempInt_5.TabIndex = 0
        Me._lblTempInt_5.Text = "Produzione di vapore"
        Me._lblTempInt_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblTempInt_7
        '
        Me._lblTempInt_7.AutoSize = True
        Me._lblTempInt_7.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_7.Location = New System.Drawing.Point(129, 60)
        Me._lblTempInt_7.Name = "_lblTempInt_7"
        Me._lblTempInt_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_7.Size = New System.Drawing.Size(106, 13)
        Me._lblTempInt_7.TabIndex = 3
        Me._lblTempInt_7.Text = "Volume dell'ambiente"
        Me._lblTempInt_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.Iris.My.Resources.Resources.Indoor
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(20, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 51)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(90, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 25)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Dati climatici interni"
        '
        'PnlFrsi
        '
        Me.PnlFrsi.BackColor = System.Drawing.Color.Red
        Me.PnlFrsi.Controls.Add(Me.LblFrsi1)
        Me.PnlFrsi.ForeColor = System.Drawing.Color.Red
        Me.PnlFrsi.Location = New System.Drawing.Point(20, 634)
        Me.PnlFrsi.Name = "PnlFrsi"
        Me.PnlFrsi.Size = New System.Drawing.Size(1026, 46)
        Me.PnlFrsi.TabIndex = 103
        Me.PnlFrsi.Visible = False
        '
        'LblFrsi1
        '
        Me.LblFrsi1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LblFrsi1.BackColor = System.Drawing.Color.White
        Me.LblFrsi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblFrsi1.Location = New System.Drawing.Point(2, 2)
        Me.LblFrsi1.Name = "LblFrsi1"
        Me.LblFrsi1.Size = New System.Drawing.Size(1022, 42)
        Me.LblFrsi1.TabIndex = 28
        Me.LblFrsi1.Text = resources.GetString("LblFrsi1.Text")
        '
        'FrmClimaInt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1065, 737)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmClimaInt"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati climatici interni"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdFattTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.fraDatiNoti.ResumeLayout(False)
        Me.fraDatiNoti.PerformLayout()
        Me.fraConcVap.ResumeLayout(False)
        Me.fraConcVap.PerformLayout()
        Me.fraCostanti.ResumeLayout(False)
        Me.fraCostanti.PerformLayout()
        Me.fraProdVap.ResumeLayout(False)
        Me.fraProdVap.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlNcost.ResumeLayout(False)
        Me.pnlNcost.PerformLayout()
        Me.pnlNtemp.ResumeLayout(False)
        Me.pnlNtemp.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlFrsi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents lblRmin80 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _lblRis_1 As System.Windows.Forms.Label
    Friend WithEvents PnlFrsi As System.Windows.Forms.Panel
    Friend WithEvents LblFrsi1 As System.Windows.Forms.Label
    Friend WithEvents lblRmin100 As System.Windows.Forms.Label
    Public WithEvents txtTempInt As System.Windows.Forms.TextBox
    Public WithEvents txtUmid As System.Windows.Forms.TextBox
    Public WithEvents _lblTempInt_0 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_1 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_2 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_3 As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlNcost As System.Windows.Forms.Panel
    Public WithEvents txtRicAria As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents rbtNcost As System.Windows.Forms.RadioButton
    Public WithEvents rbtNtemp As System.Windows.Forms.RadioButton
    Friend WithEvents pnlNtemp As System.Windows.Forms.Panel
    Public WithEvents txtRicAria0 As System.Windows.Forms.TextBox
    Public WithEvents txtRicAria1 As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtVolume As System.Windows.Forms.TextBox
    Public WithEvents _lblTempInt_6 As System.Windows.Forms.Label
    Public WithEvents txtProdVap As System.Windows.Forms.TextBox
    Public WithEvents _lblTempInt_4 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_5 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_7 As System.Windows.Forms.Label
    Public WithEvents _optConcVapInt_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optConcVapInt_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optConcVapInt_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optConcVapInt_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optConcVapInt_4 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnInfo As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblMese80 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblMese100 As System.Windows.Forms.Label
    Public WithEvents _lblRis_0 As System.Windows.Forms.Label
    Public WithEvents fraDatiNoti As System.Windows.Forms.GroupBox
    Public WithEvents cmdStandard As System.Windows.Forms.Button
    Public WithEvents _optDati_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optDati_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optDati_0 As System.Windows.Forms.RadioButton
    Friend WithEvents fraConcVap As System.Windows.Forms.GroupBox
    Friend WithEvents fraCostanti As System.Windows.Forms.GroupBox
    Friend WithEvents fraProdVap As System.Windows.Forms.GroupBox
    Friend WithEvents BtnInfoCC As System.Windows.Forms.Button
    Friend WithEvents ChkCasaClima As System.Windows.Forms.CheckBox
    Friend WithEvents grdFattTemp As System.Windows.Forms.DataGridView
    Friend WithEvents tempEst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pressEst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempInt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pressInt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pressSat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempSupMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArch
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArch))
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAggOpaArch = New System.Windows.Forms.Button()
        Me.GrdOpa = New System.Windows.Forms.DataGridView()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GrdFin = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnAggFinNew = New System.Windows.Forms.Button()
        Me.btnProgPan = New System.Windows.Forms.Button()
        Me.btnProgApollo = New System.Windows.Forms.Button()
        Me.TabArch = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnGiuOpa = New System.Windows.Forms.Button()
        Me.BtnSuOpa = New System.Windows.Forms.Button()
        Me.BtnXML = New System.Windows.Forms.Button()
        Me.BtnAggOpaNew = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.BtnGiuFin = New System.Windows.Forms.Button()
        Me.BtnSuFin = New System.Windows.Forms.Button()
        Me.BtnAggFinArch = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.BtnCalc = New System.Windows.Forms.Button()
        Me.BtnSalva = New System.Windows.Forms.Button()
        Me.BtnAggSBnew = New System.Windows.Forms.Button()
        Me.BtnGiuSB = New System.Windows.Forms.Button()
        Me.BtnSuSB = New System.Windows.Forms.Button()
        Me.GrdSB = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.BtnAggSBarch = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmsNuovo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SBsemplToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SBnewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.GrdOpa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdFin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabArch.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.GrdSB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsNuovo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAggOpaArch
        '
        Me.btnAggOpaArch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAggOpaArch.Location = New System.Drawing.Point(863, 56)
        Me.btnAggOpaArch.Name = "btnAggOpaArch"
        Me.btnAggOpaArch.Size = New System.Drawing.Size(80, 40)
        Me.btnAggOpaArch.TabIndex = 2
        Me.btnAggOpaArch.Text = "Aggiungi da archivio"
        Me.btnAggOpaArch.UseVisualStyleBackColor = True
        '
        'GrdOpa
        '
        Me.GrdOpa.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.GrdOpa.AllowUserToAddRows = False
        Me.GrdOpa.AllowUserToDeleteRows = False
        Me.GrdOpa.AllowUserToResizeColumns = False
        Me.GrdOpa.AllowUserToResizeRows = False
        Me.GrdOpa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GrdOpa.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.GrdOpa.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdOpa.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GrdOpa.ColumnHeadersHeight = 60
        Me.GrdOpa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdOpa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column24, Me.Column6, Me.Column9, Me.Column7, Me.Column1, Me.Column2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdOpa.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrdOpa.Location = New System.Drawing.Point(10, 10)
        Me.GrdOpa.MultiSelect = False
        Me.GrdOpa.Name = "GrdOpa"
        Me.GrdOpa.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdOpa.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GrdOpa.RowHeadersWidth = 50
        Me.GrdOpa.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdOpa.Size = New System.Drawing.Size(847, 459)
        Me.GrdOpa.TabIndex = 19
        '
        'Column24
        '
        Me.Column24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column24.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column24.HeaderText = "Descrizione"
        Me.Column24.MinimumWidth = 100
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        '
        'Column6
        '
        DataGridViewCellStyle5.Format = "F3"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column6.HeaderText = "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.ToolTipText = "Trasmittanza"
        Me.Column6.Width = 80
        '
        'Column9
        '
        DataGridViewCellStyle6.Format = "F3"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column9.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.ToolTipText = "Spessore"
        Me.Column9.Width = 80
        '
        'Column7
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = "Modifica"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column7.Width = 80
        '
        'Column1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = "Duplica"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = "Elimina"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = Global.Iris.My.Resources.Resources.Icona_opaco
        Me.PictureBox1.Location = New System.Drawing.Point(863, 156)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 74)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 24
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = Global.Iris.My.Resources.Resources.Icona_finestre
        Me.PictureBox2.Location = New System.Drawing.Point(863, 156)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(80, 74)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 31
        Me.PictureBox2.TabStop = False
        '
        'GrdFin
        '
        Me.GrdFin.AllowUserToAddRows = False
        Me.GrdFin.AllowUserToDeleteRows = False
        Me.GrdFin.AllowUserToResizeColumns = False
        Me.GrdFin.AllowUserToResizeRows = False
        Me.GrdFin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GrdFin.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.GrdFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdFin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.GrdFin.ColumnHeadersHeight = 60
        Me.GrdFin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdFin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn12, Me.Column8, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdFin.DefaultCellStyle = DataGridViewCellStyle11
        Me.GrdFin.Location = New System.Drawing.Point(10, 10)
        Me.GrdFin.MultiSelect = False
        Me.GrdFin.Name = "GrdFin"
        Me.GrdFin.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdFin.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.GrdFin.RowHeadersWidth = 50
        Me.GrdFin.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdFin.Size = New System.Drawing.Size(847, 459)
        Me.GrdFin.TabIndex = 30
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle14.Format = "F3"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn12.HeaderText = "Uw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.ToolTipText = "Trasmittanza"
        Me.DataGridViewTextBoxColumn12.Width = 80
        '
        'Column8
        '
        DataGridViewCellStyle15.Format = "F3"
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column8.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.ToolTipText = "Spessore"
        Me.Column8.Width = 80
        '
        'Column3
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.NullValue = "Modifica"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 80
        '
        'Column4
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.NullValue = "Duplica"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 80
        '
        'Column5
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.NullValue = "Elimina"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 80
        '
        'btnAggFinNew
        '
        Me.btnAggFinNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAggFinNew.Location = New System.Drawing.Point(863, 10)
        Me.btnAggFinNew.Name = "btnAggFinNew"
        Me.btnAggFinNew.Size = New System.Drawing.Size(80, 40)
        Me.btnAggFinNew.TabIndex = 1
        Me.btnAggFinNew.Text = "Aggiungi nuovo"
        Me.btnAggFinNew.UseVisualStyleBackColor = True
        '
        'btnProgPan
        '
        Me.btnProgPan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProgPan.Location = New System.Drawing.Point(863, 102)
        Me.btnProgPan.Name = "btnProgPan"
        Me.btnProgPan.Size = New System.Drawing.Size(80, 48)
        Me.btnProgPan.TabIndex = 3
        Me.btnProgPan.Text = "Importa progetto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PAN"
        Me.btnProgPan.UseVisualStyleBackColor = True
        '
        'btnProgApollo
        '
        Me.btnProgApollo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProgApollo.Location = New System.Drawing.Point(863, 102)
        Me.btnProgApollo.Name = "btnProgApollo"
        Me.btnProgApollo.Size = New System.Drawing.Size(80, 48)
        Me.btnProgApollo.TabIndex = 3
        Me.btnProgApollo.Text = "Importa progetto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "APOLLO"
        Me.btnProgApollo.UseVisualStyleBackColor = True
        '
        'TabArch
        '
        Me.TabArch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabArch.Controls.Add(Me.TabPage1)
        Me.TabArch.Controls.Add(Me.TabPage2)
        Me.TabArch.Controls.Add(Me.TabPage3)
        Me.TabArch.Location = New System.Drawing.Point(20, 86)
        Me.TabArch.Name = "TabArch"
        Me.TabArch.SelectedIndex = 0
        Me.TabArch.Size = New System.Drawing.Size(957, 501)
        Me.TabArch.TabIndex = 32
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.BtnGiuOpa)
        Me.TabPage1.Controls.Add(Me.BtnSuOpa)
        Me.TabPage1.Controls.Add(Me.BtnXML)
        Me.TabPage1.Controls.Add(Me.BtnAggOpaNew)
        Me.TabPage1.Controls.Add(Me.btnProgPan)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.btnAggOpaArch)
        Me.TabPage1.Controls.Add(Me.GrdOpa)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(949, 475)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Elementi opachi"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'BtnGiuOpa
        '
        Me.BtnGiuOpa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnGiuOpa.FlatAppearance.BorderSize = 0
        Me.BtnGiuOpa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnGiuOpa.BackgroundImage = Global.Iris.My.Resources.Resources.down
        Me.BtnGiuOpa.Location = New System.Drawing.Point(11, 39)
        Me.BtnGiuOpa.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnGiuOpa.Name = "BtnGiuOpa"
        Me.BtnGiuOpa.Size = New System.Drawing.Size(48, 30)
        Me.BtnGiuOpa.TabIndex = 117
        Me.BtnGiuOpa.UseVisualStyleBackColor = True
        '
        'BtnSuOpa
        '
        Me.BtnSuOpa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnSuOpa.FlatAppearance.BorderSize = 0
        Me.BtnSuOpa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnSuOpa.BackgroundImage = Global.Iris.My.Resources.Resources.up
        Me.BtnSuOpa.Location = New System.Drawing.Point(11, 11)
        Me.BtnSuOpa.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSuOpa.Name = "BtnSuOpa"
        Me.BtnSuOpa.Size = New System.Drawing.Size(48, 29)
        Me.BtnSuOpa.TabIndex = 118
        Me.BtnSuOpa.UseVisualStyleBackColor = True
        '
        'BtnXML
        '
        Me.BtnXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnXML.Location = New System.Drawing.Point(863, 248)
        Me.BtnXML.Name = "BtnXML"
        Me.BtnXML.Size = New System.Drawing.Size(80, 40)
        Me.BtnXML.TabIndex = 25
        Me.BtnXML.Text = "Importa da XML"
        Me.BtnXML.UseVisualStyleBackColor = True
        '
        'BtnAggOpaNew
        '
        Me.BtnAggOpaNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAggOpaNew.Location = New System.Drawing.Point(863, 10)
        Me.BtnAggOpaNew.Name = "BtnAggOpaNew"
        Me.BtnAggOpaNew.Size = New System.Drawing.Size(80, 40)
        Me.BtnAggOpaNew.TabIndex = 1
        Me.BtnAggOpaNew.Text = "Aggiungi nuovo"
        Me.BtnAggOpaNew.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.BtnGiuFin)
        Me.TabPage2.Controls.Add(Me.BtnSuFin)
        Me.TabPage2.Controls.Add(Me.BtnAggFinArch)
        Me.TabPage2.Controls.Add(Me.btnProgApollo)
        Me.TabPage2.Controls.Add(Me.GrdFin)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.btnAggFinNew)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(949, 475)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Elementi trasparenti"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'BtnGiuFin
        '
        Me.BtnGiuFin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnGiuFin.FlatAppearance.BorderSize = 0
        Me.BtnGiuFin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnGiuFin.BackgroundImage = Global.Iris.My.Resources.Resources.down
        Me.BtnGiuFin.Location = New System.Drawing.Point(11, 39)
        Me.BtnGiuFin.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnGiuFin.Name = "BtnGiuFin"
        Me.BtnGiuFin.Size = New System.Drawing.Size(48, 30)
        Me.BtnGiuFin.TabIndex = 117
        Me.BtnGiuFin.UseVisualStyleBackColor = True
        '
        'BtnSuFin
        '
        Me.BtnSuFin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnSuFin.FlatAppearance.BorderSize = 0
        Me.BtnSuFin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnSuFin.BackgroundImage = Global.Iris.My.Resources.Resources.up
        Me.BtnSuFin.Location = New System.Drawing.Point(11, 11)
        Me.BtnSuFin.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSuFin.Name = "BtnSuFin"
        Me.BtnSuFin.Size = New System.Drawing.Size(48, 29)
        Me.BtnSuFin.TabIndex = 118
        Me.BtnSuFin.UseVisualStyleBackColor = True
        '
        'BtnAggFinArch
        '
        Me.BtnAggFinArch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAggFinArch.Location = New System.Drawing.Point(863, 56)
        Me.BtnAggFinArch.Name = "BtnAggFinArch"
        Me.BtnAggFinArch.Size = New System.Drawing.Size(80, 40)
        Me.BtnAggFinArch.TabIndex = 2
        Me.BtnAggFinArch.Text = "Aggiungi da archivio"
        Me.BtnAggFinArch.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.BtnCalc)
        Me.TabPage3.Controls.Add(Me.BtnSalva)
        Me.TabPage3.Controls.Add(Me.BtnAggSBnew)
        Me.TabPage3.Controls.Add(Me.BtnGiuSB)
        Me.TabPage3.Controls.Add(Me.BtnSuSB)
        Me.TabPage3.Controls.Add(Me.GrdSB)
        Me.TabPage3.Controls.Add(Me.BtnAggSBarch)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(949, 475)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Cassonetti"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'BtnCalc
        '
        Me.BtnCalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCalc.Location = New System.Drawing.Point(863, 102)
        Me.BtnCalc.Name = "BtnCalc"
        Me.BtnCalc.Size = New System.Drawing.Size(80, 40)
        Me.BtnCalc.TabIndex = 4
        Me.BtnCalc.Text = "Calcola" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tutti"
        Me.BtnCalc.UseVisualStyleBackColor = True
        '
        'BtnSalva
        '
        Me.BtnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSalva.Location = New System.Drawing.Point(863, 148)
        Me.BtnSalva.Name = "BtnSalva"
        Me.BtnSalva.Size = New System.Drawing.Size(80, 40)
        Me.BtnSalva.TabIndex = 5
        Me.BtnSalva.Text = "Salva" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tutti"
        Me.BtnSalva.UseVisualStyleBackColor = True
        '
        'BtnAggSBnew
        '
        Me.BtnAggSBnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAggSBnew.Location = New System.Drawing.Point(863, 10)
        Me.BtnAggSBnew.Name = "BtnAggSBnew"
        Me.BtnAggSBnew.Size = New System.Drawing.Size(80, 40)
        Me.BtnAggSBnew.TabIndex = 1
        Me.BtnAggSBnew.Text = "Aggiungi nuovo"
        Me.BtnAggSBnew.UseVisualStyleBackColor = True
        '
        'BtnGiuSB
        '
        Me.BtnGiuSB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnGiuSB.FlatAppearance.BorderSize = 0
        Me.BtnGiuSB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnGiuSB.BackgroundImage = Global.Iris.My.Resources.Resources.down
        Me.BtnGiuSB.Location = New System.Drawing.Point(11, 39)
        Me.BtnGiuSB.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnGiuSB.Name = "BtnGiuSB"
        Me.BtnGiuSB.Size = New System.Drawing.Size(48, 30)
        Me.BtnGiuSB.TabIndex = 126
        Me.BtnGiuSB.UseVisualStyleBackColor = True
        '
        'BtnSuSB
        '
        Me.BtnSuSB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnSuSB.FlatAppearance.BorderSize = 0
        Me.BtnSuSB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnSuSB.BackgroundImage = Global.Iris.My.Resources.Resources.up
        Me.BtnSuSB.Location = New System.Drawing.Point(11, 11)
        Me.BtnSuSB.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSuSB.Name = "BtnSuSB"
        Me.BtnSuSB.Size = New System.Drawing.Size(48, 29)
        Me.BtnSuSB.TabIndex = 127
        Me.BtnSuSB.UseVisualStyleBackColor = True
        '
        'GrdSB
        '
        Me.GrdSB.AllowUserToAddRows = False
        Me.GrdSB.AllowUserToDeleteRows = False
        Me.GrdSB.AllowUserToResizeColumns = False
        Me.GrdSB.AllowUserToResizeRows = False
        Me.GrdSB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GrdSB.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.GrdSB.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdSB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.GrdSB.ColumnHeadersHeight = 60
        Me.GrdSB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdSB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.DataGridViewButtonColumn1})
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdSB.DefaultCellStyle = DataGridViewCellStyle36
        Me.GrdSB.Location = New System.Drawing.Point(10, 10)
        Me.GrdSB.MultiSelect = False
        Me.GrdSB.Name = "GrdSB"
        Me.GrdSB.ReadOnly = True
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdSB.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.GrdSB.RowHeadersWidth = 50
        Me.GrdSB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdSB.Size = New System.Drawing.Size(847, 459)
        Me.GrdSB.TabIndex = 19
        Me.GrdSB.Tag = "SB"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewTextBoxColumn3.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle39.Format = "F3"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewTextBoxColumn5.HeaderText = "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.ToolTipText = "Trasmittanza"
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'Column10
        '
        DataGridViewCellStyle40.Format = "F3"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle40
        Me.Column10.HeaderText = "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²]"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.ToolTipText = "Area"
        Me.Column10.Width = 80
        '
        'Column11
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.NullValue = "Modifica"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle41
        Me.Column11.HeaderText = ""
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 80
        '
        'Column12
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.NullValue = "Duplica"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle42
        Me.Column12.HeaderText = ""
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 80
        '
        'Column13
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.NullValue = "Elimina"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle43
        Me.Column13.HeaderText = ""
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 80
        '
        'DataGridViewButtonColumn1
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.NullValue = "Salva"
        Me.DataGridViewButtonColumn1.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewButtonColumn1.HeaderText = "Salva in archivio"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.ReadOnly = True
        Me.DataGridViewButtonColumn1.Width = 80
        '
        'BtnAggSBarch
        '
        Me.BtnAggSBarch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAggSBarch.Location = New System.Drawing.Point(863, 56)
        Me.BtnAggSBarch.Name = "BtnAggSBarch"
        Me.BtnAggSBarch.Size = New System.Drawing.Size(80, 40)
        Me.BtnAggSBarch.TabIndex = 3
        Me.BtnAggSBarch.Tag = "SB"
        Me.BtnAggSBarch.Text = "Aggiungi da archivio"
        Me.BtnAggSBarch.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TabArch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(989, 590)
        Me.Panel1.TabIndex = 33
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = Global.Iris.My.Resources.Resources.Edifici
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox7.InitialImage = Nothing
        Me.PictureBox7.Location = New System.Drawing.Point(20, 21)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(50, 51)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 104
        Me.PictureBox7.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(90, 47)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 25)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "Elenco componenti"
        '
        'cmsNuovo
        '
        Me.cmsNuovo.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsNuovo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SBsemplToolStripMenuItem, Me.SBnewToolStripMenuItem})
        Me.cmsNuovo.Name = "cmsImporta"
        Me.cmsNuovo.Size = New System.Drawing.Size(183, 48)
        Me.cmsNuovo.Tag = ""
        '
        'SBsemplToolStripMenuItem
        '
        Me.SBsemplToolStripMenuItem.Name = "SBsemplToolStripMenuItem"
        Me.SBsemplToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SBsemplToolStripMenuItem.Tag = ""
        Me.SBsemplToolStripMenuItem.Text = "Calcolo semplificato"
        '
        'SBnewToolStripMenuItem
        '
        Me.SBnewToolStripMenuItem.Name = "SBnewToolStripMenuItem"
        Me.SBnewToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SBnewToolStripMenuItem.Tag = ""
        Me.SBnewToolStripMenuItem.Text = "Calcolo analitico"
        '
        'FrmArch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(989, 590)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Icon = My.Resources.Resources.iris
        Me.Name = "FrmArch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco componenti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GrdOpa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdFin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabArch.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GrdSB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsNuovo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAggOpaArch As System.Windows.Forms.Button
    Friend WithEvents GrdOpa As System.Windows.Forms.DataGridView
    Friend WithEvents btnAggFinNew As System.Windows.Forms.Button
    Friend WithEvents GrdFin As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnProgPan As System.Windows.Forms.Button
    Friend WithEvents btnProgApollo As System.Windows.Forms.Button
    Friend WithEvents TabArch As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents BtnAggOpaNew As System.Windows.Forms.Button
    Friend WithEvents BtnAggFinArch As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GrdSB As System.Windows.Forms.DataGridView
    Friend WithEvents BtnAggSBarch As System.Windows.Forms.Button
    Friend WithEvents BtnXML As System.Windows.Forms.Button
    Friend WithEvents BtnGiuOpa As System.Windows.Forms.Button
    Friend WithEvents BtnSuOpa As System.Windows.Forms.Button
    Friend WithEvents BtnGiuFin As System.Windows.Forms.Button
    Friend WithEvents BtnSuFin As System.Windows.Forms.Button
    Friend WithEvents BtnGiuSB As System.Windows.Forms.Button
    Friend WithEvents BtnSuSB As System.Windows.Forms.Button
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents BtnAggSBnew As System.Windows.Forms.Button
    Friend WithEvents cmsNuovo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SBsemplToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SBnewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnCalc As System.Windows.Forms.Button
    Friend WithEvents BtnSalva As System.Windows.Forms.Button
End Class

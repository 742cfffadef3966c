<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPonti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPonti))
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.grpLegenda0 = New System.Windows.Forms.GroupBox()
        Me.LblBreak2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblNVerif10 = New System.Windows.Forms.Label()
        Me.LblVerif11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnSalvaIris = New System.Windows.Forms.Button()
        Me.BtnCalc = New System.Windows.Forms.Button()
        Me.BtnSalva = New System.Windows.Forms.Button()
        Me.btnGiu = New System.Windows.Forms.Button()
        Me.btnSu = New System.Windows.Forms.Button()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnXML = New System.Windows.Forms.Button()
        Me.BtnAgg = New System.Windows.Forms.Button()
        Me.BtnArch = New System.Windows.Forms.Button()
        Me.GrdPonti = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMod = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colDupl = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colElim = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.grpLegenda0.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPonti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpLegenda0
        '
        Me.grpLegenda0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLegenda0.Controls.Add(Me.LblBreak2)
        Me.grpLegenda0.Controls.Add(Me.Label5)
        Me.grpLegenda0.Controls.Add(Me.LblNVerif10)
        Me.grpLegenda0.Controls.Add(Me.LblVerif11)
        Me.grpLegenda0.Controls.Add(Me.Label2)
        Me.grpLegenda0.Controls.Add(Me.Label3)
        Me.grpLegenda0.Location = New System.Drawing.Point(896, 38)
        Me.grpLegenda0.Margin = New System.Windows.Forms.Padding(2)
        Me.grpLegenda0.Name = "grpLegenda0"
        Me.grpLegenda0.Padding = New System.Windows.Forms.Padding(2)
        Me.grpLegenda0.Size = New System.Drawing.Size(169, 108)
        Me.grpLegenda0.TabIndex = 107
        Me.grpLegenda0.TabStop = False
        Me.grpLegenda0.Text = "Rischio muffa superficiale"
        '
        'LblBreak2
        '
        Me.LblBreak2.Location = New System.Drawing.Point(18, 79)
        Me.LblBreak2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblBreak2.Name = "LblBreak2"
        Me.LblBreak2.Size = New System.Drawing.Size(22, 19)
        Me.LblBreak2.TabIndex = 37
        Me.LblBreak2.Text = "x"
        Me.LblBreak2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(44, 82)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Verifica non richiesta"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNVerif10
        '
        Me.LblNVerif10.Location = New System.Drawing.Point(18, 52)
        Me.LblNVerif10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNVerif10.Name = "LblNVerif10"
        Me.LblNVerif10.Size = New System.Drawing.Size(22, 19)
        Me.LblNVerif10.TabIndex = 5
        Me.LblNVerif10.Text = "x"
        Me.LblNVerif10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblVerif11
        '
        Me.LblVerif11.Location = New System.Drawing.Point(18, 25)
        Me.LblVerif11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblVerif11.Name = "LblVerif11"
        Me.LblVerif11.Size = New System.Drawing.Size(22, 19)
        Me.LblVerif11.TabIndex = 4
        Me.LblVerif11.Text = "x"
        Me.LblVerif11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 55)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Verifica non superata"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 28)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Verifica superata"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnSalvaIris
        '
        Me.BtnSalvaIris.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSalvaIris.Location = New System.Drawing.Point(1205, 62)
        Me.BtnSalvaIris.Name = "BtnSalvaIris"
        Me.BtnSalvaIris.Size = New System.Drawing.Size(80, 40)
        Me.BtnSalvaIris.TabIndex = 106
        Me.BtnSalvaIris.Text = "Salva" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " in iris.mdb"
        Me.BtnSalvaIris.UseVisualStyleBackColor = True
        Me.BtnSalvaIris.Visible = False
        '
        'BtnCalc
        '
        Me.BtnCalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCalc.Location = New System.Drawing.Point(1119, 107)
        Me.BtnCalc.Name = "BtnCalc"
        Me.BtnCalc.Size = New System.Drawing.Size(80, 40)
        Me.BtnCalc.TabIndex = 3
        Me.BtnCalc.Text = "Calcola" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tutti"
        Me.BtnCalc.UseVisualStyleBackColor = True
        '
        'BtnSalva
        '
        Me.BtnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSalva.Location = New System.Drawing.Point(1205, 106)
        Me.BtnSalva.Name = "BtnSalva"
        Me.BtnSalva.Size = New System.Drawing.Size(80, 40)
        Me.BtnSalva.TabIndex = 4
        Me.BtnSalva.Text = "Salva" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tutti"
        Me.BtnSalva.UseVisualStyleBackColor = True
        '
        'btnGiu
        '
        Me.btnGiu.BackgroundImage = CType(resources.GetObject("btnGiu.BackgroundImage"), System.Drawing.Image)
        Me.btnGiu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGiu.FlatAppearance.BorderSize = 0
        Me.btnGiu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.btnGiu.Location = New System.Drawing.Point(21, 182)
        Me.btnGiu.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGiu.Name = "btnGiu"
        Me.btnGiu.Size = New System.Drawing.Size(48, 30)
        Me.btnGiu.TabIndex = 7
        Me.btnGiu.UseVisualStyleBackColor = True
        '
        'btnSu
        '
        Me.btnSu.BackgroundImage = CType(resources.GetObject("btnSu.BackgroundImage"), System.Drawing.Image)
        Me.btnSu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSu.FlatAppearance.BorderSize = 0
        Me.btnSu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.btnSu.Location = New System.Drawing.Point(21, 154)
        Me.btnSu.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSu.Name = "btnSu"
        Me.btnSu.Size = New System.Drawing.Size(48, 30)
        Me.btnSu.TabIndex = 6
        Me.btnSu.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox7.InitialImage = Nothing
        Me.PictureBox7.Location = New System.Drawing.Point(20, 21)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(50, 51)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 102
        Me.PictureBox7.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(90, 47)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 25)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Elenco ponti termici"
        '
        'BtnXML
        '
        Me.BtnXML.Location = New System.Drawing.Point(192, 106)
        Me.BtnXML.Name = "BtnXML"
        Me.BtnXML.Size = New System.Drawing.Size(80, 40)
        Me.BtnXML.TabIndex = 2
        Me.BtnXML.Text = "Importa da XML"
        Me.BtnXML.UseVisualStyleBackColor = True
        '
        'BtnAgg
        '
        Me.BtnAgg.Location = New System.Drawing.Point(20, 106)
        Me.BtnAgg.Name = "BtnAgg"
        Me.BtnAgg.Size = New System.Drawing.Size(80, 40)
        Me.BtnAgg.TabIndex = 0
        Me.BtnAgg.Text = "Aggiungi nuovo"
        Me.BtnAgg.UseVisualStyleBackColor = True
        '
        'BtnArch
        '
        Me.BtnArch.Location = New System.Drawing.Point(106, 106)
        Me.BtnArch.Name = "BtnArch"
        Me.BtnArch.Size = New System.Drawing.Size(80, 40)
        Me.BtnArch.TabIndex = 1
        Me.BtnArch.Text = "Aggiungi da archivio"
        Me.BtnArch.UseVisualStyleBackColor = True
        '
        'GrdPonti
        '
        Me.GrdPonti.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.GrdPonti.AllowUserToAddRows = False
        Me.GrdPonti.AllowUserToDeleteRows = False
        Me.GrdPonti.AllowUserToResizeColumns = False
        Me.GrdPonti.AllowUserToResizeRows = False
        Me.GrdPonti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GrdPonti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.GrdPonti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdPonti.ColumnHeadersHeight = 60
        Me.GrdPonti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdPonti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column7, Me.Column3, Me.Column4, Me.Column8, Me.Column9, Me.Column5, Me.Column6, Me.colMod, Me.colDupl, Me.colElim, Me.Column1})
        Me.GrdPonti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GrdPonti.EnableHeadersVisualStyles = False
        Me.GrdPonti.Location = New System.Drawing.Point(20, 153)
        Me.GrdPonti.MultiSelect = False
        Me.GrdPonti.Name = "GrdPonti"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdPonti.RowHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.GrdPonti.RowHeadersWidth = 50
        Me.GrdPonti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdPonti.Size = New System.Drawing.Size(1265, 386)
        Me.GrdPonti.TabIndex = 5
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column2.HeaderText = "Descrizione"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.HeaderText = "Tipo"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 60
        '
        'Column3
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "N3"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle36
        Me.Column3.HeaderText = "Ψi [W/mK] "
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.ToolTipText = "Trasmittanza lineare interna"
        Me.Column3.Width = 80
        '
        'Column4
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "N3"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle37
        Me.Column4.HeaderText = "Ψe [W/mK] "
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.ToolTipText = "Trasmittanza lineare esterna"
        Me.Column4.Width = 80
        '
        'Column8
        '
        Me.Column8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column8.HeaderText = "Posizione dell'isolante"
        Me.Column8.Items.AddRange(New Object() {"sul lato esterno", "sul lato interno", "in intercapedine"})
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column8.Width = 120
        '
        'Column9
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle38
        Me.Column9.HeaderText = "Ψtab [W/mK] "
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.ToolTipText = "Trasmittanza lineare esterna per il calcolo della trasmittanza media limite"
        Me.Column9.Width = 80
        '
        'Column5
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle39
        Me.Column5.HeaderText = "Rischio condensa"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Visible = False
        Me.Column5.Width = 60
        '
        'Column6
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle40
        Me.Column6.HeaderText = "Rischio muffa"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 60
        '
        'colMod
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.NullValue = "Modifica"
        Me.colMod.DefaultCellStyle = DataGridViewCellStyle41
        Me.colMod.HeaderText = ""
        Me.colMod.Name = "colMod"
        Me.colMod.ReadOnly = True
        Me.colMod.Width = 80
        '
        'colDupl
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.NullValue = "Duplica"
        Me.colDupl.DefaultCellStyle = DataGridViewCellStyle42
        Me.colDupl.HeaderText = ""
        Me.colDupl.Name = "colDupl"
        Me.colDupl.ReadOnly = True
        Me.colDupl.Width = 80
        '
        'colElim
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.NullValue = "Elimina"
        Me.colElim.DefaultCellStyle = DataGridViewCellStyle43
        Me.colElim.HeaderText = ""
        Me.colElim.Name = "colElim"
        Me.colElim.ReadOnly = True
        Me.colElim.Width = 80
        '
        'Column1
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.NullValue = "Salva"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle44
        Me.Column1.HeaderText = "Salva in archivio"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.Width = 80
        '
        'FrmPonti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1297, 551)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSu)
        Me.Controls.Add(Me.grpLegenda0)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.BtnSalvaIris)
        Me.Controls.Add(Me.BtnCalc)
        Me.Controls.Add(Me.BtnArch)
        Me.Controls.Add(Me.BtnSalva)
        Me.Controls.Add(Me.BtnAgg)
        Me.Controls.Add(Me.btnGiu)
        Me.Controls.Add(Me.BtnXML)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GrdPonti)
        Me.Icon = Global.Iris.My.Resources.Resources.iris
        Me.Name = "FrmPonti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco ponti termici"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grpLegenda0.ResumeLayout(False)
        Me.grpLegenda0.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPonti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnGiu As Button
    Friend WithEvents btnSu As Button
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnXML As Button
    Friend WithEvents BtnAgg As Button
    Friend WithEvents BtnArch As Button
    Friend WithEvents GrdPonti As DataGridView
    Friend WithEvents BtnSalva As Button
    Friend WithEvents BtnCalc As Button
    Friend WithEvents BtnSalvaIris As Button
    Friend WithEvents grpLegenda0 As GroupBox
    Friend WithEvents LblBreak2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LblNVerif10 As Label
    Friend WithEvents LblVerif11 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewComboBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents colMod As DataGridViewButtonColumn
    Friend WithEvents colDupl As DataGridViewButtonColumn
    Friend WithEvents colElim As DataGridViewButtonColumn
    Friend WithEvents Column1 As DataGridViewButtonColumn
End Class

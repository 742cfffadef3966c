<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVal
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GrdValCaso1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlCaso1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlCaso2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblErrFlusso = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFlussoRif = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFlusso = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GrdValCaso2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.GrdValCaso1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCaso1.SuspendLayout()
        Me.pnlCaso2.SuspendLayout()
        CType(Me.GrdValCaso2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrdValCaso1
        '
        Me.GrdValCaso1.AllowUserToAddRows = False
        Me.GrdValCaso1.AllowUserToDeleteRows = False
        Me.GrdValCaso1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdValCaso1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdValCaso1.ColumnHeadersVisible = False
        Me.GrdValCaso1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdValCaso1.DefaultCellStyle = DataGridViewCellStyle1
        Me.GrdValCaso1.Location = New System.Drawing.Point(24, 41)
        Me.GrdValCaso1.Name = "GrdValCaso1"
        Me.GrdValCaso1.ReadOnly = True
        Me.GrdValCaso1.RowHeadersVisible = False
        Me.GrdValCaso1.Size = New System.Drawing.Size(421, 170)
        Me.GrdValCaso1.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Temperature calcolate nei nodi (valori di riferimento) [°C]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 258)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Scostamento massimo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "temperatura"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblErr
        '
        Me.lblErr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErr.Location = New System.Drawing.Point(150, 261)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(50, 20)
        Me.lblErr.TabIndex = 3
        Me.lblErr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(206, 265)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "< 0,1 °C"
        '
        'pnlCaso1
        '
        Me.pnlCaso1.Controls.Add(Me.Label11)
        Me.pnlCaso1.Controls.Add(Me.GrdValCaso1)
        Me.pnlCaso1.Location = New System.Drawing.Point(15, 12)
        Me.pnlCaso1.Name = "pnlCaso1"
        Me.pnlCaso1.Size = New System.Drawing.Size(463, 224)
        Me.pnlCaso1.TabIndex = 7
        Me.pnlCaso1.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(22, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(268, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Temperature calcolate nei nodi (soluzione analitica) [°C]"
        '
        'pnlCaso2
        '
        Me.pnlCaso2.Controls.Add(Me.Label5)
        Me.pnlCaso2.Controls.Add(Me.LblErrFlusso)
        Me.pnlCaso2.Controls.Add(Me.Label12)
        Me.pnlCaso2.Controls.Add(Me.Label1)
        Me.pnlCaso2.Controls.Add(Me.Label10)
        Me.pnlCaso2.Controls.Add(Me.Label7)
        Me.pnlCaso2.Controls.Add(Me.lblFlussoRif)
        Me.pnlCaso2.Controls.Add(Me.Label9)
        Me.pnlCaso2.Controls.Add(Me.Label4)
        Me.pnlCaso2.Controls.Add(Me.lblFlusso)
        Me.pnlCaso2.Controls.Add(Me.Label6)
        Me.pnlCaso2.Controls.Add(Me.GrdValCaso2)
        Me.pnlCaso2.Location = New System.Drawing.Point(12, 12)
        Me.pnlCaso2.Name = "pnlCaso2"
        Me.pnlCaso2.Size = New System.Drawing.Size(481, 224)
        Me.pnlCaso2.TabIndex = 8
        Me.pnlCaso2.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(394, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "< 0,1 W/m"
        '
        'LblErrFlusso
        '
        Me.LblErrFlusso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblErrFlusso.Location = New System.Drawing.Point(338, 41)
        Me.LblErrFlusso.Name = "LblErrFlusso"
        Me.LblErrFlusso.Size = New System.Drawing.Size(50, 20)
        Me.LblErrFlusso.TabIndex = 13
        Me.LblErrFlusso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(233, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Scostamento flusso"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(187, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "W/m"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(394, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "W/m"
        '
        'lblFlussoRif
        '
        Me.lblFlussoRif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFlussoRif.Location = New System.Drawing.Point(338, 15)
        Me.lblFlussoRif.Name = "lblFlussoRif"
        Me.lblFlussoRif.Size = New System.Drawing.Size(50, 20)
        Me.lblFlussoRif.TabIndex = 9
        Me.lblFlussoRif.Text = "9,5"
        Me.lblFlussoRif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(233, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Valore di riferimento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(252, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "W/m"
        '
        'lblFlusso
        '
        Me.lblFlusso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFlusso.Location = New System.Drawing.Point(131, 15)
        Me.lblFlusso.Name = "lblFlusso"
        Me.lblFlusso.Size = New System.Drawing.Size(50, 20)
        Me.lblFlusso.TabIndex = 6
        Me.lblFlusso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Flusso termico calcolato"
        '
        'GrdValCaso2
        '
        Me.GrdValCaso2.AllowUserToAddRows = False
        Me.GrdValCaso2.AllowUserToDeleteRows = False
        Me.GrdValCaso2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdValCaso2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdValCaso2.ColumnHeadersVisible = False
        Me.GrdValCaso2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdValCaso2.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrdValCaso2.Location = New System.Drawing.Point(8, 87)
        Me.GrdValCaso2.Name = "GrdValCaso2"
        Me.GrdValCaso2.ReadOnly = True
        Me.GrdValCaso2.RowHeadersVisible = False
        Me.GrdValCaso2.Size = New System.Drawing.Size(455, 131)
        Me.GrdValCaso2.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 133
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 133
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Column3"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 133
        '
        'FrmVal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 303)
        Me.Controls.Add(Me.pnlCaso2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblErr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlCaso1)
        Me.Name = "FrmVal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validazione"
        CType(Me.GrdValCaso1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCaso1.ResumeLayout(False)
        Me.pnlCaso1.PerformLayout()
        Me.pnlCaso2.ResumeLayout(False)
        Me.pnlCaso2.PerformLayout()
        CType(Me.GrdValCaso2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrdValCaso1 As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblErr As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents pnlCaso1 As Panel
    Friend WithEvents pnlCaso2 As Panel
    Friend WithEvents GrdValCaso2 As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Label7 As Label
    Friend WithEvents lblFlussoRif As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblFlusso As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LblErrFlusso As Label
    Friend WithEvents Label12 As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmImporta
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
        Me.GrdImp = New System.Windows.Forms.DataGridView()
        Me.colChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVal1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVal2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnImporta = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        CType(Me.GrdImp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrdImp
        '
        Me.GrdImp.AllowUserToAddRows = False
        Me.GrdImp.AllowUserToDeleteRows = False
        Me.GrdImp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdImp.AutoGenerateColumns = False
        Me.GrdImp.BackgroundColor = System.Drawing.Color.White
        Me.GrdImp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdImp.ColumnHeadersHeight = 40
        Me.GrdImp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdImp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colChk, Me.colDescr, Me.colCat, Me.colVal1, Me.colVal2})
        Me.GrdImp.Location = New System.Drawing.Point(12, 12)
        Me.GrdImp.MultiSelect = False
        Me.GrdImp.Name = "GrdImp"
        Me.GrdImp.Size = New System.Drawing.Size(660, 400)
        Me.GrdImp.TabIndex = 0
        '
        'colChk
        '
        Me.colChk.HeaderText = ""
        Me.colChk.Name = "colChk"
        Me.colChk.Width = 30
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        '
        'colCat
        '
        Me.colCat.HeaderText = "Categoria"
        Me.colCat.Name = "colCat"
        Me.colCat.ReadOnly = True
        Me.colCat.Visible = False
        Me.colCat.Width = 160
        '
        'colVal1
        '
        Me.colVal1.Name = "colVal1"
        Me.colVal1.ReadOnly = True
        Me.colVal1.Visible = False
        Me.colVal1.Width = 80
        '
        'colVal2
        '
        Me.colVal2.Name = "colVal2"
        Me.colVal2.ReadOnly = True
        Me.colVal2.Visible = False
        Me.colVal2.Width = 80
        '
        'btnImporta
        '
        Me.btnImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImporta.Location = New System.Drawing.Point(486, 424)
        Me.btnImporta.Name = "btnImporta"
        Me.btnImporta.Size = New System.Drawing.Size(90, 30)
        Me.btnImporta.TabIndex = 1
        Me.btnImporta.Text = "Importa"
        Me.btnImporta.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Location = New System.Drawing.Point(582, 424)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(90, 30)
        Me.btnAnnulla.TabIndex = 2
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmImporta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(684, 466)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnImporta)
        Me.Controls.Add(Me.GrdImp)
        Me.MinimizeBox = False
        Me.Name = "FrmImporta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importa"
        CType(Me.GrdImp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrdImp As System.Windows.Forms.DataGridView
    Friend WithEvents colChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVal1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVal2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnImporta As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
End Class

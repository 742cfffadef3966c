<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmApriArch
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
        Me.GrdArch = New System.Windows.Forms.DataGridView()
        Me.colChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVal1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVal2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVal3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnApri1 = New System.Windows.Forms.Button()
        Me.btnApriMany = New System.Windows.Forms.Button()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        CType(Me.GrdArch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrdArch
        '
        Me.GrdArch.AllowUserToAddRows = False
        Me.GrdArch.AllowUserToDeleteRows = False
        Me.GrdArch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdArch.AutoGenerateColumns = False
        Me.GrdArch.BackgroundColor = System.Drawing.Color.White
        Me.GrdArch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdArch.ColumnHeadersHeight = 40
        Me.GrdArch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdArch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colChk, Me.colDescr, Me.colVal1, Me.colVal2, Me.colVal3})
        Me.GrdArch.Location = New System.Drawing.Point(12, 12)
        Me.GrdArch.MultiSelect = False
        Me.GrdArch.Name = "GrdArch"
        Me.GrdArch.RowHeadersVisible = False
        Me.GrdArch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrdArch.Size = New System.Drawing.Size(560, 380)
        Me.GrdArch.TabIndex = 0
        '
        'colChk
        '
        Me.colChk.DataPropertyName = "chk"
        Me.colChk.HeaderText = ""
        Me.colChk.Name = "colChk"
        Me.colChk.Width = 30
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescr.DataPropertyName = "descr"
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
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
        'colVal3
        '
        Me.colVal3.Name = "colVal3"
        Me.colVal3.ReadOnly = True
        Me.colVal3.Visible = False
        Me.colVal3.Width = 80
        '
        'btnApri1
        '
        Me.btnApri1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApri1.Location = New System.Drawing.Point(250, 404)
        Me.btnApri1.Name = "btnApri1"
        Me.btnApri1.Size = New System.Drawing.Size(100, 30)
        Me.btnApri1.TabIndex = 1
        Me.btnApri1.Text = "Apri"
        Me.btnApri1.UseVisualStyleBackColor = True
        Me.btnApri1.Visible = False
        '
        'btnApriMany
        '
        Me.btnApriMany.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApriMany.Location = New System.Drawing.Point(354, 404)
        Me.btnApriMany.Name = "btnApriMany"
        Me.btnApriMany.Size = New System.Drawing.Size(130, 30)
        Me.btnApriMany.TabIndex = 2
        Me.btnApriMany.Text = "Aggiungi selezionati"
        Me.btnApriMany.UseVisualStyleBackColor = True
        Me.btnApriMany.Visible = False
        '
        'btnElimina
        '
        Me.btnElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnElimina.Location = New System.Drawing.Point(12, 404)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(110, 30)
        Me.btnElimina.TabIndex = 3
        Me.btnElimina.Text = "Elimina selezionati"
        Me.btnElimina.UseVisualStyleBackColor = True
        Me.btnElimina.Visible = False
        '
        'btnChiudi
        '
        Me.btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnChiudi.Location = New System.Drawing.Point(488, 404)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(84, 30)
        Me.btnChiudi.TabIndex = 4
        Me.btnChiudi.Text = "Chiudi"
        Me.btnChiudi.UseVisualStyleBackColor = True
        '
        'FrmApriArch
        '
        Me.CancelButton = Me.btnChiudi
        Me.ClientSize = New System.Drawing.Size(584, 446)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.btnElimina)
        Me.Controls.Add(Me.btnApriMany)
        Me.Controls.Add(Me.btnApri1)
        Me.Controls.Add(Me.GrdArch)
        Me.MinimizeBox = False
        Me.Name = "FrmApriArch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Archivio utente"
        CType(Me.GrdArch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrdArch As System.Windows.Forms.DataGridView
    Friend WithEvents colChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVal1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVal2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVal3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents btnApri1 As System.Windows.Forms.Button
    Public WithEvents btnApriMany As System.Windows.Forms.Button
    Friend WithEvents btnElimina As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmParete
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
        Me.lblDescr = New System.Windows.Forms.Label()
        Me.lblStrati = New System.Windows.Forms.Label()
        Me.lblRsi = New System.Windows.Forms.Label()
        Me.lblRse = New System.Windows.Forms.Label()
        Me.lblU = New System.Windows.Forms.Label()
        Me.TxtDescr = New System.Windows.Forms.TextBox()
        Me.TxtRsi = New System.Windows.Forms.TextBox()
        Me.TxtRse = New System.Windows.Forms.TextBox()
        Me.TxtU = New System.Windows.Forms.TextBox()
        Me.BtnApri = New System.Windows.Forms.Button()
        Me.BtnSalva = New System.Windows.Forms.Button()
        Me.BtnAggStrato = New System.Windows.Forms.Button()
        Me.BtnSu = New System.Windows.Forms.Button()
        Me.BtnGiu = New System.Windows.Forms.Button()
        Me.BtnEliminaStrato = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnAnnulla = New System.Windows.Forms.Button()
        Me.GrdStrati = New System.Windows.Forms.DataGridView()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSpess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLambda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UcArchMat1 = New it.zenvozo.base.UcArchMat()
        CType(Me.GrdStrati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescr
        '
        Me.lblDescr.AutoSize = True
        Me.lblDescr.Location = New System.Drawing.Point(12, 15)
        Me.lblDescr.Name = "lblDescr"
        Me.lblDescr.Size = New System.Drawing.Size(70, 13)
        Me.lblDescr.TabIndex = 0
        Me.lblDescr.Text = "Descrizione"
        '
        'lblStrati
        '
        Me.lblStrati.AutoSize = True
        Me.lblStrati.Location = New System.Drawing.Point(12, 80)
        Me.lblStrati.Name = "lblStrati"
        Me.lblStrati.Size = New System.Drawing.Size(70, 13)
        Me.lblStrati.TabIndex = 1
        Me.lblStrati.Text = "Strati"
        '
        'lblRsi
        '
        Me.lblRsi.AutoSize = True
        Me.lblRsi.Location = New System.Drawing.Point(12, 513)
        Me.lblRsi.Name = "lblRsi"
        Me.lblRsi.Size = New System.Drawing.Size(70, 13)
        Me.lblRsi.TabIndex = 2
        Me.lblRsi.Text = "Rsi [m²K/W]"
        '
        'lblRse
        '
        Me.lblRse.AutoSize = True
        Me.lblRse.Location = New System.Drawing.Point(200, 513)
        Me.lblRse.Name = "lblRse"
        Me.lblRse.Size = New System.Drawing.Size(70, 13)
        Me.lblRse.TabIndex = 3
        Me.lblRse.Text = "Rse [m²K/W]"
        '
        'lblU
        '
        Me.lblU.AutoSize = True
        Me.lblU.Location = New System.Drawing.Point(12, 543)
        Me.lblU.Name = "lblU"
        Me.lblU.Size = New System.Drawing.Size(70, 13)
        Me.lblU.TabIndex = 4
        Me.lblU.Text = "U [W/m²K]"
        '
        'TxtDescr
        '
        Me.TxtDescr.Location = New System.Drawing.Point(90, 12)
        Me.TxtDescr.Name = "TxtDescr"
        Me.TxtDescr.Size = New System.Drawing.Size(296, 20)
        Me.TxtDescr.TabIndex = 5
        '
        'TxtRsi
        '
        Me.TxtRsi.Location = New System.Drawing.Point(90, 510)
        Me.TxtRsi.Name = "TxtRsi"
        Me.TxtRsi.Size = New System.Drawing.Size(80, 20)
        Me.TxtRsi.TabIndex = 6
        '
        'TxtRse
        '
        Me.TxtRse.Location = New System.Drawing.Point(280, 510)
        Me.TxtRse.Name = "TxtRse"
        Me.TxtRse.Size = New System.Drawing.Size(80, 20)
        Me.TxtRse.TabIndex = 7
        '
        'TxtU
        '
        Me.TxtU.Location = New System.Drawing.Point(90, 540)
        Me.TxtU.Name = "TxtU"
        Me.TxtU.ReadOnly = True
        Me.TxtU.Size = New System.Drawing.Size(80, 20)
        Me.TxtU.TabIndex = 8
        '
        'BtnApri
        '
        Me.BtnApri.Location = New System.Drawing.Point(12, 42)
        Me.BtnApri.Name = "BtnApri"
        Me.BtnApri.Size = New System.Drawing.Size(90, 28)
        Me.BtnApri.TabIndex = 9
        Me.BtnApri.Text = "Apri"
        Me.BtnApri.UseVisualStyleBackColor = True
        '
        'BtnSalva
        '
        Me.BtnSalva.Location = New System.Drawing.Point(108, 42)
        Me.BtnSalva.Name = "BtnSalva"
        Me.BtnSalva.Size = New System.Drawing.Size(120, 28)
        Me.BtnSalva.TabIndex = 10
        Me.BtnSalva.Text = "Salva in archivio"
        Me.BtnSalva.UseVisualStyleBackColor = True
        '
        'BtnAggStrato
        '
        Me.BtnAggStrato.Location = New System.Drawing.Point(12, 466)
        Me.BtnAggStrato.Name = "BtnAggStrato"
        Me.BtnAggStrato.Size = New System.Drawing.Size(130, 28)
        Me.BtnAggStrato.TabIndex = 11
        Me.BtnAggStrato.Text = "Aggiungi materiale"
        Me.BtnAggStrato.UseVisualStyleBackColor = True
        '
        'BtnSu
        '
        Me.BtnSu.Location = New System.Drawing.Point(148, 466)
        Me.BtnSu.Name = "BtnSu"
        Me.BtnSu.Size = New System.Drawing.Size(70, 28)
        Me.BtnSu.TabIndex = 12
        Me.BtnSu.Text = "Su"
        Me.BtnSu.UseVisualStyleBackColor = True
        '
        'BtnGiu
        '
        Me.BtnGiu.Location = New System.Drawing.Point(224, 466)
        Me.BtnGiu.Name = "BtnGiu"
        Me.BtnGiu.Size = New System.Drawing.Size(70, 28)
        Me.BtnGiu.TabIndex = 13
        Me.BtnGiu.Text = "Giù"
        Me.BtnGiu.UseVisualStyleBackColor = True
        '
        'BtnEliminaStrato
        '
        Me.BtnEliminaStrato.Location = New System.Drawing.Point(300, 466)
        Me.BtnEliminaStrato.Name = "BtnEliminaStrato"
        Me.BtnEliminaStrato.Size = New System.Drawing.Size(86, 28)
        Me.BtnEliminaStrato.TabIndex = 14
        Me.BtnEliminaStrato.Text = "Elimina"
        Me.BtnEliminaStrato.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(210, 620)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(84, 28)
        Me.BtnOK.TabIndex = 15
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnulla.Location = New System.Drawing.Point(300, 620)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(86, 28)
        Me.BtnAnnulla.TabIndex = 16
        Me.BtnAnnulla.Text = "Annulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'GrdStrati
        '
        Me.GrdStrati.AllowUserToAddRows = False
        Me.GrdStrati.AllowUserToDeleteRows = False
        Me.GrdStrati.AllowUserToResizeRows = False
        Me.GrdStrati.BackgroundColor = System.Drawing.Color.White
        Me.GrdStrati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdStrati.ColumnHeadersHeight = 35
        Me.GrdStrati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdStrati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDescr, Me.colSpess, Me.colLambda})
        Me.GrdStrati.Location = New System.Drawing.Point(12, 98)
        Me.GrdStrati.MultiSelect = False
        Me.GrdStrati.Name = "GrdStrati"
        Me.GrdStrati.RowHeadersWidth = 30
        Me.GrdStrati.Size = New System.Drawing.Size(374, 360)
        Me.GrdStrati.TabIndex = 17
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        Me.colDescr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colSpess
        '
        Me.colSpess.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.colSpess.Name = "colSpess"
        Me.colSpess.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSpess.Width = 70
        '
        'colLambda
        '
        Me.colLambda.HeaderText = "λ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.colLambda.Name = "colLambda"
        Me.colLambda.ReadOnly = True
        Me.colLambda.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLambda.Width = 70
        '
        'UcArchMat1
        '
        Me.UcArchMat1.Location = New System.Drawing.Point(396, 0)
        Me.UcArchMat1.Name = "UcArchMat1"
        Me.UcArchMat1.Size = New System.Drawing.Size(802, 660)
        Me.UcArchMat1.TabIndex = 18
        '
        'FrmParete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnulla
        Me.ClientSize = New System.Drawing.Size(1204, 662)
        Me.Controls.Add(Me.UcArchMat1)
        Me.Controls.Add(Me.GrdStrati)
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnEliminaStrato)
        Me.Controls.Add(Me.BtnGiu)
        Me.Controls.Add(Me.BtnSu)
        Me.Controls.Add(Me.BtnAggStrato)
        Me.Controls.Add(Me.BtnSalva)
        Me.Controls.Add(Me.BtnApri)
        Me.Controls.Add(Me.TxtU)
        Me.Controls.Add(Me.TxtRse)
        Me.Controls.Add(Me.TxtRsi)
        Me.Controls.Add(Me.TxtDescr)
        Me.Controls.Add(Me.lblU)
        Me.Controls.Add(Me.lblRse)
        Me.Controls.Add(Me.lblRsi)
        Me.Controls.Add(Me.lblStrati)
        Me.Controls.Add(Me.lblDescr)
        Me.MinimizeBox = False
        Me.Name = "FrmParete"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Struttura opaca"
        CType(Me.GrdStrati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblDescr As System.Windows.Forms.Label
    Friend WithEvents lblStrati As System.Windows.Forms.Label
    Friend WithEvents lblRsi As System.Windows.Forms.Label
    Friend WithEvents lblRse As System.Windows.Forms.Label
    Friend WithEvents lblU As System.Windows.Forms.Label
    Friend WithEvents TxtDescr As System.Windows.Forms.TextBox
    Friend WithEvents TxtRsi As System.Windows.Forms.TextBox
    Friend WithEvents TxtRse As System.Windows.Forms.TextBox
    Friend WithEvents TxtU As System.Windows.Forms.TextBox
    Friend WithEvents BtnApri As System.Windows.Forms.Button
    Friend WithEvents BtnSalva As System.Windows.Forms.Button
    Friend WithEvents BtnAggStrato As System.Windows.Forms.Button
    Friend WithEvents BtnSu As System.Windows.Forms.Button
    Friend WithEvents BtnGiu As System.Windows.Forms.Button
    Friend WithEvents BtnEliminaStrato As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnAnnulla As System.Windows.Forms.Button
    Friend WithEvents GrdStrati As System.Windows.Forms.DataGridView
    Friend WithEvents colDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSpess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLambda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UcArchMat1 As it.zenvozo.base.UcArchMat
End Class

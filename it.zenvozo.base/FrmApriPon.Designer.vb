<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmApriPon
    Inherits FrmApriArch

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblCat = New System.Windows.Forms.Label()
        Me.CboCat = New System.Windows.Forms.ComboBox()
        CType(Me.GrdArch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCat
        '
        Me.lblCat.AutoSize = True
        Me.lblCat.Location = New System.Drawing.Point(12, 15)
        Me.lblCat.Name = "lblCat"
        Me.lblCat.Size = New System.Drawing.Size(52, 13)
        Me.lblCat.TabIndex = 5
        Me.lblCat.Text = "Categoria"
        '
        'CboCat
        '
        Me.CboCat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCat.Location = New System.Drawing.Point(80, 12)
        Me.CboCat.Name = "CboCat"
        Me.CboCat.Size = New System.Drawing.Size(492, 21)
        Me.CboCat.TabIndex = 6
        '
        'GrdArch
        '
        Me.GrdArch.Location = New System.Drawing.Point(12, 42)
        Me.GrdArch.Size = New System.Drawing.Size(560, 350)
        '
        'colVal1
        '
        Me.colVal1.DataPropertyName = "cat"
        Me.colVal1.HeaderText = "Categoria"
        '
        'colVal2
        '
        Me.colVal2.DataPropertyName = "PsiInt"
        DataGridViewCellStyle1.Format = "F3"
        Me.colVal2.DefaultCellStyle = DataGridViewCellStyle1
        Me.colVal2.HeaderText = "Ψi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        '
        'colVal3
        '
        Me.colVal3.DataPropertyName = "PsiEst"
        Me.colVal3.DefaultCellStyle = DataGridViewCellStyle1
        Me.colVal3.HeaderText = "Ψe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        '
        'btnApriMany
        '
        Me.btnApriMany.Text = "Aggiungi al progetto"
        Me.btnApriMany.Visible = True
        '
        'btnElimina
        '
        Me.btnElimina.Visible = True
        '
        'FrmApriPon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 446)
        Me.Controls.Add(Me.CboCat)
        Me.Controls.Add(Me.lblCat)
        Me.Name = "FrmApriPon"
        Me.Text = "Ponti termici in archivio"
        CType(Me.GrdArch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblCat As System.Windows.Forms.Label
    Public WithEvents CboCat As System.Windows.Forms.ComboBox
End Class

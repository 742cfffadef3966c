<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPopup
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
        Me.LblTesto = New System.Windows.Forms.Label()
        Me.ChkNonMostrare = New System.Windows.Forms.CheckBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTesto
        '
        Me.LblTesto.Location = New System.Drawing.Point(20, 20)
        Me.LblTesto.Name = "LblTesto"
        Me.LblTesto.Size = New System.Drawing.Size(420, 80)
        Me.LblTesto.TabIndex = 0
        '
        'ChkNonMostrare
        '
        Me.ChkNonMostrare.AutoSize = True
        Me.ChkNonMostrare.Location = New System.Drawing.Point(20, 115)
        Me.ChkNonMostrare.Name = "ChkNonMostrare"
        Me.ChkNonMostrare.Size = New System.Drawing.Size(190, 17)
        Me.ChkNonMostrare.TabIndex = 1
        Me.ChkNonMostrare.Text = "Non mostrare più questo messaggio"
        Me.ChkNonMostrare.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(365, 110)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 25)
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'FrmPopup
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(460, 150)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.ChkNonMostrare)
        Me.Controls.Add(Me.LblTesto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPopup"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Novità"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblTesto As System.Windows.Forms.Label
    Friend WithEvents ChkNonMostrare As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
End Class

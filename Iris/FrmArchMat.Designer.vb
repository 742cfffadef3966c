<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArchMat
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
    Me.UcArchMat1 = New it.zenvozo.base.UcArchMat()
    Me.SuspendLayout()
    '
    'UcArchMat1
    '
    Me.UcArchMat1.Location = New System.Drawing.Point(2, 3)
    Me.UcArchMat1.Name = "UcArchMat1"
    Me.UcArchMat1.Size = New System.Drawing.Size(802, 660)
    Me.UcArchMat1.TabIndex = 0
    '
    'FrmArchMat
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.AutoScroll = True
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(811, 675)
    Me.Controls.Add(Me.UcArchMat1)
    Me.Icon = My.Resources.Resources.iris
    Me.Name = "FrmArchMat"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Materiali utente"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents UcArchMat1 As it.zenvozo.base.UcArchMat
End Class

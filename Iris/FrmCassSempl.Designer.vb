<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCassSempl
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
    Me.Label9 = New System.Windows.Forms.Label()
    Me.TxtUsb = New System.Windows.Forms.TextBox()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.TxtAreaSb = New System.Windows.Forms.TextBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.LblLambdaSb = New System.Windows.Forms.Label()
    Me.Label80 = New System.Windows.Forms.Label()
    Me.Label81 = New System.Windows.Forms.Label()
    Me.Label78 = New System.Windows.Forms.Label()
    Me.TxtSpessSb = New System.Windows.Forms.TextBox()
    Me.Label79 = New System.Windows.Forms.Label()
    Me.TxtDescr = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.BtnOK = New System.Windows.Forms.Button()
    Me.BtnAnnulla = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(155, 65)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(41, 13)
    Me.Label9.TabIndex = 16
    Me.Label9.Text = "W/m²K"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TxtUsb
    '
    Me.TxtUsb.Location = New System.Drawing.Point(99, 61)
    Me.TxtUsb.Name = "TxtUsb"
    Me.TxtUsb.Size = New System.Drawing.Size(50, 20)
    Me.TxtUsb.TabIndex = 1
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Location = New System.Drawing.Point(26, 65)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(67, 13)
    Me.Label14.TabIndex = 14
    Me.Label14.Text = "Trasmittanza"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label15
    '
    Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label15.AutoSize = True
    Me.Label15.Location = New System.Drawing.Point(412, 65)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(15, 13)
    Me.Label15.TabIndex = 13
    Me.Label15.Text = "m"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TxtAreaSb
    '
    Me.TxtAreaSb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TxtAreaSb.Location = New System.Drawing.Point(356, 61)
    Me.TxtAreaSb.Name = "TxtAreaSb"
    Me.TxtAreaSb.Size = New System.Drawing.Size(50, 20)
    Me.TxtAreaSb.TabIndex = 2
    '
    'Label17
    '
    Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label17.AutoSize = True
    Me.Label17.Location = New System.Drawing.Point(309, 65)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(41, 13)
    Me.Label17.TabIndex = 11
    Me.Label17.Text = "Altezza"
    Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblLambdaSb
    '
    Me.LblLambdaSb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.LblLambdaSb.BackColor = System.Drawing.SystemColors.Control
    Me.LblLambdaSb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblLambdaSb.Location = New System.Drawing.Point(356, 97)
    Me.LblLambdaSb.Name = "LblLambdaSb"
    Me.LblLambdaSb.Size = New System.Drawing.Size(50, 20)
    Me.LblLambdaSb.TabIndex = 49
    Me.LblLambdaSb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label80
    '
    Me.Label80.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label80.AutoSize = True
    Me.Label80.Location = New System.Drawing.Point(412, 101)
    Me.Label80.Name = "Label80"
    Me.Label80.Size = New System.Drawing.Size(38, 13)
    Me.Label80.TabIndex = 8
    Me.Label80.Text = "W/mK"
    Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label81
    '
    Me.Label81.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label81.AutoSize = True
    Me.Label81.Location = New System.Drawing.Point(287, 101)
    Me.Label81.Name = "Label81"
    Me.Label81.Size = New System.Drawing.Size(63, 13)
    Me.Label81.TabIndex = 6
    Me.Label81.Text = "Conduttività"
    Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label78
    '
    Me.Label78.AutoSize = True
    Me.Label78.Location = New System.Drawing.Point(155, 101)
    Me.Label78.Name = "Label78"
    Me.Label78.Size = New System.Drawing.Size(15, 13)
    Me.Label78.TabIndex = 5
    Me.Label78.Text = "m"
    Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TxtSpessSb
    '
    Me.TxtSpessSb.Location = New System.Drawing.Point(99, 97)
    Me.TxtSpessSb.Name = "TxtSpessSb"
    Me.TxtSpessSb.Size = New System.Drawing.Size(50, 20)
    Me.TxtSpessSb.TabIndex = 3
    '
    'Label79
    '
    Me.Label79.AutoSize = True
    Me.Label79.Location = New System.Drawing.Point(42, 101)
    Me.Label79.Name = "Label79"
    Me.Label79.Size = New System.Drawing.Size(51, 13)
    Me.Label79.TabIndex = 3
    Me.Label79.Text = "Spessore"
    Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtDescr
    '
    Me.TxtDescr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TxtDescr.Location = New System.Drawing.Point(99, 25)
    Me.TxtDescr.Name = "TxtDescr"
    Me.TxtDescr.Size = New System.Drawing.Size(364, 20)
    Me.TxtDescr.TabIndex = 0
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(31, 28)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(62, 13)
    Me.Label1.TabIndex = 19
    Me.Label1.Text = "Descrizione"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'BtnOK
    '
    Me.BtnOK.Anchor = System.Windows.Forms.AnchorStyles.Top
    Me.BtnOK.Location = New System.Drawing.Point(297, 150)
    Me.BtnOK.Name = "BtnOK"
    Me.BtnOK.Size = New System.Drawing.Size(80, 40)
    Me.BtnOK.TabIndex = 5
    Me.BtnOK.Text = "OK"
    Me.BtnOK.UseVisualStyleBackColor = True
    '
    'BtnAnnulla
    '
    Me.BtnAnnulla.Anchor = System.Windows.Forms.AnchorStyles.Top
    Me.BtnAnnulla.Location = New System.Drawing.Point(383, 150)
    Me.BtnAnnulla.Name = "BtnAnnulla"
    Me.BtnAnnulla.Size = New System.Drawing.Size(80, 40)
    Me.BtnAnnulla.TabIndex = 6
    Me.BtnAnnulla.Text = "Annulla"
    Me.BtnAnnulla.UseVisualStyleBackColor = True
    '
    'FrmCassSempl
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(475, 202)
    Me.ControlBox = False
    Me.Controls.Add(Me.BtnAnnulla)
    Me.Controls.Add(Me.BtnOK)
    Me.Controls.Add(Me.LblLambdaSb)
    Me.Controls.Add(Me.TxtDescr)
    Me.Controls.Add(Me.Label80)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label81)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.Label78)
    Me.Controls.Add(Me.TxtUsb)
    Me.Controls.Add(Me.TxtSpessSb)
    Me.Controls.Add(Me.Label79)
    Me.Controls.Add(Me.Label14)
    Me.Controls.Add(Me.Label15)
    Me.Controls.Add(Me.TxtAreaSb)
    Me.Controls.Add(Me.Label17)
    Me.Name = "FrmCassSempl"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Cassonetto - Calcolo semplificato"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents TxtUsb As System.Windows.Forms.TextBox
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents TxtAreaSb As System.Windows.Forms.TextBox
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents LblLambdaSb As System.Windows.Forms.Label
  Friend WithEvents Label80 As System.Windows.Forms.Label
  Friend WithEvents Label81 As System.Windows.Forms.Label
  Friend WithEvents Label78 As System.Windows.Forms.Label
  Friend WithEvents TxtSpessSb As System.Windows.Forms.TextBox
  Friend WithEvents Label79 As System.Windows.Forms.Label
  Friend WithEvents TxtDescr As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents BtnOK As System.Windows.Forms.Button
  Friend WithEvents BtnAnnulla As System.Windows.Forms.Button
End Class

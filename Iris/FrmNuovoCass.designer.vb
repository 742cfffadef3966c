<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNuovoCass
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
    'Non modificarla in Editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PicSB1 = New System.Windows.Forms.PictureBox()
        Me.PicSB2 = New System.Windows.Forms.PictureBox()
        Me.PicSB0 = New System.Windows.Forms.PictureBox()
        Me.RbtSB1 = New System.Windows.Forms.RadioButton()
        Me.RbtSB2 = New System.Windows.Forms.RadioButton()
        Me.RbtSB0 = New System.Windows.Forms.RadioButton()
        Me.BtnAnnulla = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        CType(Me.PicSB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSB0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicSB1
        '
        Me.PicSB1.BackgroundImage = My.Resources.Resources.SB1
        Me.PicSB1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PicSB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicSB1.Location = New System.Drawing.Point(12, 12)
        Me.PicSB1.Name = "PicSB1"
        Me.PicSB1.Size = New System.Drawing.Size(200, 200)
        Me.PicSB1.TabIndex = 0
        Me.PicSB1.TabStop = False
        Me.PicSB1.Tag = "1"
        '
        'PicSB2
        '
        Me.PicSB2.BackgroundImage = My.Resources.Resources.SB2
        Me.PicSB2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PicSB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicSB2.Location = New System.Drawing.Point(218, 12)
        Me.PicSB2.Name = "PicSB2"
        Me.PicSB2.Size = New System.Drawing.Size(200, 200)
        Me.PicSB2.TabIndex = 1
        Me.PicSB2.TabStop = False
        Me.PicSB2.Tag = "2"
        '
        'PicSB0
        '
        Me.PicSB0.BackColor = System.Drawing.Color.White
        Me.PicSB0.BackgroundImage = My.Resources.Resources.SB0
        Me.PicSB0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PicSB0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicSB0.Location = New System.Drawing.Point(424, 12)
        Me.PicSB0.Name = "PicSB0"
        Me.PicSB0.Size = New System.Drawing.Size(200, 200)
        Me.PicSB0.TabIndex = 2
        Me.PicSB0.TabStop = False
        Me.PicSB0.Tag = "0"
        '
        'RbtSB1
        '
        Me.RbtSB1.AutoSize = True
        Me.RbtSB1.Location = New System.Drawing.Point(38, 222)
        Me.RbtSB1.Name = "RbtSB1"
        Me.RbtSB1.Size = New System.Drawing.Size(132, 17)
        Me.RbtSB1.TabIndex = 3
        Me.RbtSB1.TabStop = True
        Me.RbtSB1.Tag = "1"
        Me.RbtSB1.Text = "Cassonetto non isolato"
        Me.RbtSB1.UseVisualStyleBackColor = True
        '
        'RbtSB2
        '
        Me.RbtSB2.AutoSize = True
        Me.RbtSB2.Location = New System.Drawing.Point(263, 222)
        Me.RbtSB2.Name = "RbtSB2"
        Me.RbtSB2.Size = New System.Drawing.Size(111, 17)
        Me.RbtSB2.TabIndex = 4
        Me.RbtSB2.TabStop = True
        Me.RbtSB2.Tag = "2"
        Me.RbtSB2.Text = "Cassonetto isolato"
        Me.RbtSB2.UseVisualStyleBackColor = True
        '
        'RbtSB0
        '
        Me.RbtSB0.AutoSize = True
        Me.RbtSB0.Location = New System.Drawing.Point(467, 222)
        Me.RbtSB0.Name = "RbtSB0"
        Me.RbtSB0.Size = New System.Drawing.Size(115, 17)
        Me.RbtSB0.TabIndex = 5
        Me.RbtSB0.TabStop = True
        Me.RbtSB0.Tag = "0"
        Me.RbtSB0.Text = "Compilazione libera"
        Me.RbtSB0.UseVisualStyleBackColor = True
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BtnAnnulla.Location = New System.Drawing.Point(544, 276)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.BtnAnnulla.TabIndex = 53
        Me.BtnAnnulla.Text = "Annulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BtnOK.Location = New System.Drawing.Point(458, 276)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 40)
        Me.BtnOK.TabIndex = 52
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'FrmNuovoCass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 328)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.RbtSB0)
        Me.Controls.Add(Me.RbtSB2)
        Me.Controls.Add(Me.RbtSB1)
        Me.Controls.Add(Me.PicSB0)
        Me.Controls.Add(Me.PicSB2)
        Me.Controls.Add(Me.PicSB1)
        Me.Name = "FrmNuovoCass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cassonetto - Calcolo analitico"
        CType(Me.PicSB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSB0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicSB1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSB2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSB0 As System.Windows.Forms.PictureBox
    Friend WithEvents RbtSB1 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtSB2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtSB0 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnAnnulla As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMergePar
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
    'Può essere modificata in Progettazione Windows.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMergePar))
        Me.RbtBsp1 = New System.Windows.Forms.RadioButton()
        Me.ImgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.RbtBsp2 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtDsp = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnAnnulla = New System.Windows.Forms.Button()
        Me.RbtBsp0 = New System.Windows.Forms.RadioButton()
        Me.PnlRientro = New System.Windows.Forms.Panel()
        Me.PnlRientro.SuspendLayout()
        Me.SuspendLayout()
        '
        'RbtBsp1
        '
        Me.RbtBsp1.AutoSize = True
        Me.RbtBsp1.ImageIndex = 1
        Me.RbtBsp1.ImageList = Me.ImgLst
        Me.RbtBsp1.Location = New System.Drawing.Point(146, 12)
        Me.RbtBsp1.Name = "RbtBsp1"
        Me.RbtBsp1.Size = New System.Drawing.Size(114, 100)
        Me.RbtBsp1.TabIndex = 0
        Me.RbtBsp1.Tag = "1"
        Me.RbtBsp1.UseVisualStyleBackColor = True
        '
        'ImgLst
        '
        Me.ImgLst.ImageStream = CType(resources.GetObject("ImgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLst.Images.SetKeyName(0, "DspPar0.png")
        Me.ImgLst.Images.SetKeyName(1, "DspPar1.png")
        Me.ImgLst.Images.SetKeyName(2, "DspPar2.png")
        Me.ImgLst.Images.SetKeyName(3, "DspPar3.png")
        Me.ImgLst.Images.SetKeyName(4, "DspPar4.png")
        Me.ImgLst.Images.SetKeyName(5, "DspSol0.png")
        Me.ImgLst.Images.SetKeyName(6, "DspSol1.png")
        Me.ImgLst.Images.SetKeyName(7, "DspSol2.png")
        Me.ImgLst.Images.SetKeyName(8, "DspSol3.png")
        Me.ImgLst.Images.SetKeyName(9, "DspSol4.png")
        Me.ImgLst.Images.SetKeyName(10, "DspCass0.png")
        Me.ImgLst.Images.SetKeyName(11, "DspCass1.png")
        Me.ImgLst.Images.SetKeyName(12, "DspCass2.png")
        '
        'RbtBsp2
        '
        Me.RbtBsp2.AutoSize = True
        Me.RbtBsp2.ImageIndex = 2
        Me.RbtBsp2.ImageList = Me.ImgLst
        Me.RbtBsp2.Location = New System.Drawing.Point(266, 12)
        Me.RbtBsp2.Name = "RbtBsp2"
        Me.RbtBsp2.Size = New System.Drawing.Size(114, 100)
        Me.RbtBsp2.TabIndex = 1
        Me.RbtBsp2.Tag = "2"
        Me.RbtBsp2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Scostamento"
        '
        'TxtDsp
        '
        Me.TxtDsp.Location = New System.Drawing.Point(80, 12)
        Me.TxtDsp.Name = "TxtDsp"
        Me.TxtDsp.Size = New System.Drawing.Size(50, 20)
        Me.TxtDsp.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(136, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "m"
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(23, 142)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Location = New System.Drawing.Point(109, 142)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.BtnAnnulla.TabIndex = 6
        Me.BtnAnnulla.Text = "Annulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'RbtBsp0
        '
        Me.RbtBsp0.AutoSize = True
        Me.RbtBsp0.Checked = True
        Me.RbtBsp0.ImageIndex = 0
        Me.RbtBsp0.ImageList = Me.ImgLst
        Me.RbtBsp0.Location = New System.Drawing.Point(23, 12)
        Me.RbtBsp0.Name = "RbtBsp0"
        Me.RbtBsp0.Size = New System.Drawing.Size(114, 100)
        Me.RbtBsp0.TabIndex = 7
        Me.RbtBsp0.TabStop = True
        Me.RbtBsp0.Tag = "0"
        Me.RbtBsp0.UseVisualStyleBackColor = True
        '
        'PnlRientro
        '
        Me.PnlRientro.Controls.Add(Me.Label2)
        Me.PnlRientro.Controls.Add(Me.TxtDsp)
        Me.PnlRientro.Controls.Add(Me.Label1)
        Me.PnlRientro.Location = New System.Drawing.Point(227, 132)
        Me.PnlRientro.Name = "PnlRientro"
        Me.PnlRientro.Size = New System.Drawing.Size(153, 42)
        Me.PnlRientro.TabIndex = 8
        Me.PnlRientro.Visible = False
        '
        'FrmMergePar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 186)
        Me.ControlBox = False
        Me.Controls.Add(Me.PnlRientro)
        Me.Controls.Add(Me.RbtBsp0)
        Me.Controls.Add(Me.RbtBsp2)
        Me.Controls.Add(Me.RbtBsp1)
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.BtnOK)
        Me.Name = "FrmMergePar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Allineamento strutture"
        Me.PnlRientro.ResumeLayout(False)
        Me.PnlRientro.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RbtBsp1 As RadioButton
    Friend WithEvents ImgLst As ImageList
    Friend WithEvents RbtBsp2 As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtDsp As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnOK As Button
    Friend WithEvents BtnAnnulla As Button
    Friend WithEvents RbtBsp0 As RadioButton
    Friend WithEvents PnlRientro As Panel
End Class

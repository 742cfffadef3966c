<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSplash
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSplash))
        Me.lblVers = New System.Windows.Forms.Label()
        Me.LblInizia = New System.Windows.Forms.Label()
        Me.LblAttiv = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblGiorni = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCod = New System.Windows.Forms.Label()
        Me.picZENVOZO = New System.Windows.Forms.PictureBox()
        Me.LblTipoAttiv = New System.Windows.Forms.Label()
        Me.MnuEsci = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.picZENVOZO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuEsci.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVers
        '
        Me.lblVers.AutoSize = True
        Me.lblVers.BackColor = System.Drawing.Color.Transparent
        Me.lblVers.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVers.ForeColor = System.Drawing.Color.White
        Me.lblVers.Location = New System.Drawing.Point(12, 562)
        Me.lblVers.Name = "lblVers"
        Me.lblVers.Size = New System.Drawing.Size(199, 17)
        Me.lblVers.TabIndex = 2
        Me.lblVers.Text = "Versione 8.0.0 del 00/00/0000"
        '
        'LblInizia
        '
        Me.LblInizia.BackColor = System.Drawing.Color.Transparent
        Me.LblInizia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblInizia.Location = New System.Drawing.Point(757, 249)
        Me.LblInizia.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblInizia.Name = "LblInizia"
        Me.LblInizia.Size = New System.Drawing.Size(155, 48)
        Me.LblInizia.TabIndex = 43
        '
        'LblAttiv
        '
        Me.LblAttiv.BackColor = System.Drawing.Color.Transparent
        Me.LblAttiv.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblAttiv.Location = New System.Drawing.Point(757, 28)
        Me.LblAttiv.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblAttiv.Name = "LblAttiv"
        Me.LblAttiv.Size = New System.Drawing.Size(155, 50)
        Me.LblAttiv.TabIndex = 44
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(325, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 17)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "giorni rimanenti:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGiorni
        '
        Me.lblGiorni.AutoSize = True
        Me.lblGiorni.BackColor = System.Drawing.Color.Transparent
        Me.lblGiorni.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGiorni.ForeColor = System.Drawing.Color.White
        Me.lblGiorni.Location = New System.Drawing.Point(433, 46)
        Me.lblGiorni.Name = "lblGiorni"
        Me.lblGiorni.Size = New System.Drawing.Size(32, 17)
        Me.lblGiorni.TabIndex = 35
        Me.lblGiorni.Text = "365"
        Me.lblGiorni.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(505, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 17)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "codice macchina:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCod
        '
        Me.lblCod.BackColor = System.Drawing.Color.Transparent
        Me.lblCod.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCod.ForeColor = System.Drawing.Color.White
        Me.lblCod.Location = New System.Drawing.Point(625, 44)
        Me.lblCod.Name = "lblCod"
        Me.lblCod.Size = New System.Drawing.Size(109, 20)
        Me.lblCod.TabIndex = 43
        Me.lblCod.Text = "12345678910"
        Me.lblCod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picZENVOZO
        '
        Me.picZENVOZO.BackColor = System.Drawing.Color.Transparent
        Me.picZENVOZO.BackgroundImage = Global.Iris.My.Resources.Resources.zenvozo
        Me.picZENVOZO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picZENVOZO.Location = New System.Drawing.Point(97, 36)
        Me.picZENVOZO.Name = "picZENVOZO"
        Me.picZENVOZO.Size = New System.Drawing.Size(81, 32)
        Me.picZENVOZO.TabIndex = 47
        Me.picZENVOZO.TabStop = False
        Me.picZENVOZO.Visible = False
        '
        'LblTipoAttiv
        '
        Me.LblTipoAttiv.AutoSize = True
        Me.LblTipoAttiv.BackColor = System.Drawing.Color.Transparent
        Me.LblTipoAttiv.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipoAttiv.ForeColor = System.Drawing.Color.White
        Me.LblTipoAttiv.Location = New System.Drawing.Point(12, 46)
        Me.LblTipoAttiv.Name = "LblTipoAttiv"
        Me.LblTipoAttiv.Size = New System.Drawing.Size(82, 17)
        Me.LblTipoAttiv.TabIndex = 48
        Me.LblTipoAttiv.Text = "Attivazione:"
        Me.LblTipoAttiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MnuEsci
        '
        Me.MnuEsci.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsciToolStripMenuItem})
        Me.MnuEsci.Name = "MnuEsci"
        Me.MnuEsci.Size = New System.Drawing.Size(95, 26)
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'FrmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.Iris.My.Resources.Resources.SplashIris
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(942, 590)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblTipoAttiv)
        Me.Controls.Add(Me.picZENVOZO)
        Me.Controls.Add(Me.lblCod)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblAttiv)
        Me.Controls.Add(Me.lblGiorni)
        Me.Controls.Add(Me.LblInizia)
        Me.Controls.Add(Me.lblVers)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = Global.Iris.My.Resources.Resources.iris
        Me.KeyPreview = True
        Me.Name = "FrmSplash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picZENVOZO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuEsci.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVers As System.Windows.Forms.Label
    Friend WithEvents LblInizia As System.Windows.Forms.Label
    Friend WithEvents LblAttiv As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblGiorni As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCod As System.Windows.Forms.Label
    Friend WithEvents picZENVOZO As System.Windows.Forms.PictureBox
    Friend WithEvents LblTipoAttiv As System.Windows.Forms.Label
    Friend WithEvents MnuEsci As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNuovoPonte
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
    'Non modificarla tramite l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblP = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblSNw = New System.Windows.Forms.Label()
        Me.lblAb = New System.Windows.Forms.Label()
        Me.LblWc = New System.Windows.Forms.Label()
        Me.LblWb = New System.Windows.Forms.Label()
        Me.LblR1 = New System.Windows.Forms.Label()
        Me.LblSNr = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtBcomp0 = New System.Windows.Forms.RadioButton()
        Me.RbtBcomp1 = New System.Windows.Forms.RadioButton()
        Me.lblGWb = New System.Windows.Forms.Label()
        Me.LblAa = New System.Windows.Forms.Label()
        Me.LblT = New System.Windows.Forms.Label()
        Me.lblBw = New System.Windows.Forms.Label()
        Me.lblGF = New System.Windows.Forms.Label()
        Me.lblIWb = New System.Windows.Forms.Label()
        Me.lblIWa = New System.Windows.Forms.Label()
        Me.lblWa = New System.Windows.Forms.Label()
        Me.lblGWa = New System.Windows.Forms.Label()
        Me.lblCb = New System.Windows.Forms.Label()
        Me.lblCa = New System.Windows.Forms.Label()
        Me.cboCat = New System.Windows.Forms.ComboBox()
        Me.lblB = New System.Windows.Forms.Label()
        Me.lblR = New System.Windows.Forms.Label()
        Me.lblIF = New System.Windows.Forms.Label()
        Me.lblPP = New System.Windows.Forms.Label()
        Me.lblS = New System.Windows.Forms.Label()
        Me.lvwPonti = New System.Windows.Forms.ListView()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblP
        '
        Me.lblP.BackColor = System.Drawing.Color.Transparent
        Me.lblP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblP.Location = New System.Drawing.Point(553, 262)
        Me.lblP.Name = "lblP"
        Me.lblP.Size = New System.Drawing.Size(60, 42)
        Me.lblP.TabIndex = 1
        Me.lblP.Tag = "P"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = Global.Iris.My.Resources.Resources.Schema_IRIS6
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel2.Controls.Add(Me.LblSNw)
        Me.Panel2.Controls.Add(Me.lblAb)
        Me.Panel2.Controls.Add(Me.LblWc)
        Me.Panel2.Controls.Add(Me.LblWb)
        Me.Panel2.Controls.Add(Me.LblR1)
        Me.Panel2.Controls.Add(Me.LblSNr)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.lblGWb)
        Me.Panel2.Controls.Add(Me.LblAa)
        Me.Panel2.Controls.Add(Me.LblT)
        Me.Panel2.Controls.Add(Me.lblBw)
        Me.Panel2.Controls.Add(Me.lblGF)
        Me.Panel2.Controls.Add(Me.lblIWb)
        Me.Panel2.Controls.Add(Me.lblIWa)
        Me.Panel2.Controls.Add(Me.lblWa)
        Me.Panel2.Controls.Add(Me.lblGWa)
        Me.Panel2.Controls.Add(Me.lblCb)
        Me.Panel2.Controls.Add(Me.lblCa)
        Me.Panel2.Controls.Add(Me.cboCat)
        Me.Panel2.Controls.Add(Me.lblB)
        Me.Panel2.Controls.Add(Me.lblR)
        Me.Panel2.Controls.Add(Me.lblIF)
        Me.Panel2.Controls.Add(Me.lblPP)
        Me.Panel2.Controls.Add(Me.lblS)
        Me.Panel2.Controls.Add(Me.lblP)
        Me.Panel2.Location = New System.Drawing.Point(12, -10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(765, 520)
        Me.Panel2.TabIndex = 4
        '
        'LblSNw
        '
        Me.LblSNw.BackColor = System.Drawing.Color.Transparent
        Me.LblSNw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblSNw.Location = New System.Drawing.Point(172, 240)
        Me.LblSNw.Name = "LblSNw"
        Me.LblSNw.Size = New System.Drawing.Size(122, 50)
        Me.LblSNw.TabIndex = 30
        Me.LblSNw.Tag = "SNw"
        '
        'lblAb
        '
        Me.lblAb.BackColor = System.Drawing.Color.Transparent
        Me.lblAb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAb.Location = New System.Drawing.Point(444, 105)
        Me.lblAb.Name = "lblAb"
        Me.lblAb.Size = New System.Drawing.Size(79, 49)
        Me.lblAb.TabIndex = 29
        Me.lblAb.Tag = "Ab"
        '
        'LblWc
        '
        Me.LblWc.BackColor = System.Drawing.Color.Transparent
        Me.LblWc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblWc.Location = New System.Drawing.Point(611, 181)
        Me.LblWc.Name = "LblWc"
        Me.LblWc.Size = New System.Drawing.Size(51, 31)
        Me.LblWc.TabIndex = 28
        Me.LblWc.Tag = "Wc"
        '
        'LblWb
        '
        Me.LblWb.BackColor = System.Drawing.Color.Transparent
        Me.LblWb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblWb.Location = New System.Drawing.Point(643, 212)
        Me.LblWb.Name = "LblWb"
        Me.LblWb.Size = New System.Drawing.Size(64, 29)
        Me.LblWb.TabIndex = 27
        Me.LblWb.Tag = "Wb"
        '
        'LblR1
        '
        Me.LblR1.BackColor = System.Drawing.Color.Transparent
        Me.LblR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblR1.Location = New System.Drawing.Point(504, 163)
        Me.LblR1.Name = "LblR1"
        Me.LblR1.Size = New System.Drawing.Size(71, 36)
        Me.LblR1.TabIndex = 26
        Me.LblR1.Tag = "R"
        '
        'LblSNr
        '
        Me.LblSNr.BackColor = System.Drawing.Color.Transparent
        Me.LblSNr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblSNr.Location = New System.Drawing.Point(69, 175)
        Me.LblSNr.Name = "LblSNr"
        Me.LblSNr.Size = New System.Drawing.Size(122, 57)
        Me.LblSNr.TabIndex = 25
        Me.LblSNr.Tag = "SNr"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtBcomp0)
        Me.GroupBox1.Controls.Add(Me.RbtBcomp1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 60)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'RbtBcomp0
        '
        Me.RbtBcomp0.AutoSize = True
        Me.RbtBcomp0.Checked = True
        Me.RbtBcomp0.Location = New System.Drawing.Point(44, 33)
        Me.RbtBcomp0.Name = "RbtBcomp0"
        Me.RbtBcomp0.Size = New System.Drawing.Size(115, 17)
        Me.RbtBcomp0.TabIndex = 1
        Me.RbtBcomp0.TabStop = True
        Me.RbtBcomp0.Tag = "0"
        Me.RbtBcomp0.Text = "Compilazione libera"
        Me.RbtBcomp0.UseVisualStyleBackColor = True
        '
        'RbtBcomp1
        '
        Me.RbtBcomp1.AutoSize = True
        Me.RbtBcomp1.Location = New System.Drawing.Point(44, 10)
        Me.RbtBcomp1.Name = "RbtBcomp1"
        Me.RbtBcomp1.Size = New System.Drawing.Size(125, 17)
        Me.RbtBcomp1.TabIndex = 0
        Me.RbtBcomp1.Tag = "1"
        Me.RbtBcomp1.Text = "Modello precompilato"
        Me.RbtBcomp1.UseVisualStyleBackColor = True
        '
        'lblGWb
        '
        Me.lblGWb.BackColor = System.Drawing.Color.Transparent
        Me.lblGWb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGWb.Location = New System.Drawing.Point(569, 354)
        Me.lblGWb.Name = "lblGWb"
        Me.lblGWb.Size = New System.Drawing.Size(81, 57)
        Me.lblGWb.TabIndex = 7
        Me.lblGWb.Tag = "GWb"
        '
        'LblAa
        '
        Me.LblAa.BackColor = System.Drawing.Color.Transparent
        Me.LblAa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblAa.Location = New System.Drawing.Point(359, 92)
        Me.LblAa.Name = "LblAa"
        Me.LblAa.Size = New System.Drawing.Size(79, 49)
        Me.LblAa.TabIndex = 23
        Me.LblAa.Tag = "Aa"
        '
        'LblT
        '
        Me.LblT.BackColor = System.Drawing.Color.Transparent
        Me.LblT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblT.Location = New System.Drawing.Point(359, 241)
        Me.LblT.Name = "LblT"
        Me.LblT.Size = New System.Drawing.Size(45, 43)
        Me.LblT.TabIndex = 22
        Me.LblT.Tag = "T"
        '
        'lblBw
        '
        Me.lblBw.BackColor = System.Drawing.Color.Transparent
        Me.lblBw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBw.Location = New System.Drawing.Point(297, 326)
        Me.lblBw.Name = "lblBw"
        Me.lblBw.Size = New System.Drawing.Size(71, 39)
        Me.lblBw.TabIndex = 21
        Me.lblBw.Tag = "BW"
        '
        'lblGF
        '
        Me.lblGF.BackColor = System.Drawing.Color.Transparent
        Me.lblGF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGF.Location = New System.Drawing.Point(631, 278)
        Me.lblGF.Name = "lblGF"
        Me.lblGF.Size = New System.Drawing.Size(53, 69)
        Me.lblGF.TabIndex = 19
        Me.lblGF.Tag = "GF"
        '
        'lblIWb
        '
        Me.lblIWb.BackColor = System.Drawing.Color.Transparent
        Me.lblIWb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblIWb.Location = New System.Drawing.Point(235, 354)
        Me.lblIWb.Name = "lblIWb"
        Me.lblIWb.Size = New System.Drawing.Size(59, 45)
        Me.lblIWb.TabIndex = 17
        Me.lblIWb.Tag = "IWb"
        '
        'lblIWa
        '
        Me.lblIWa.BackColor = System.Drawing.Color.Transparent
        Me.lblIWa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblIWa.Location = New System.Drawing.Point(197, 295)
        Me.lblIWa.Name = "lblIWa"
        Me.lblIWa.Size = New System.Drawing.Size(64, 40)
        Me.lblIWa.TabIndex = 16
        Me.lblIWa.Tag = "IWa"
        '
        'lblWa
        '
        Me.lblWa.BackColor = System.Drawing.Color.Transparent
        Me.lblWa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblWa.Location = New System.Drawing.Point(611, 241)
        Me.lblWa.Name = "lblWa"
        Me.lblWa.Size = New System.Drawing.Size(51, 34)
        Me.lblWa.TabIndex = 14
        Me.lblWa.Tag = "Wa"
        '
        'lblGWa
        '
        Me.lblGWa.BackColor = System.Drawing.Color.Transparent
        Me.lblGWa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGWa.Location = New System.Drawing.Point(451, 337)
        Me.lblGWa.Name = "lblGWa"
        Me.lblGWa.Size = New System.Drawing.Size(72, 69)
        Me.lblGWa.TabIndex = 13
        Me.lblGWa.Tag = "GWa"
        '
        'lblCb
        '
        Me.lblCb.BackColor = System.Drawing.Color.Transparent
        Me.lblCb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCb.Location = New System.Drawing.Point(408, 263)
        Me.lblCb.Name = "lblCb"
        Me.lblCb.Size = New System.Drawing.Size(51, 37)
        Me.lblCb.TabIndex = 12
        Me.lblCb.Tag = "Cb"
        '
        'lblCa
        '
        Me.lblCa.BackColor = System.Drawing.Color.Transparent
        Me.lblCa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCa.Location = New System.Drawing.Point(469, 239)
        Me.lblCa.Name = "lblCa"
        Me.lblCa.Size = New System.Drawing.Size(63, 58)
        Me.lblCa.TabIndex = 11
        Me.lblCa.Tag = "Ca"
        '
        'cboCat
        '
        Me.cboCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCat.FormattingEnabled = True
        Me.cboCat.Items.AddRange(New Object() {"Aa - Nodi a croce (sez. vert.)", "Ab - Nodi a croce (sez. orizz.)", "B - Balconi", "BW - Balconi con serramento", "Ca - Angoli convessi", "Cb - Angoli concavi", "GF - Pavimenti controterra", "GWa - Pareti controterra (sez. vert.)", "GWb - Pareti controterra (sez. orizz.)", "IF - Solai interpiano", "IWa - Nodi parete interna/solaio", "IWb - Nodi parete interna/parete esterna", "P - Pilastri", "PP - Piani pilotis", "R - Coperture", "S - Cambiamenti di spessore o materiale", "T - Terrazze", "SNr - Strutture non omogenee orizzontali", "SNw - Strutture non omogenee verticali", "Wa - Serramenti: davanzali ", "Wb - Serramenti: spalle", "Wc - Serramenti: architravi"})
        Me.cboCat.Location = New System.Drawing.Point(3, 28)
        Me.cboCat.Name = "cboCat"
        Me.cboCat.Size = New System.Drawing.Size(250, 21)
        Me.cboCat.TabIndex = 10
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblB.Location = New System.Drawing.Point(377, 302)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(56, 47)
        Me.lblB.TabIndex = 6
        Me.lblB.Tag = "B"
        '
        'lblR
        '
        Me.lblR.BackColor = System.Drawing.Color.Transparent
        Me.lblR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblR.Location = New System.Drawing.Point(611, 118)
        Me.lblR.Name = "lblR"
        Me.lblR.Size = New System.Drawing.Size(86, 49)
        Me.lblR.TabIndex = 5
        Me.lblR.Tag = "R"
        '
        'lblIF
        '
        Me.lblIF.BackColor = System.Drawing.Color.Transparent
        Me.lblIF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblIF.Location = New System.Drawing.Point(72, 337)
        Me.lblIF.Name = "lblIF"
        Me.lblIF.Size = New System.Drawing.Size(41, 46)
        Me.lblIF.TabIndex = 4
        Me.lblIF.Tag = "IF"
        '
        'lblPP
        '
        Me.lblPP.BackColor = System.Drawing.Color.Transparent
        Me.lblPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPP.Location = New System.Drawing.Point(135, 354)
        Me.lblPP.Name = "lblPP"
        Me.lblPP.Size = New System.Drawing.Size(72, 45)
        Me.lblPP.TabIndex = 3
        Me.lblPP.Tag = "PP"
        '
        'lblS
        '
        Me.lblS.BackColor = System.Drawing.Color.Transparent
        Me.lblS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblS.Location = New System.Drawing.Point(337, 196)
        Me.lblS.Name = "lblS"
        Me.lblS.Size = New System.Drawing.Size(71, 36)
        Me.lblS.TabIndex = 2
        Me.lblS.Tag = "S"
        '
        'lvwPonti
        '
        Me.lvwPonti.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvwPonti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Left)), System.Windows.Forms.AnchorStyles)
        Me.lvwPonti.BackColor = System.Drawing.Color.White
        Me.lvwPonti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvwPonti.GridLines = True
        Me.lvwPonti.HideSelection = False
        Me.lvwPonti.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lvwPonti.Location = New System.Drawing.Point(12, 489)
        Me.lvwPonti.Margin = New System.Windows.Forms.Padding(0)
        Me.lvwPonti.MultiSelect = False
        Me.lvwPonti.Name = "lvwPonti"
        Me.lvwPonti.Size = New System.Drawing.Size(765, 270)
        Me.lvwPonti.TabIndex = 8
        Me.lvwPonti.UseCompatibleStateImageBehavior = False
        '
        'FrmNuovoPonte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(786, 762)
        Me.Controls.Add(Me.lvwPonti)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "FrmNuovoPonte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleziona il tipo di ponte termico"
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblP As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lvwPonti As System.Windows.Forms.ListView
    Friend WithEvents lblPP As System.Windows.Forms.Label
    Friend WithEvents lblS As System.Windows.Forms.Label
    Friend WithEvents lblIF As System.Windows.Forms.Label
    Friend WithEvents lblR As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents lblGWb As System.Windows.Forms.Label
    Friend WithEvents cboCat As System.Windows.Forms.ComboBox
    Friend WithEvents lblCa As System.Windows.Forms.Label
    Friend WithEvents lblCb As System.Windows.Forms.Label
    Friend WithEvents lblGWa As System.Windows.Forms.Label
    Friend WithEvents lblWa As System.Windows.Forms.Label
    Friend WithEvents lblIWa As System.Windows.Forms.Label
    Friend WithEvents lblIWb As System.Windows.Forms.Label
    Friend WithEvents lblGF As System.Windows.Forms.Label
    Friend WithEvents lblBw As System.Windows.Forms.Label
    Friend WithEvents LblT As System.Windows.Forms.Label
    Friend WithEvents LblAa As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtBcomp0 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtBcomp1 As System.Windows.Forms.RadioButton
    Friend WithEvents LblSNr As System.Windows.Forms.Label
    Friend WithEvents LblR1 As System.Windows.Forms.Label
    Friend WithEvents LblWb As System.Windows.Forms.Label
    Friend WithEvents LblWc As System.Windows.Forms.Label
    Friend WithEvents lblAb As System.Windows.Forms.Label
    Friend WithEvents LblSNw As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFinestra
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
        Me.TxtFf = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.grpCalcSempl = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtLg = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtPsi = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtUf = New System.Windows.Forms.TextBox()
        Me.cboTelaio = New System.Windows.Forms.ComboBox()
        Me.cboTipoTelPvc = New System.Windows.Forms.ComboBox()
        Me.cboTipoTelMet = New System.Windows.Forms.ComboBox()
        Me.cboTipoTelLegno = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkEmiss = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboNrVetri = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PnlSpess = New System.Windows.Forms.Panel()
        Me.cboSpessF = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtUg = New System.Windows.Forms.TextBox()
        Me.grpGas = New System.Windows.Forms.GroupBox()
        Me.cboGas = New System.Windows.Forms.ComboBox()
        Me.grpEmiss = New System.Windows.Forms.GroupBox()
        Me.cboEmiss = New System.Windows.Forms.ComboBox()
        Me.ChkCalc = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtUw = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpDatoCert = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtArea = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSpess = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnNuova = New System.Windows.Forms.Button()
        Me.BtnSalva = New System.Windows.Forms.Button()
        Me.BtnApri = New System.Windows.Forms.Button()
        Me.grpCalcSempl.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.PnlSpess.SuspendLayout()
        Me.grpGas.SuspendLayout()
        Me.grpEmiss.SuspendLayout()
        Me.grpDatoCert.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtFf
        '
        Me.TxtFf.Location = New System.Drawing.Point(527, 81)
        Me.TxtFf.Name = "TxtFf"
        Me.TxtFf.Size = New System.Drawing.Size(50, 20)
        Me.TxtFf.TabIndex = 38
        Me.TxtFf.Text = "0,8"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(453, 84)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(68, 13)
        Me.Label46.TabIndex = 37
        Me.Label46.Text = "Fattore telaio"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpCalcSempl
        '
        Me.grpCalcSempl.Controls.Add(Me.GroupBox9)
        Me.grpCalcSempl.Controls.Add(Me.GroupBox8)
        Me.grpCalcSempl.Controls.Add(Me.GroupBox7)
        Me.grpCalcSempl.ForeColor = System.Drawing.Color.Black
        Me.grpCalcSempl.Location = New System.Drawing.Point(12, 179)
        Me.grpCalcSempl.Name = "grpCalcSempl"
        Me.grpCalcSempl.Size = New System.Drawing.Size(664, 307)
        Me.grpCalcSempl.TabIndex = 35
        Me.grpCalcSempl.TabStop = False
        Me.grpCalcSempl.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label49)
        Me.GroupBox9.Controls.Add(Me.txtLg)
        Me.GroupBox9.Controls.Add(Me.Label50)
        Me.GroupBox9.Controls.Add(Me.Label47)
        Me.GroupBox9.Controls.Add(Me.txtPsi)
        Me.GroupBox9.Controls.Add(Me.Label48)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(14, 229)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(634, 67)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Giunto vetro-telaio"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(282, 30)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(15, 13)
        Me.Label49.TabIndex = 18
        Me.Label49.Text = "m"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLg
        '
        Me.txtLg.Location = New System.Drawing.Point(226, 26)
        Me.txtLg.Name = "txtLg"
        Me.txtLg.Size = New System.Drawing.Size(50, 20)
        Me.txtLg.TabIndex = 17
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(161, 30)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(59, 13)
        Me.Label50.TabIndex = 16
        Me.Label50.Text = "Lunghezza"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(583, 30)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(38, 13)
        Me.Label47.TabIndex = 15
        Me.Label47.Text = "W/mK"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPsi
        '
        Me.txtPsi.Location = New System.Drawing.Point(527, 26)
        Me.txtPsi.Name = "txtPsi"
        Me.txtPsi.Size = New System.Drawing.Size(50, 20)
        Me.txtPsi.TabIndex = 14
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(420, 29)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(101, 13)
        Me.Label48.TabIndex = 13
        Me.Label48.Text = "Trasmittanza lineare"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Controls.Add(Me.Label7)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.txtUf)
        Me.GroupBox8.Controls.Add(Me.cboTelaio)
        Me.GroupBox8.Controls.Add(Me.TxtFf)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.cboTipoTelPvc)
        Me.GroupBox8.Controls.Add(Me.cboTipoTelMet)
        Me.GroupBox8.Controls.Add(Me.cboTipoTelLegno)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(14, 116)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(634, 109)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Telaio"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(513, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 12)
        Me.Label6.TabIndex = 121
        Me.Label6.Text = "f"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(503, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 120
        Me.Label7.Text = "U"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(583, 30)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(41, 13)
        Me.Label44.TabIndex = 12
        Me.Label44.Text = "W/m²K"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUf
        '
        Me.txtUf.Location = New System.Drawing.Point(527, 26)
        Me.txtUf.Name = "txtUf"
        Me.txtUf.Size = New System.Drawing.Size(50, 20)
        Me.txtUf.TabIndex = 11
        '
        'cboTelaio
        '
        Me.cboTelaio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTelaio.FormattingEnabled = True
        Me.cboTelaio.Items.AddRange(New Object() {"Poliuretano con anima di metallo e spessore di PUR ≥ 5 mm", "PVC - profilo vuoto", "Legno duro (rovere, mogano, iroko)", "Legno tenero (pino, abete, larice, douglas, hemlock)", "Metallo senza taglio termico", "Metallo con taglio termico"})
        Me.cboTelaio.Location = New System.Drawing.Point(15, 26)
        Me.cboTelaio.Name = "cboTelaio"
        Me.cboTelaio.Size = New System.Drawing.Size(460, 21)
        Me.cboTelaio.TabIndex = 0
        '
        'cboTipoTelPvc
        '
        Me.cboTipoTelPvc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoTelPvc.FormattingEnabled = True
        Me.cboTipoTelPvc.Items.AddRange(New Object() {"con due camere cave", "con tre camere cave", "con cinque camere cave", "con sei camere cave"})
        Me.cboTipoTelPvc.Location = New System.Drawing.Point(15, 54)
        Me.cboTipoTelPvc.Name = "cboTipoTelPvc"
        Me.cboTipoTelPvc.Size = New System.Drawing.Size(337, 21)
        Me.cboTipoTelPvc.TabIndex = 13
        Me.cboTipoTelPvc.Visible = False
        '
        'cboTipoTelMet
        '
        Me.cboTipoTelMet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoTelMet.FormattingEnabled = True
        Me.cboTipoTelMet.Items.AddRange(New Object() {"dimensione sezione: 45-55mm, lunghezza barrette taglio termico: 14-16mm", "dimensione sezione: 60-70mm, lunghezza barrette taglio termico: 22-28mm", "dimensione sezione: 70-75mm, lunghezza barrette taglio termico: 30-36mm", "dimensione sezione: 70-75mm, lunghezza barrette taglio termico: 36-42mm, riempimento della cavità tramita schiuma", "dimensione sezione: 90mm, lunghezza barrette taglio termico: 52-58mm, riempimento della cavità tramita schiuma"})
        Me.cboTipoTelMet.Location = New System.Drawing.Point(15, 54)
        Me.cboTipoTelMet.Name = "cboTipoTelMet"
        Me.cboTipoTelMet.Size = New System.Drawing.Size(562, 21)
        Me.cboTipoTelMet.TabIndex = 15
        Me.cboTipoTelMet.Visible = False
        '
        'cboTipoTelLegno
        '
        Me.cboTipoTelLegno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoTelLegno.FormattingEnabled = True
        Me.cboTipoTelLegno.Items.AddRange(New Object() {"spessore 50 mm", "spessore 60 mm", "spessore 70 mm", "spessore 90 mm"})
        Me.cboTipoTelLegno.Location = New System.Drawing.Point(15, 54)
        Me.cboTipoTelLegno.Name = "cboTipoTelLegno"
        Me.cboTipoTelLegno.Size = New System.Drawing.Size(337, 21)
        Me.cboTipoTelLegno.TabIndex = 14
        Me.cboTipoTelLegno.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkEmiss)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.cboNrVetri)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.PnlSpess)
        Me.GroupBox7.Controls.Add(Me.Label43)
        Me.GroupBox7.Controls.Add(Me.txtUg)
        Me.GroupBox7.Controls.Add(Me.grpGas)
        Me.GroupBox7.Controls.Add(Me.grpEmiss)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(14, 25)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(634, 87)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Vetro"
        '
        'chkEmiss
        '
        Me.chkEmiss.AutoSize = True
        Me.chkEmiss.Location = New System.Drawing.Point(346, 23)
        Me.chkEmiss.Name = "chkEmiss"
        Me.chkEmiss.Size = New System.Drawing.Size(125, 17)
        Me.chkEmiss.TabIndex = 6
        Me.chkEmiss.Text = "Vetro basso emissivo"
        Me.chkEmiss.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(513, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(10, 12)
        Me.Label28.TabIndex = 119
        Me.Label28.Text = "g"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(503, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "U"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboNrVetri
        '
        Me.cboNrVetri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNrVetri.FormattingEnabled = True
        Me.cboNrVetri.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cboNrVetri.Location = New System.Drawing.Point(115, 18)
        Me.cboNrVetri.Name = "cboNrVetri"
        Me.cboNrVetri.Size = New System.Drawing.Size(31, 21)
        Me.cboNrVetri.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(31, 21)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(78, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Numero di vetri"
        '
        'PnlSpess
        '
        Me.PnlSpess.Controls.Add(Me.cboSpessF)
        Me.PnlSpess.Controls.Add(Me.Label36)
        Me.PnlSpess.Controls.Add(Me.Label41)
        Me.PnlSpess.Location = New System.Drawing.Point(6, 45)
        Me.PnlSpess.Name = "PnlSpess"
        Me.PnlSpess.Size = New System.Drawing.Size(174, 33)
        Me.PnlSpess.TabIndex = 1
        Me.PnlSpess.Visible = False
        '
        'cboSpessF
        '
        Me.cboSpessF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpessF.FormattingEnabled = True
        Me.cboSpessF.Location = New System.Drawing.Point(59, 4)
        Me.cboSpessF.Name = "cboSpessF"
        Me.cboSpessF.Size = New System.Drawing.Size(81, 21)
        Me.cboSpessF.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(2, 8)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Spessore"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(146, 8)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 13)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "mm"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(583, 50)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 13)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "W/m²K"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUg
        '
        Me.txtUg.Location = New System.Drawing.Point(527, 46)
        Me.txtUg.Name = "txtUg"
        Me.txtUg.Size = New System.Drawing.Size(50, 20)
        Me.txtUg.TabIndex = 8
        '
        'grpGas
        '
        Me.grpGas.Controls.Add(Me.cboGas)
        Me.grpGas.ForeColor = System.Drawing.Color.Black
        Me.grpGas.Location = New System.Drawing.Point(189, 23)
        Me.grpGas.Name = "grpGas"
        Me.grpGas.Size = New System.Drawing.Size(137, 55)
        Me.grpGas.TabIndex = 6
        Me.grpGas.TabStop = False
        Me.grpGas.Text = "Gas nell'intercapedine"
        Me.grpGas.Visible = False
        '
        'cboGas
        '
        Me.cboGas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGas.FormattingEnabled = True
        Me.cboGas.Items.AddRange(New Object() {"Aria", "Argon", "Krypton", "SF6", "Xenon"})
        Me.cboGas.Location = New System.Drawing.Point(37, 26)
        Me.cboGas.Name = "cboGas"
        Me.cboGas.Size = New System.Drawing.Size(63, 21)
        Me.cboGas.TabIndex = 0
        '
        'grpEmiss
        '
        Me.grpEmiss.Controls.Add(Me.cboEmiss)
        Me.grpEmiss.Location = New System.Drawing.Point(340, 23)
        Me.grpEmiss.Name = "grpEmiss"
        Me.grpEmiss.Size = New System.Drawing.Size(137, 55)
        Me.grpEmiss.TabIndex = 5
        Me.grpEmiss.TabStop = False
        Me.grpEmiss.Visible = False
        '
        'cboEmiss
        '
        Me.cboEmiss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmiss.FormattingEnabled = True
        Me.cboEmiss.Items.AddRange(New Object() {"≤ 0,20", "≤ 0,15", "≤ 0,10", "≤ 0,05"})
        Me.cboEmiss.Location = New System.Drawing.Point(37, 25)
        Me.cboEmiss.Name = "cboEmiss"
        Me.cboEmiss.Size = New System.Drawing.Size(62, 21)
        Me.cboEmiss.TabIndex = 7
        '
        'ChkCalc
        '
        Me.ChkCalc.AutoSize = True
        Me.ChkCalc.Location = New System.Drawing.Point(18, 178)
        Me.ChkCalc.Name = "ChkCalc"
        Me.ChkCalc.Size = New System.Drawing.Size(119, 17)
        Me.ChkCalc.TabIndex = 4
        Me.ChkCalc.Text = "Calcolo semplificato"
        Me.ChkCalc.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(372, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 13)
        Me.Label31.TabIndex = 28
        Me.Label31.Text = "W/m²K"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtUw
        '
        Me.TxtUw.Location = New System.Drawing.Point(316, 63)
        Me.TxtUw.Name = "TxtUw"
        Me.TxtUw.Size = New System.Drawing.Size(50, 20)
        Me.TxtUw.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(243, 67)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(67, 13)
        Me.Label30.TabIndex = 26
        Me.Label30.Text = "Trasmittanza"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(42, 27)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(62, 13)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "Descrizione"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(110, 24)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(538, 20)
        Me.txtDescr.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(596, 12)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 44
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(510, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 43
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpDatoCert
        '
        Me.grpDatoCert.Controls.Add(Me.Label1)
        Me.grpDatoCert.Controls.Add(Me.TxtArea)
        Me.grpDatoCert.Controls.Add(Me.Label2)
        Me.grpDatoCert.Controls.Add(Me.Label3)
        Me.grpDatoCert.Controls.Add(Me.TxtSpess)
        Me.grpDatoCert.Controls.Add(Me.Label4)
        Me.grpDatoCert.Controls.Add(Me.txtDescr)
        Me.grpDatoCert.Controls.Add(Me.Label31)
        Me.grpDatoCert.Controls.Add(Me.TxtUw)
        Me.grpDatoCert.Controls.Add(Me.Label30)
        Me.grpDatoCert.Controls.Add(Me.Label29)
        Me.grpDatoCert.Location = New System.Drawing.Point(12, 62)
        Me.grpDatoCert.Name = "grpDatoCert"
        Me.grpDatoCert.Size = New System.Drawing.Size(664, 106)
        Me.grpDatoCert.TabIndex = 3
        Me.grpDatoCert.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(166, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "m²"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtArea
        '
        Me.TxtArea.Location = New System.Drawing.Point(110, 63)
        Me.TxtArea.Name = "TxtArea"
        Me.TxtArea.Size = New System.Drawing.Size(50, 20)
        Me.TxtArea.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(75, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Area"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(597, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "m"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtSpess
        '
        Me.TxtSpess.Location = New System.Drawing.Point(541, 63)
        Me.TxtSpess.Name = "TxtSpess"
        Me.TxtSpess.Size = New System.Drawing.Size(50, 20)
        Me.TxtSpess.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(456, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Spessore telaio"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnNuova
        '
        Me.BtnNuova.Location = New System.Drawing.Point(12, 12)
        Me.BtnNuova.Name = "BtnNuova"
        Me.BtnNuova.Size = New System.Drawing.Size(80, 40)
        Me.BtnNuova.TabIndex = 0
        Me.BtnNuova.Text = "Nuovo"
        Me.BtnNuova.UseVisualStyleBackColor = True
        '
        'BtnSalva
        '
        Me.BtnSalva.Location = New System.Drawing.Point(184, 12)
        Me.BtnSalva.Name = "BtnSalva"
        Me.BtnSalva.Size = New System.Drawing.Size(80, 40)
        Me.BtnSalva.TabIndex = 2
        Me.BtnSalva.Text = "Salva"
        Me.BtnSalva.UseVisualStyleBackColor = True
        '
        'BtnApri
        '
        Me.BtnApri.Location = New System.Drawing.Point(98, 12)
        Me.BtnApri.Name = "BtnApri"
        Me.BtnApri.Size = New System.Drawing.Size(80, 40)
        Me.BtnApri.TabIndex = 1
        Me.BtnApri.Text = "Apri"
        Me.BtnApri.UseVisualStyleBackColor = True
        '
        'FrmFinestra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(693, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.ChkCalc)
        Me.Controls.Add(Me.BtnSalva)
        Me.Controls.Add(Me.BtnApri)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpDatoCert)
        Me.Controls.Add(Me.BtnNuova)
        Me.Controls.Add(Me.grpCalcSempl)
        Me.Icon = My.Resources.Resources.iris
        Me.Name = "FrmFinestra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dettaglio serramento"
        Me.grpCalcSempl.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.PnlSpess.ResumeLayout(False)
        Me.PnlSpess.PerformLayout()
        Me.grpGas.ResumeLayout(False)
        Me.grpEmiss.ResumeLayout(False)
        Me.grpDatoCert.ResumeLayout(False)
        Me.grpDatoCert.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents TxtFf As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents grpCalcSempl As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtLg As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtPsi As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtUf As System.Windows.Forms.TextBox
    Friend WithEvents cboTelaio As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEmiss As System.Windows.Forms.CheckBox
    Friend WithEvents PnlSpess As System.Windows.Forms.Panel
    Friend WithEvents cboSpessF As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtUg As System.Windows.Forms.TextBox
    Friend WithEvents grpGas As System.Windows.Forms.GroupBox
    Friend WithEvents cboGas As System.Windows.Forms.ComboBox
    Friend WithEvents grpEmiss As System.Windows.Forms.GroupBox
    Friend WithEvents cboEmiss As System.Windows.Forms.ComboBox
    Friend WithEvents cboNrVetri As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtUw As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpDatoCert As System.Windows.Forms.GroupBox
    Friend WithEvents cboTipoTelLegno As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoTelPvc As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoTelMet As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSpess As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ChkCalc As System.Windows.Forms.CheckBox
    Friend WithEvents BtnNuova As System.Windows.Forms.Button
    Friend WithEvents BtnSalva As System.Windows.Forms.Button
    Friend WithEvents BtnApri As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtArea As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label5 As Label
End Class

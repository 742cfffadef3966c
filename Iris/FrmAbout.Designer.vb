Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmAbout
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
        Me.Label4 = New Windows.Forms.Label
        Me.Label5 = New Windows.Forms.Label
        Me.GroupBox1 = New Windows.Forms.GroupBox
        Me.LblData = New Windows.Forms.Label
        Me.Label1 = New Windows.Forms.Label
        Me.LblVers = New Windows.Forms.Label
        Me.LblZenvozo = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New Drawing.Point(38, 201)
        Me.Label4.Margin = New Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Drawing.Size(116, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Analisi e sviluppo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New Drawing.Point(38, 220)
        Me.Label5.Margin = New Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Drawing.Size(157, 32)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Marta Bianchi - Studio Esempio srl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Elena Verdi - Studio Esempio srl"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblData)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.LblVers)
        Me.GroupBox1.Controls.Add(Me.LblZenvozo)
        Me.GroupBox1.Location = New Drawing.Point(21, 15)
        Me.GroupBox1.Margin = New Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New Padding(4)
        Me.GroupBox1.Size = New Drawing.Size(539, 145)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'LblData
        '
        Me.LblData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblData.AutoSize = True
        Me.LblData.Font = New Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblData.Location = New Drawing.Point(320, 105)
        Me.LblData.Margin = New Padding(4, 0, 4, 0)
        Me.LblData.Name = "LblData"
        Me.LblData.Size = New Drawing.Size(210, 16)
        Me.LblData.TabIndex = 5
        Me.LblData.Text = "Ultimo aggiornamento: 00/00/0000"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New Drawing.Font("Microsoft Sans Serif", 15.75!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New Drawing.Point(15, 29)
        Me.Label1.Margin = New Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Drawing.Size(51, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IRIS"
        '
        'LblVers
        '
        Me.LblVers.AutoSize = True
        Me.LblVers.Font = New Drawing.Font("Microsoft Sans Serif", 12.0!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVers.Location = New Drawing.Point(74, 33)
        Me.LblVers.Margin = New Padding(4, 0, 4, 0)
        Me.LblVers.Name = "LblVers"
        Me.LblVers.Size = New Drawing.Size(72, 20)
        Me.LblVers.TabIndex = 1
        Me.LblVers.Text = "Versione"
        '
        'LblZenvozo
        '
        Me.LblZenvozo.BackColor = System.Drawing.Color.Transparent
        Me.LblZenvozo.Font = New Drawing.Font("Microsoft Sans Serif", 11.25!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblZenvozo.ForeColor = System.Drawing.Color.Black
        Me.LblZenvozo.Location = New Drawing.Point(17, 54)
        Me.LblZenvozo.Name = "LblZenvozo"
        Me.LblZenvozo.Size = New System.Drawing.Size(513, 22)
        Me.LblZenvozo.TabIndex = 28
        Me.LblZenvozo.Text = "Simulazione dei ponti termici agli elementi finiti secondo UNI EN ISO 10211."
        Me.LblZenvozo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(38, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(291, 16)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Sviluppato da Studio Esempio srl. Tutti i diritti sono riservati."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New Drawing.Point(38, 287)
        Me.Label2.Margin = New Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Drawing.Size(179, 80)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Paola Neri - Studio Esempio srl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Silvia Conti - Studio Esempio srl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Marco Ferri - " & _
    "Studio Esempio srl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Luca Moretti - Studio Esempio srl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sara Fontana - Studio Esempio srl"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New Drawing.Point(38, 268)
        Me.Label7.Margin = New Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Drawing.Size(165, 16)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Supporto tecnico e testing:"
        '
        'FrmAbout
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = Drawing.Color.White
        Me.ClientSize = New Drawing.Size(580, 389)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Font = New Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Global.Iris.My.Resources.Resources.iris
        Me.Margin = New Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAbout"
        Me.Padding = New Padding(12, 11, 12, 11)
        Me.ShowInTaskbar = False
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informazioni su IRIS 6"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblData As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblVers As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblZenvozo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class

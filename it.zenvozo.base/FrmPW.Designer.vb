<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPW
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTempo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCod = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCodice = New System.Windows.Forms.TextBox()
        Me.BtnAttiva = New System.Windows.Forms.Button()
        Me.BtnDemo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTempo
        '
        Me.lblTempo.AutoSize = True
        Me.lblTempo.Location = New System.Drawing.Point(12, 15)
        Me.lblTempo.Name = "lblTempo"
        Me.lblTempo.Size = New System.Drawing.Size(141, 13)
        Me.lblTempo.TabIndex = 0
        Me.lblTempo.Text = "Tempo rimanente: 0 giorni."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Codice macchina:"
        '
        'lblCod
        '
        Me.lblCod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCod.Location = New System.Drawing.Point(130, 41)
        Me.lblCod.Name = "lblCod"
        Me.lblCod.Size = New System.Drawing.Size(200, 20)
        Me.lblCod.TabIndex = 2
        Me.lblCod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Codice di attivazione:"
        '
        'TxtCodice
        '
        Me.TxtCodice.Location = New System.Drawing.Point(130, 73)
        Me.TxtCodice.Name = "TxtCodice"
        Me.TxtCodice.Size = New System.Drawing.Size(200, 20)
        Me.TxtCodice.TabIndex = 4
        '
        'BtnAttiva
        '
        Me.BtnAttiva.Location = New System.Drawing.Point(230, 110)
        Me.BtnAttiva.Name = "BtnAttiva"
        Me.BtnAttiva.Size = New System.Drawing.Size(100, 25)
        Me.BtnAttiva.TabIndex = 5
        Me.BtnAttiva.Text = "Attiva"
        Me.BtnAttiva.UseVisualStyleBackColor = True
        '
        'BtnDemo
        '
        Me.BtnDemo.Location = New System.Drawing.Point(12, 110)
        Me.BtnDemo.Name = "BtnDemo"
        Me.BtnDemo.Size = New System.Drawing.Size(120, 25)
        Me.BtnDemo.TabIndex = 6
        Me.BtnDemo.Text = "Continua la demo"
        Me.BtnDemo.UseVisualStyleBackColor = True
        '
        'FrmPW
        '
        Me.AcceptButton = Me.BtnAttiva
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 150)
        Me.Controls.Add(Me.BtnDemo)
        Me.Controls.Add(Me.BtnAttiva)
        Me.Controls.Add(Me.TxtCodice)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCod)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTempo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attivazione"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblTempo As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblCod As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtCodice As TextBox
    Friend WithEvents BtnAttiva As Button
    Public WithEvents BtnDemo As Button
End Class

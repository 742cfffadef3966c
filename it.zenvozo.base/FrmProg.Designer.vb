<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProg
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GrpProg = New System.Windows.Forms.GroupBox()
        Me.LblDescr = New System.Windows.Forms.Label()
        Me.TxtDescr = New System.Windows.Forms.TextBox()
        Me.LblCommittente = New System.Windows.Forms.Label()
        Me.TxtCommittente = New System.Windows.Forms.TextBox()
        Me.LblIndirizzo = New System.Windows.Forms.Label()
        Me.TxtIndirizzo = New System.Windows.Forms.TextBox()
        Me.LblComune = New System.Windows.Forms.Label()
        Me.TxtComune = New System.Windows.Forms.TextBox()
        Me.LblProgettista = New System.Windows.Forms.Label()
        Me.TxtProgettista = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.GrpProg.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.GrpProg)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1079, 563)
        Me.Panel1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 47)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(180, 25)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Dati di progetto"
        '
        'GrpProg
        '
        Me.GrpProg.Controls.Add(Me.LblDescr)
        Me.GrpProg.Controls.Add(Me.TxtDescr)
        Me.GrpProg.Controls.Add(Me.LblCommittente)
        Me.GrpProg.Controls.Add(Me.TxtCommittente)
        Me.GrpProg.Controls.Add(Me.LblIndirizzo)
        Me.GrpProg.Controls.Add(Me.TxtIndirizzo)
        Me.GrpProg.Controls.Add(Me.LblComune)
        Me.GrpProg.Controls.Add(Me.TxtComune)
        Me.GrpProg.Controls.Add(Me.LblProgettista)
        Me.GrpProg.Controls.Add(Me.TxtProgettista)
        Me.GrpProg.Location = New System.Drawing.Point(20, 96)
        Me.GrpProg.Name = "GrpProg"
        Me.GrpProg.Size = New System.Drawing.Size(700, 190)
        Me.GrpProg.TabIndex = 1
        Me.GrpProg.TabStop = False
        Me.GrpProg.Text = "Progetto"
        '
        'LblDescr
        '
        Me.LblDescr.Location = New System.Drawing.Point(16, 31)
        Me.LblDescr.Name = "LblDescr"
        Me.LblDescr.Size = New System.Drawing.Size(120, 20)
        Me.LblDescr.TabIndex = 0
        Me.LblDescr.Text = "Descrizione"
        '
        'TxtDescr
        '
        Me.TxtDescr.Location = New System.Drawing.Point(140, 28)
        Me.TxtDescr.Name = "TxtDescr"
        Me.TxtDescr.Size = New System.Drawing.Size(540, 20)
        Me.TxtDescr.TabIndex = 1
        '
        'LblCommittente
        '
        Me.LblCommittente.Location = New System.Drawing.Point(16, 63)
        Me.LblCommittente.Name = "LblCommittente"
        Me.LblCommittente.Size = New System.Drawing.Size(120, 20)
        Me.LblCommittente.TabIndex = 2
        Me.LblCommittente.Text = "Committente"
        '
        'TxtCommittente
        '
        Me.TxtCommittente.Location = New System.Drawing.Point(140, 60)
        Me.TxtCommittente.Name = "TxtCommittente"
        Me.TxtCommittente.Size = New System.Drawing.Size(540, 20)
        Me.TxtCommittente.TabIndex = 3
        '
        'LblIndirizzo
        '
        Me.LblIndirizzo.Location = New System.Drawing.Point(16, 95)
        Me.LblIndirizzo.Name = "LblIndirizzo"
        Me.LblIndirizzo.Size = New System.Drawing.Size(120, 20)
        Me.LblIndirizzo.TabIndex = 4
        Me.LblIndirizzo.Text = "Indirizzo"
        '
        'TxtIndirizzo
        '
        Me.TxtIndirizzo.Location = New System.Drawing.Point(140, 92)
        Me.TxtIndirizzo.Name = "TxtIndirizzo"
        Me.TxtIndirizzo.Size = New System.Drawing.Size(540, 20)
        Me.TxtIndirizzo.TabIndex = 5
        '
        'LblComune
        '
        Me.LblComune.Location = New System.Drawing.Point(16, 127)
        Me.LblComune.Name = "LblComune"
        Me.LblComune.Size = New System.Drawing.Size(120, 20)
        Me.LblComune.TabIndex = 6
        Me.LblComune.Text = "Comune"
        '
        'TxtComune
        '
        Me.TxtComune.Location = New System.Drawing.Point(140, 124)
        Me.TxtComune.Name = "TxtComune"
        Me.TxtComune.Size = New System.Drawing.Size(540, 20)
        Me.TxtComune.TabIndex = 7
        '
        'LblProgettista
        '
        Me.LblProgettista.Location = New System.Drawing.Point(16, 159)
        Me.LblProgettista.Name = "LblProgettista"
        Me.LblProgettista.Size = New System.Drawing.Size(120, 20)
        Me.LblProgettista.TabIndex = 8
        Me.LblProgettista.Text = "Progettista"
        '
        'TxtProgettista
        '
        Me.TxtProgettista.Location = New System.Drawing.Point(140, 156)
        Me.TxtProgettista.Name = "TxtProgettista"
        Me.TxtProgettista.Size = New System.Drawing.Size(540, 20)
        Me.TxtProgettista.TabIndex = 9
        '
        'FrmProg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1079, 563)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmProg"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati di progetto"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GrpProg.ResumeLayout(False)
        Me.GrpProg.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GrpProg As System.Windows.Forms.GroupBox
    Friend WithEvents LblDescr As System.Windows.Forms.Label
    Friend WithEvents TxtDescr As System.Windows.Forms.TextBox
    Friend WithEvents LblCommittente As System.Windows.Forms.Label
    Friend WithEvents TxtCommittente As System.Windows.Forms.TextBox
    Friend WithEvents LblIndirizzo As System.Windows.Forms.Label
    Friend WithEvents TxtIndirizzo As System.Windows.Forms.TextBox
    Friend WithEvents LblComune As System.Windows.Forms.Label
    Friend WithEvents TxtComune As System.Windows.Forms.TextBox
    Friend WithEvents LblProgettista As System.Windows.Forms.Label
    Friend WithEvents TxtProgettista As System.Windows.Forms.TextBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRtfRep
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
        Me.PnlComandi = New System.Windows.Forms.Panel()
        Me.BtnChiudi = New System.Windows.Forms.Button()
        Me.BtnSalva = New System.Windows.Forms.Button()
        Me.RtbTesto = New System.Windows.Forms.RichTextBox()
        Me.PnlComandi.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlComandi
        '
        Me.PnlComandi.Controls.Add(Me.BtnChiudi)
        Me.PnlComandi.Controls.Add(Me.BtnSalva)
        Me.PnlComandi.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlComandi.Location = New System.Drawing.Point(0, 0)
        Me.PnlComandi.Name = "PnlComandi"
        Me.PnlComandi.Size = New System.Drawing.Size(884, 40)
        Me.PnlComandi.TabIndex = 0
        '
        'BtnChiudi
        '
        Me.BtnChiudi.BackColor = System.Drawing.Color.White
        Me.BtnChiudi.Location = New System.Drawing.Point(108, 8)
        Me.BtnChiudi.Name = "BtnChiudi"
        Me.BtnChiudi.Size = New System.Drawing.Size(90, 25)
        Me.BtnChiudi.TabIndex = 1
        Me.BtnChiudi.Text = "Chiudi"
        Me.BtnChiudi.UseVisualStyleBackColor = False
        '
        'BtnSalva
        '
        Me.BtnSalva.BackColor = System.Drawing.Color.White
        Me.BtnSalva.Location = New System.Drawing.Point(12, 8)
        Me.BtnSalva.Name = "BtnSalva"
        Me.BtnSalva.Size = New System.Drawing.Size(90, 25)
        Me.BtnSalva.TabIndex = 0
        Me.BtnSalva.Text = "Salva PDF"
        Me.BtnSalva.UseVisualStyleBackColor = False
        '
        'RtbTesto
        '
        Me.RtbTesto.BackColor = System.Drawing.Color.White
        Me.RtbTesto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RtbTesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RtbTesto.Location = New System.Drawing.Point(0, 40)
        Me.RtbTesto.Name = "RtbTesto"
        Me.RtbTesto.ReadOnly = True
        Me.RtbTesto.Size = New System.Drawing.Size(884, 621)
        Me.RtbTesto.TabIndex = 1
        Me.RtbTesto.Text = ""
        Me.RtbTesto.WordWrap = False
        '
        'FrmRtfRep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(884, 661)
        Me.Controls.Add(Me.RtbTesto)
        Me.Controls.Add(Me.PnlComandi)
        Me.Name = "FrmRtfRep"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Relazione"
        Me.PnlComandi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlComandi As System.Windows.Forms.Panel
    Friend WithEvents BtnChiudi As System.Windows.Forms.Button
    Friend WithEvents BtnSalva As System.Windows.Forms.Button
    Friend WithEvents RtbTesto As System.Windows.Forms.RichTextBox
End Class

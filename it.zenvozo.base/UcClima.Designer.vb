<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcClima
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then RemoveHandler ClsClima.Aggiornato, AddressOf Clima_Aggiornato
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdIrr = New System.Windows.Forms.DataGridView()
        Me.tempEst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pressEst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.urEst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdIrr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdIrr
        '
        Me.grdIrr.AllowUserToAddRows = False
        Me.grdIrr.AllowUserToDeleteRows = False
        Me.grdIrr.AllowUserToResizeRows = False
        Me.grdIrr.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdIrr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdIrr.ColumnHeadersHeight = 35
        Me.grdIrr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tempEst, Me.pressEst, Me.urEst})
        Me.grdIrr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdIrr.Location = New System.Drawing.Point(0, 0)
        Me.grdIrr.Name = "grdIrr"
        Me.grdIrr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdIrr.Size = New System.Drawing.Size(1063, 481)
        Me.grdIrr.TabIndex = 0
        '
        'tempEst
        '
        Me.tempEst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.tempEst.HeaderText = "θe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.tempEst.Name = "tempEst"
        Me.tempEst.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tempEst.ToolTipText = "Temperatura media mensile dell'aria esterna"
        '
        'pressEst
        '
        Me.pressEst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.pressEst.HeaderText = "Pe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Pa]"
        Me.pressEst.Name = "pressEst"
        Me.pressEst.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pressEst.ToolTipText = "Pressione parziale del vapore dell'aria esterna"
        '
        'urEst
        '
        Me.urEst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.urEst.HeaderText = "URe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[%]"
        Me.urEst.Name = "urEst"
        Me.urEst.ReadOnly = True
        Me.urEst.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.urEst.ToolTipText = "Umidità relativa dell'aria esterna"
        '
        'UcClima
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdIrr)
        Me.Name = "UcClima"
        Me.Size = New System.Drawing.Size(1063, 481)
        CType(Me.grdIrr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents grdIrr As System.Windows.Forms.DataGridView
    Friend WithEvents tempEst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pressEst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents urEst As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

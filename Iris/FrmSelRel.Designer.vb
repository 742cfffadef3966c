<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSelRel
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnRel = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.chkGrafTemp = New System.Windows.Forms.CheckBox()
        Me.chkGrafFlux = New System.Windows.Forms.CheckBox()
        Me.chkGrafUR = New System.Windows.Forms.CheckBox()
        Me.chkGrafTempG = New System.Windows.Forms.CheckBox()
        Me.chkGrafTempSup = New System.Windows.Forms.CheckBox()
        Me.GrpGraf = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBSelRel = New System.Windows.Forms.Panel()
        Me.chkLegenda = New System.Windows.Forms.CheckBox()
        Me.chkDettaglioSB = New System.Windows.Forms.CheckBox()
        Me.chkDettaglioOpa = New System.Windows.Forms.CheckBox()
        Me.chkElencoArch = New System.Windows.Forms.CheckBox()
        Me.chkDescrMat = New System.Windows.Forms.CheckBox()
        Me.chkElencoPon = New System.Windows.Forms.CheckBox()
        Me.chkClimaInt = New System.Windows.Forms.CheckBox()
        Me.chkClima = New System.Windows.Forms.CheckBox()
        Me.chkDatiEdif = New System.Windows.Forms.CheckBox()
        Me.chkDettaglioPon = New System.Windows.Forms.CheckBox()
        Me.chkDatiProg = New System.Windows.Forms.CheckBox()
        Me.ChkSelL10 = New System.Windows.Forms.CheckBox()
        Me.ChkSelAll = New System.Windows.Forms.CheckBox()
        Me.GrpGraf.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBSelRel.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRel
        '
        Me.btnRel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRel.Location = New System.Drawing.Point(283, 14)
        Me.btnRel.Name = "btnRel"
        Me.btnRel.Size = New System.Drawing.Size(80, 40)
        Me.btnRel.TabIndex = 10
        Me.btnRel.Text = "Visualizza"
        Me.btnRel.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Location = New System.Drawing.Point(369, 14)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 11
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'chkGrafTemp
        '
        Me.chkGrafTemp.AutoSize = True
        Me.chkGrafTemp.Checked = True
        Me.chkGrafTemp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGrafTemp.Location = New System.Drawing.Point(17, 30)
        Me.chkGrafTemp.Name = "chkGrafTemp"
        Me.chkGrafTemp.Size = New System.Drawing.Size(144, 17)
        Me.chkGrafTemp.TabIndex = 11
        Me.chkGrafTemp.Tag = "L10"
        Me.chkGrafTemp.Text = "Grafico delle temperature"
        Me.chkGrafTemp.UseVisualStyleBackColor = True
        '
        'chkGrafFlux
        '
        Me.chkGrafFlux.AutoSize = True
        Me.chkGrafFlux.Location = New System.Drawing.Point(17, 63)
        Me.chkGrafFlux.Name = "chkGrafFlux"
        Me.chkGrafFlux.Size = New System.Drawing.Size(103, 17)
        Me.chkGrafFlux.TabIndex = 12
        Me.chkGrafFlux.Text = "Grafico dei flussi"
        Me.chkGrafFlux.UseVisualStyleBackColor = True
        '
        'chkGrafUR
        '
        Me.chkGrafUR.AutoSize = True
        Me.chkGrafUR.Location = New System.Drawing.Point(17, 96)
        Me.chkGrafUR.Name = "chkGrafUR"
        Me.chkGrafUR.Size = New System.Drawing.Size(151, 17)
        Me.chkGrafUR.TabIndex = 13
        Me.chkGrafUR.Text = "Grafico dell'umidità relativa"
        Me.chkGrafUR.UseVisualStyleBackColor = True
        '
        'chkGrafTempG
        '
        Me.chkGrafTempG.AutoSize = True
        Me.chkGrafTempG.Location = New System.Drawing.Point(17, 129)
        Me.chkGrafTempG.Name = "chkGrafTempG"
        Me.chkGrafTempG.Size = New System.Drawing.Size(259, 17)
        Me.chkGrafTempG.TabIndex = 14
        Me.chkGrafTempG.Text = "Grafico delle isoterme di rischio muffa e condensa"
        Me.chkGrafTempG.UseVisualStyleBackColor = True
        '
        'chkGrafTempSup
        '
        Me.chkGrafTempSup.AutoSize = True
        Me.chkGrafTempSup.Location = New System.Drawing.Point(17, 162)
        Me.chkGrafTempSup.Name = "chkGrafTempSup"
        Me.chkGrafTempSup.Size = New System.Drawing.Size(282, 17)
        Me.chkGrafTempSup.TabIndex = 15
        Me.chkGrafTempSup.Text = "Grafico della distribuzione delle temperature superficiali"
        Me.chkGrafTempSup.UseVisualStyleBackColor = True
        '
        'GrpGraf
        '
        Me.GrpGraf.Controls.Add(Me.chkGrafTemp)
        Me.GrpGraf.Controls.Add(Me.chkGrafTempSup)
        Me.GrpGraf.Controls.Add(Me.chkGrafFlux)
        Me.GrpGraf.Controls.Add(Me.chkGrafTempG)
        Me.GrpGraf.Controls.Add(Me.chkGrafUR)
        Me.GrpGraf.Location = New System.Drawing.Point(6, 404)
        Me.GrpGraf.Name = "GrpGraf"
        Me.GrpGraf.Size = New System.Drawing.Size(317, 197)
        Me.GrpGraf.TabIndex = 18
        Me.GrpGraf.TabStop = False
        Me.GrpGraf.Text = "Grafici"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlBSelRel)
        Me.Panel1.Controls.Add(Me.ChkSelL10)
        Me.Panel1.Controls.Add(Me.ChkSelAll)
        Me.Panel1.Controls.Add(Me.btnAnnulla)
        Me.Panel1.Controls.Add(Me.btnRel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 675)
        Me.Panel1.TabIndex = 19
        '
        'pnlBSelRel
        '
        Me.pnlBSelRel.Controls.Add(Me.chkLegenda)
        Me.pnlBSelRel.Controls.Add(Me.chkDettaglioSB)
        Me.pnlBSelRel.Controls.Add(Me.chkDettaglioOpa)
        Me.pnlBSelRel.Controls.Add(Me.chkElencoArch)
        Me.pnlBSelRel.Controls.Add(Me.chkDescrMat)
        Me.pnlBSelRel.Controls.Add(Me.chkElencoPon)
        Me.pnlBSelRel.Controls.Add(Me.chkClimaInt)
        Me.pnlBSelRel.Controls.Add(Me.chkClima)
        Me.pnlBSelRel.Controls.Add(Me.chkDatiEdif)
        Me.pnlBSelRel.Controls.Add(Me.chkDettaglioPon)
        Me.pnlBSelRel.Controls.Add(Me.chkDatiProg)
        Me.pnlBSelRel.Controls.Add(Me.GrpGraf)
        Me.pnlBSelRel.Location = New System.Drawing.Point(16, 58)
        Me.pnlBSelRel.Name = "pnlBSelRel"
        Me.pnlBSelRel.Size = New System.Drawing.Size(333, 605)
        Me.pnlBSelRel.TabIndex = 28
        '
        'chkLegenda
        '
        Me.chkLegenda.AutoSize = True
        Me.chkLegenda.Checked = True
        Me.chkLegenda.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLegenda.Location = New System.Drawing.Point(23, 47)
        Me.chkLegenda.Name = "chkLegenda"
        Me.chkLegenda.Size = New System.Drawing.Size(110, 17)
        Me.chkLegenda.TabIndex = 1
        Me.chkLegenda.Tag = "L10"
        Me.chkLegenda.Text = "Elenco dei simboli"
        Me.chkLegenda.UseVisualStyleBackColor = True
        '
        'chkDettaglioSB
        '
        Me.chkDettaglioSB.AutoSize = True
        Me.chkDettaglioSB.Location = New System.Drawing.Point(23, 263)
        Me.chkDettaglioSB.Name = "chkDettaglioSB"
        Me.chkDettaglioSB.Size = New System.Drawing.Size(119, 17)
        Me.chkDettaglioSB.TabIndex = 7
        Me.chkDettaglioSB.Text = "Dettaglio cassonetti"
        Me.chkDettaglioSB.UseVisualStyleBackColor = True
        '
        'chkDettaglioOpa
        '
        Me.chkDettaglioOpa.AutoSize = True
        Me.chkDettaglioOpa.Location = New System.Drawing.Point(23, 227)
        Me.chkDettaglioOpa.Name = "chkDettaglioOpa"
        Me.chkDettaglioOpa.Size = New System.Drawing.Size(145, 17)
        Me.chkDettaglioOpa.TabIndex = 6
        Me.chkDettaglioOpa.Text = "Dettaglio elementi opachi"
        Me.chkDettaglioOpa.UseVisualStyleBackColor = True
        '
        'chkElencoArch
        '
        Me.chkElencoArch.AutoSize = True
        Me.chkElencoArch.Location = New System.Drawing.Point(23, 191)
        Me.chkElencoArch.Name = "chkElencoArch"
        Me.chkElencoArch.Size = New System.Drawing.Size(117, 17)
        Me.chkElencoArch.TabIndex = 5
        Me.chkElencoArch.Text = "Elenco componenti"
        Me.chkElencoArch.UseVisualStyleBackColor = True
        '
        'chkDescrMat
        '
        Me.chkDescrMat.AutoSize = True
        Me.chkDescrMat.Checked = True
        Me.chkDescrMat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDescrMat.Location = New System.Drawing.Point(23, 371)
        Me.chkDescrMat.Name = "chkDescrMat"
        Me.chkDescrMat.Size = New System.Drawing.Size(122, 17)
        Me.chkDescrMat.TabIndex = 10
        Me.chkDescrMat.Tag = "L10"
        Me.chkDescrMat.Text = "Descrizione materiali"
        Me.chkDescrMat.UseVisualStyleBackColor = True
        '
        'chkElencoPon
        '
        Me.chkElencoPon.AutoSize = True
        Me.chkElencoPon.Checked = True
        Me.chkElencoPon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkElencoPon.Location = New System.Drawing.Point(23, 299)
        Me.chkElencoPon.Name = "chkElencoPon"
        Me.chkElencoPon.Size = New System.Drawing.Size(118, 17)
        Me.chkElencoPon.TabIndex = 8
        Me.chkElencoPon.Tag = "L10"
        Me.chkElencoPon.Text = "Elenco ponti termici"
        Me.chkElencoPon.UseVisualStyleBackColor = True
        '
        'chkClimaInt
        '
        Me.chkClimaInt.AutoSize = True
        Me.chkClimaInt.Location = New System.Drawing.Point(23, 119)
        Me.chkClimaInt.Name = "chkClimaInt"
        Me.chkClimaInt.Size = New System.Drawing.Size(116, 17)
        Me.chkClimaInt.TabIndex = 3
        Me.chkClimaInt.Text = "Dati climatici interni"
        Me.chkClimaInt.UseVisualStyleBackColor = True
        '
        'chkClima
        '
        Me.chkClima.AutoSize = True
        Me.chkClima.Location = New System.Drawing.Point(23, 83)
        Me.chkClima.Name = "chkClima"
        Me.chkClima.Size = New System.Drawing.Size(119, 17)
        Me.chkClima.TabIndex = 2
        Me.chkClima.Text = "Dati climatici esterni"
        Me.chkClima.UseVisualStyleBackColor = True
        '
        'chkDatiEdif
        '
        Me.chkDatiEdif.AutoSize = True
        Me.chkDatiEdif.Checked = True
        Me.chkDatiEdif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDatiEdif.Location = New System.Drawing.Point(23, 155)
        Me.chkDatiEdif.Name = "chkDatiEdif"
        Me.chkDatiEdif.Size = New System.Drawing.Size(99, 17)
        Me.chkDatiEdif.TabIndex = 4
        Me.chkDatiEdif.Tag = "L10"
        Me.chkDatiEdif.Text = "Dati dell'edificio"
        Me.chkDatiEdif.UseVisualStyleBackColor = True
        '
        'chkDettaglioPon
        '
        Me.chkDettaglioPon.AutoSize = True
        Me.chkDettaglioPon.Checked = True
        Me.chkDettaglioPon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDettaglioPon.Location = New System.Drawing.Point(23, 335)
        Me.chkDettaglioPon.Name = "chkDettaglioPon"
        Me.chkDettaglioPon.Size = New System.Drawing.Size(135, 17)
        Me.chkDettaglioPon.TabIndex = 9
        Me.chkDettaglioPon.Tag = "L10"
        Me.chkDettaglioPon.Text = "Dettaglio ponte termico"
        Me.chkDettaglioPon.UseVisualStyleBackColor = True
        '
        'chkDatiProg
        '
        Me.chkDatiProg.AutoSize = True
        Me.chkDatiProg.Location = New System.Drawing.Point(23, 11)
        Me.chkDatiProg.Name = "chkDatiProg"
        Me.chkDatiProg.Size = New System.Drawing.Size(98, 17)
        Me.chkDatiProg.TabIndex = 0
        Me.chkDatiProg.Text = "Dati di progetto"
        Me.chkDatiProg.UseVisualStyleBackColor = True
        '
        'ChkSelL10
        '
        Me.ChkSelL10.AutoSize = True
        Me.ChkSelL10.Checked = True
        Me.ChkSelL10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSelL10.Location = New System.Drawing.Point(39, 27)
        Me.ChkSelL10.Name = "ChkSelL10"
        Me.ChkSelL10.Size = New System.Drawing.Size(85, 17)
        Me.ChkSelL10.TabIndex = 27
        Me.ChkSelL10.Tag = "L10"
        Me.ChkSelL10.Text = "Allegato L10"
        Me.ChkSelL10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkSelL10.UseVisualStyleBackColor = True
        '
        'ChkSelAll
        '
        Me.ChkSelAll.AutoSize = True
        Me.ChkSelAll.Location = New System.Drawing.Point(130, 27)
        Me.ChkSelAll.Name = "ChkSelAll"
        Me.ChkSelAll.Size = New System.Drawing.Size(47, 17)
        Me.ChkSelAll.TabIndex = 26
        Me.ChkSelAll.Text = "Tutti"
        Me.ChkSelAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkSelAll.UseVisualStyleBackColor = True
        '
        'FrmSelRel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 675)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Icon = My.Resources.Resources.iris
        Me.Name = "FrmSelRel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inserisci in relazione"
        Me.GrpGraf.ResumeLayout(False)
        Me.GrpGraf.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlBSelRel.ResumeLayout(False)
        Me.pnlBSelRel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRel As Button
    Friend WithEvents btnAnnulla As Button
    Friend WithEvents chkGrafTemp As CheckBox
    Friend WithEvents chkGrafFlux As CheckBox
    Friend WithEvents chkGrafUR As CheckBox
    Friend WithEvents chkGrafTempG As CheckBox
    Friend WithEvents chkGrafTempSup As CheckBox
    Friend WithEvents GrpGraf As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ChkSelL10 As CheckBox
    Friend WithEvents ChkSelAll As CheckBox
    Friend WithEvents chkElencoPon As CheckBox
    Friend WithEvents chkClimaInt As CheckBox
    Friend WithEvents chkClima As CheckBox
    Friend WithEvents chkDatiEdif As CheckBox
    Friend WithEvents chkDettaglioPon As CheckBox
    Friend WithEvents chkDatiProg As CheckBox
    Friend WithEvents chkElencoArch As CheckBox
    Friend WithEvents chkDescrMat As CheckBox
    Friend WithEvents chkDettaglioSB As CheckBox
    Friend WithEvents chkDettaglioOpa As CheckBox
    Friend WithEvents pnlBSelRel As Panel
    Friend WithEvents chkLegenda As CheckBox
End Class

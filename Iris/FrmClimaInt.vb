' Edits the interior climate conditions held in the shared Prog.CondInt object and shows what it
' computes. Carica copies CondInt into the controls on each activation. Each control's change
' handler parses its value back into CondInt and calls ScriviRis, which redraws grdFattTemp, the
' month and minimum-resistance labels and PnlFrsi. The bLoading flag stays True until the first
' Carica finishes, so most handlers skip the write-back while the form is first filled; the three
' air-change boxes and the CasaClima check box are not gated by it.
Option Strict Off
Option Explicit On

Imports it.zenvozo.base

Public Class FrmClimaInt
	''' <summary>
	''' True only until the first Activated has run Carica; later activations reload the controls
	''' with every handler active, so their TextChanged events write the same values back and
	''' recompute.
	''' </summary>
	Dim bLoading As Boolean = True

	''' <summary>
	''' Shared refresh after any input change: CondInt.ScriviRis fills the grid and its Boolean
	''' result decides whether PnlFrsi shows, then the month indices and minimum resistances it left
	''' in CondInt go to the labels.
	''' </summary>
	Private Sub ScriviRis()
		PnlFrsi.Visible = Prog.CondInt.ScriviRis(grdFattTemp)

		lblMese100.Text = ZenvozoUtil.Mese(Prog.CondInt.IndMese100)
		lblMese80.Text = ZenvozoUtil.Mese(Prog.CondInt.IndMese80)

		' A negative resistance or a month index of 0 shows "---"; otherwise three decimals, e.g.
		' 0.1234 is shown as 0.123 with the current culture's decimal separator.
		If (Prog.CondInt.ResMin100 < 0 Or Prog.CondInt.IndMese100 = 0) Then
			lblRmin100.Text = "---"
		Else
			lblRmin100.Text = Prog.CondInt.ResMin100.ToString("0.000")
		End If
		If (Prog.CondInt.ResMin80 < 0 Or Prog.CondInt.IndMese80 = 0) Then
			lblRmin80.Text = "---"
		Else
			lblRmin80.Text = Prog.CondInt.ResMin80.ToString("0.000")
		End If

	End Sub

	Private Sub FrmClimaInt_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		Carica()
		bLoading = False
	End Sub

	''' <summary>
	''' Public so the form can be refilled from CondInt; setting controls here fires their change
	''' handlers, which is why bLoading must still be True on the first call.
	''' </summary>
	Public Sub Carica()
		With Prog.CondInt
			txtTempInt.Text = .Tint.ToString
			txtUmid.Text = .PhiI.ToString
			txtProdVap.Text = .G.ToString
			txtVolume.Text = .Vol.ToString
			txtRicAria.Text = .RicAria.ToString
			txtRicAria0.Text = .RicAria0.ToString
			txtRicAria1.Text = .RicAria1.ToString
			' Checking a radio fires RbtN_CheckedChanged, which stores that radio's Tag in Nconst,
			' so any Nconst other than 1 becomes rbtNtemp's Tag.
			If .Nconst = 1 Then rbtNcost.Checked = True Else rbtNtemp.Checked = True
			For Each rbt As RadioButton In fraConcVap.Controls.OfType(Of RadioButton)()
				rbt.Checked = (Prog.CondInt.IndClass = CByte(rbt.Tag))
			Next
			' First throws InvalidOperationException when no radio in fraDatiNoti has a Tag equal
			' to TipoCalcSup.
			fraDatiNoti.Controls.OfType(Of RadioButton).Where(Function(rbt) CByte(rbt.Tag) = .TipoCalcSup).First.Checked = True
			' Bcc values 1 and 2 both check the box; a change of state fires
			' ChkCasaClima_CheckedChanged, which rebuilds Bcc from the box and the climate's
			' Sigla.
			ChkCasaClima.Checked = .Bcc >= 1
			' Repopulates the grid cells that OptDati_CheckedChanged blanks while the form loads.
			ScriviRis()
		End With
	End Sub

	''' <summary>
	''' CheckedChanged fires for the radio being cleared as well, so the Checked test makes the work
	''' run once per switch.
	''' </summary>
	Private Sub OptDati_CheckedChanged(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles _optDati_2.CheckedChanged, _optDati_1.CheckedChanged, _optDati_0.CheckedChanged
		Dim rbt As RadioButton = CType(sender, RadioButton)

		If rbt.Checked Then
			With grdFattTemp
				' Blanks rows 1 to 7 of columns 2 to 8 before the next ScriviRis refills them;
				' this runs even while loading.
				For col As Integer = 2 To 8
					For riga As Integer = 1 To 7
						.Rows(riga).Cells(col).Value = ""
					Next riga
				Next col
			End With

			fraConcVap.Visible = (rbt.Name = _optDati_0.Name)
			fraCostanti.Visible = (rbt.Name = _optDati_1.Name)
			fraProdVap.Visible = (rbt.Name = _optDati_2.Name)
			' The frames follow the option during loading too; only the write into CondInt and the
			' recalculation wait.
			If bLoading Then Exit Sub
			' Option 1 also rereads the interior temperature from its box, because
			' TxtTempInt_TextChanged ignored edits made during loading.
			If (rbt.Name = _optDati_1.Name) Then
				Prog.CondInt.Tint = ZenvozoUtil.Val(txtTempInt.Text)
				Prog.CondInt.TipoCalcSup = 1
			Else
				If (rbt.Name = _optDati_0.Name) Then
					Prog.CondInt.TipoCalcSup = 0
				Else
					Prog.CondInt.TipoCalcSup = 2
				End If
			End If
			ScriviRis()
		End If
	End Sub

	Private Sub CmdStandard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStandard.Click
		' Works through the CheckedChanged handlers: TipoCalcSup becomes 0 and IndClass the Tag of
		' _optConcVapInt_2. A radio that is already checked raises no event, so nothing is
		' recomputed.
		_optDati_0.Checked = True
		_optConcVapInt_2.Checked = True
	End Sub

	Private Sub OptConcCIInt_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optConcVapInt_4.CheckedChanged, _optConcVapInt_3.CheckedChanged, _optConcVapInt_2.CheckedChanged, _optConcVapInt_1.CheckedChanged, _optConcVapInt_0.CheckedChanged

        If bLoading Then Exit Sub
        With CType(eventSender, RadioButton)
            If Not .Checked Then Exit Sub
            ' The radio's Tag is the concentration class index that Carica matches when it selects
            ' a radio.
            Prog.CondInt.IndClass = CByte(.Tag)
        End With

        ScriviRis()
    End Sub

	Private Sub BtnInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnInfo.Click
		MsgBox("I valori di a e b proposti di default sono quelli previsti dalla UNI 10350.", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle), "?")
	End Sub

    Private Sub TxtVolume_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVolume.KeyPress, txtUmid.KeyPress, txtTempInt.KeyPress, txtProdVap.KeyPress
        eventArgs.KeyChar = ZenvozoUtil.Reali(eventArgs.KeyChar)
    End Sub

	Private Sub TxtVolume_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVolume.TextChanged
		If bLoading Then Exit Sub
		Prog.CondInt.Vol = ZenvozoUtil.Val(txtVolume.Text)
		ScriviRis()
	End Sub
	Private Sub TxtUmid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUmid.TextChanged
		If bLoading Then Exit Sub
		Prog.CondInt.PhiI = ZenvozoUtil.Val(txtUmid.Text)

		ScriviRis()
	End Sub

	Private Sub TxtTempInt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempInt.TextChanged
		If bLoading Then Exit Sub
		Prog.CondInt.Tint = ZenvozoUtil.Val(txtTempInt.Text)
		ScriviRis()
	End Sub

	Private Sub TxtProdCI_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtProdVap.TextChanged
		If bLoading Then Exit Sub
		Prog.CondInt.G = ZenvozoUtil.Val(txtProdVap.Text)
		ScriviRis()
	End Sub

	Public Sub New()
		MyBase.New()

		InitializeComponent()

		Inizializza(Me)

		' Set after InitializeComponent, so these colours override whatever the designer assigned.
		Me.lblMese100.BackColor = System.Drawing.Color.LightYellow
		Me.lblMese80.BackColor = System.Drawing.Color.Yellow

		PnlFrsi.BackColor = System.Drawing.Color.Red
		LblFrsi1.BackColor = System.Drawing.Color.White
		LblFrsi1.ForeColor = System.Drawing.Color.Red
		ZenvozoForm.MesiGrd(grdFattTemp, 0)
	End Sub

	Private Sub RbtN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtNcost.CheckedChanged, rbtNtemp.CheckedChanged

		Dim rbt As RadioButton = CType(sender, RadioButton)
		If Not rbt.Checked Then Exit Sub
		pnlNcost.Visible = False
		pnlNtemp.Visible = False
		BtnInfo.Visible = False
		' Nconst takes the Tag of the checked radio; only the value 1 selects the constant panel,
		' and BtnInfo is shown only with the other panel.
		Prog.CondInt.Nconst = CByte(rbt.Tag)

		If Prog.CondInt.Nconst = 1 Then
			pnlNcost.Visible = True
		Else
			pnlNtemp.Visible = True
			BtnInfo.Visible = True
		End If
		' The panels follow the option while Carica fills the form too; only the recalculation waits.
		If bLoading Then Return
		ScriviRis()
	End Sub

	Private Sub TxtRicAria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRicAria.KeyPress, txtRicAria1.KeyPress, txtRicAria0.KeyPress
		e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
	End Sub

	''' <summary>
	''' With no bLoading check, these three handlers also store and recompute while Carica fills the
	''' boxes.
	''' </summary>
	Private Sub TxtRicAria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRicAria.TextChanged
		Prog.CondInt.RicAria = ZenvozoUtil.Val(txtRicAria.Text)
		ScriviRis()
	End Sub
	Private Sub TxtRicAria0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRicAria0.TextChanged
		Prog.CondInt.RicAria0 = ZenvozoUtil.Val(txtRicAria0.Text)
		ScriviRis()
	End Sub
	Private Sub TxtRicAria1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRicAria1.TextChanged
		Prog.CondInt.RicAria1 = ZenvozoUtil.Val(txtRicAria1.Text)
		ScriviRis()
	End Sub

    Private Sub ChkCasaClima_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCasaClima.CheckedChanged
        ' Convert.ToByte maps True to 1 and False to 0.
        Prog.CondInt.Bcc = Convert.ToByte(ChkCasaClima.Checked)

        ' Checked with Sigla "BZ" gives Bcc 2, e.g. ticking the box for a BZ climate stores 2,
        ' which Carica later shows as checked since 2 >= 1.
        If (Prog.CondInt.Bcc = 1 And Prog.Clima.Sigla = "BZ") Then
            Prog.CondInt.Bcc = 2
        End If
        ' The results are recomputed before the headers of columns 9 and 10 are relabelled for the
        ' chosen mode.
        ScriviRis()

        If Prog.CondInt.Bcc >= 1 Then
            grdFattTemp.Columns(9).HeaderCell.Value = "θs,nvmc" & vbCrLf & "[°C]"
            grdFattTemp.Columns(9).ToolTipText = "Temperatura superficiale minima senza ventilazione meccanica"
            grdFattTemp.Columns(10).HeaderCell.Value = "θs,vmc" & vbCrLf & "[°C]"
            grdFattTemp.Columns(10).ToolTipText = "Temperatura superficiale minima con ventilazione meccanica"
        Else
            grdFattTemp.Columns(9).HeaderCell.Value = "θsm" & vbCrLf & "[°C]"
            grdFattTemp.Columns(9).ToolTipText = "Temperatura superficiale minima per il rischio muffa"
            grdFattTemp.Columns(10).HeaderCell.Value = "θsc" & vbCrLf & "[°C]"
            grdFattTemp.Columns(10).ToolTipText = "Temperatura superficiale minima di condensazione (temperatura di rugiada)"
        End If

        ' Every thermal bridge's climate copy gets the same Bcc, so they compute under the same
        ' mode as the form.
        For Each p As ClsPonte In Prog.Ponti
            p.cli.Bcc = Prog.CondInt.Bcc
        Next
    End Sub

    Private Sub BtnInfoCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInfoCC.Click
        Dim msg As String

        ' Fixed text; it does not read the current settings.
        msg = "L'opzione ""Calcolo CasaClima"" modifica le impostazioni come segue:" & vbCrLf &
            "   •  Il valore di Rsi attribuito a tutte le superfici opache interne" & vbCrLf &
            "      è pari a 0,25 m²K/W;" & vbCrLf &
            "   •  Il mese critico considerato è il mese con la temperatura" & vbCrLf &
            "      esterna più bassa;" & vbCrLf &
            "   •  La temperatura superficiale minima di verifica dei ponti" & vbCrLf &
            "      termici è pari a 17,0 °C per gli edifici senza VMC e pari a" & vbCrLf &
            "      12,6 °C per gli edifici dotati di VMC. Queste temperature" & vbCrLf &
            "      corrispondono a un valore di UR interna di circa 66% per" & vbCrLf &
            "      gli edifici senza VMC e 50% per gli edifici dotati di VMC;" & vbCrLf &
            "   •  Le temperature esterne medie mensili per i Comuni in" & vbCrLf &
            "      Provincia di Bolzano sono assunte in accordo con il" & vbCrLf &
            "      database climatico dell'Alto Adige e non secondo UNI" & vbCrLf &
            "      10349."

        MessageBox.Show(msg, "?", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class

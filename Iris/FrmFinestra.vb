' Edits one ClsFinestra held in the public finestra field, which the caller must set before the
' form loads, because the Load handler fills the controls from it through Carica. Most control
' events write straight into finestra or its Trasp, Telaio and GiuntoTrasp parts, then read
' computed values such as U back into the read-out boxes. The object, not the controls, is
' therefore the state that OK, New, Open and Save work from. Combo positions map to 1-based model
' indexes where 0 means none, except the gas index, which is stored 0-based.
Imports it.zenvozo.base
Imports it.zenvozo.base.ZenvozoIO
Imports it.zenvozo.base.ZenvozoUtil

Class FrmFinestra

    ''' <summary>
    ''' Replaced by a new or opened object in BtnNuova and BtnApri; the caller reads it after an OK
    ''' result.
    ''' </summary>
    Public finestra As ClsFinestra

    Public Sub New()
        InitializeComponent()
        Prog.ColForm(Me)
    End Sub

    Private Sub BtnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' The checks use model values, which the KeyUp handlers keep in step with the boxes; VB
        ' string equality treats Nothing as "", so a null Descr is caught here too.
        If finestra.Descr = "" Then
            MessageBox.Show("Inserisci la descrizione del serramento", "!", MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
            txtDescr.Focus()
            Exit Sub
        End If
        If finestra.U = 0 Then
            ' With simplified calculation on and no area, the area prompt comes first; in every
            ' other case a zero U asks for the transmittance.
            If ChkCalc.Checked And finestra.Area = 0 Then
                MessageBox.Show("Inserisci l'area del serramento", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TxtArea.Focus()
                Exit Sub
            End If
            MessageBox.Show("Inserisci la trasmittanza del serramento", "!", MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
            TxtUw.Focus()
            Exit Sub
        End If
        If finestra.Telaio.Spess = 0 Then
            MessageBox.Show("Inserisci lo spessore del telaio", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtSpess.Focus()
            Exit Sub
        End If
        ' OK is set only after all three checks pass, so a caller that gets OK can rely on a
        ' description, a nonzero U and a nonzero frame thickness.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CboNrVetri_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles cboNrVetri.SelectedIndexChanged
        ' Carica sets -1 before the real index to force this event, and that first pass stops
        ' here.
        If cboNrVetri.SelectedIndex < 0 Then Exit Sub
        ' Index 0 means one pane and index 2 means three panes.
        finestra.Trasp.NrVetri = CType(CType(sender, System.Windows.Forms.ComboBox).SelectedIndex + 1, Byte)
        ' If the box was checked, unchecking it runs ChkEmiss_CheckedChanged, which zeroes IndEps.
        chkEmiss.Checked = False
        chkEmiss.Enabled = False
        grpEmiss.Visible = False

        PnlSpess.Visible = False
        grpGas.Visible = False

        If finestra.Trasp.NrVetri > 1 Then
            chkEmiss.Enabled = True
            ' chkEmiss is unchecked at this point, so the handler hides grpEmiss, sets IndEps to 0
            ' and refreshes the U read-outs.
            ChkEmiss_CheckedChanged(sender, e)
            With cboSpessF
                ' Clearing the list leaves it with no selection, which matches IndSpess being
                ' reset to 0 below until the user or Carica picks a preset.
                .Items.Clear()
                If finestra.Trasp.NrVetri = 2 Then
                    .Items.Add("4-6-4")
                    .Items.Add("4-8-4")
                    .Items.Add("4-12-4")
                    .Items.Add("4-16-4")
                    .Items.Add("4-20-4")
                Else
                    .Items.Add("4-6-4-6-4")
                    .Items.Add("4-8-4-8-4")
                    .Items.Add("4-12-4-12-4")
                End If
            End With
            finestra.Trasp.IndSpess = 0

            PnlSpess.Visible = True
            grpGas.Visible = True
        End If
        txtUg.Text = finestra.Trasp.U.ToString
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtPsi.KeyPress, txtUg.KeyPress, txtUf.KeyPress, TxtArea.KeyPress, TxtFf.KeyPress, txtLg.KeyPress,
                TxtSpess.KeyPress, TxtUw.KeyPress
        ' Every numeric box sends each typed character through Reali, which can replace it.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtFf_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) _
        Handles TxtFf.KeyUp
        ' The box shows the complement of Ff: typing 0.25 stores 0.75. Val yields 0 when the text
        ' has no leading number, so an empty box stores 1.
        finestra.Ff = 1 - Val(TxtFf.Text)
        TxtUw.Text = finestra.U.ToString("0.000")
    End Sub

    Private Sub TxtDescr_KeyUp(sender As System.Object, e As System.EventArgs) Handles txtDescr.KeyUp
        ' Updated on every keystroke, so BtnOK and the New and Open prompts see the current text.
        finestra.Descr = txtDescr.Text
    End Sub

    Private Sub Carica()
        With finestra
            txtDescr.Text = .Descr
            TxtArea.Text = .Area.ToString("0.000")
            TxtSpess.Text = .Telaio.Spess.ToString("0.000")
            TxtUw.Text = .U.ToString("0.000")
            TxtFf.Text = (1 - .Ff).ToString("0.00")

            ' Resetting to -1 makes the next assignment raise SelectedIndexChanged even when the
            ' index is unchanged; NrVetri 0 gives -1, which the handler ignores.
            cboNrVetri.SelectedIndex = -1
            ' The NrVetri handler clears IndSpess and IndEps, so they are read before it runs.
            Dim indSpess As Byte = .Trasp.IndSpess, indEps As Byte = .Trasp.IndEps
            cboNrVetri.SelectedIndex = .Trasp.NrVetri - 1
            ' TipoDato is 1 when ChkCalc was checked; only then are the detailed glazing and frame
            ' fields restored.
            If .TipoDato = 1 Then
                cboSpessF.SelectedIndex = -1
                ' Stored 1-based: with two panes, IndSpess 3 selects index 2, which is "4-12-4";
                ' IndSpess 0 gives -1, meaning no selection.
                cboSpessF.SelectedIndex = indSpess - 1
                cboGas.SelectedIndex = -1
                ' The gas index is 0-based, so it is used without any offset.
                cboGas.SelectedIndex = finestra.Trasp.IndGas
                ' The box is unchecked without running the handler, so the later assignment starts
                ' from unchecked and, when indEps > 0, raises the event that shows grpEmiss and
                ' copies the cboEmiss choice into IndEps.
                RemoveHandler chkEmiss.CheckedChanged, AddressOf ChkEmiss_CheckedChanged
                chkEmiss.Checked = False
                AddHandler chkEmiss.CheckedChanged, AddressOf ChkEmiss_CheckedChanged
                cboEmiss.SelectedIndex = indEps - 1
                chkEmiss.Checked = indEps > 0
                txtUg.Text = .Trasp.U.ToString("0.000")

                ' Saved first because the cboTelaio handler overwrites TipoMat from whatever the
                ' sub-combo currently shows.
                Dim tipoMat As Byte = finestra.Telaio.TipoMat
                cboTelaio.SelectedIndex = -1
                ' Reverses the mapping in CboTelaio_SelectedIndexChanged: IndMat 4 gives index 2
                ' and IndMat 2 gives index 1.
                cboTelaio.SelectedIndex = If(finestra.Telaio.IndMat >= 3, finestra.Telaio.IndMat - 2, finestra.Telaio.IndMat - 1)
                Select Case finestra.Telaio.IndMat
                    Case 2
                        ' Setting the sub-combo raises CboTipoTel_SelectedIndexChanged, which
                        ' writes tipoMat back into TipoMat.
                        cboTipoTelPvc.SelectedIndex = tipoMat - 1
                    Case 4, 5
                        cboTipoTelLegno.SelectedIndex = tipoMat - 1
                    Case 7
                        cboTipoTelMet.SelectedIndex = tipoMat - 1
                End Select
                txtUf.Text = .Telaio.U.ToString("0.000")
                txtLg.Text = .GiuntoTrasp.LunghTot.ToString("0.00")
                txtPsi.Text = .GiuntoTrasp.Psi.ToString("0.000")
            End If
        End With
    End Sub

    Private Sub FrmArchTrasp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Carica()
        ' Runs after Carica so the TipoDato branch sees the loaded value; the event fires only if
        ' the box was checked, and then it sets TipoDato to 0.
        ChkCalc.Checked = False
    End Sub

    Private Sub TxtUw_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtUw.KeyUp
        ' Manual Uw entry; the box is read-only while ChkCalc is checked.
        finestra.U = Val(TxtUw.Text)
    End Sub

    Private Sub TxtSpess_KeyUp(sender As System.Object, e As System.EventArgs) Handles TxtSpess.KeyUp
        Me.finestra.Telaio.Spess = Val(TxtSpess.Text)
    End Sub

    Private Sub ChkCalc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkCalc.CheckedChanged
        If ChkCalc.Checked Then
            grpCalcSempl.Visible = True
            TxtUw.ReadOnly = True
        Else
            grpCalcSempl.Visible = False
            TxtUw.ReadOnly = False
        End If
        ' Convert.ToByte maps True to 1 and False to 0, the value Carica tests.
        finestra.TipoDato = Convert.ToByte(ChkCalc.Checked)
    End Sub

    Private Sub TxtArea_KeyUp(sender As System.Object, e As System.EventArgs) Handles TxtArea.KeyUp
        finestra.Area = Val(TxtArea.Text)
        TxtUw.Text = finestra.U.ToString("0.000")
    End Sub

    Private Sub BtnNuova_Click(sender As System.Object, e As System.EventArgs) Handles BtnNuova.Click
        ' An element with no description is dropped without asking.
        If Not String.IsNullOrEmpty(finestra.Descr) Then
            Dim dlg = MessageBox.Show("Salvare l'elemento corrente?", "Salva", MessageBoxButtons.YesNoCancel,
                                      MessageBoxIcon.Question)
            If dlg = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If dlg = Windows.Forms.DialogResult.Yes Then
                Dim id As Salva = 0
                finestra.Salva(ZenvozoIO.connUte, id)
                ' The code treats an id at or below zero as a failed save and keeps the current
                ' element.
                If id <= 0 Then
                    Exit Sub
                End If
                MessageBox.Show("Salvataggio completato")
            End If
        End If
        ' A fresh object replaces the old one, and Carica clears the controls to its values.
        Me.finestra = New ClsFinestra
        Carica()
    End Sub

    Private Sub BtnApri_Click(sender As System.Object, e As System.EventArgs) Handles BtnApri.Click
        If Not String.IsNullOrEmpty(finestra.Descr) Then
            Dim dlg = MessageBox.Show("Salvare l'elemento corrente?", "Salva", MessageBoxButtons.YesNoCancel,
                                      MessageBoxIcon.Question)
            If dlg = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If dlg = Windows.Forms.DialogResult.Yes Then
                Dim id As Salva = 0
                finestra.Salva(ZenvozoIO.connUte, id)
                If id <= 0 Then
                    Exit Sub
                End If
                MessageBox.Show("Salvataggio completato")
            End If
        End If
        ' Using disposes the dialog. On OK the chosen object comes back in Tag, and
        ' CallNewFinestra gives the dialog a factory for the objects it builds.
        Using frm As New FrmApriFin
            frm.btnApri1.Visible = True
            frm.CallNewFinestra = Function() New ClsFinestra
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.finestra = CType(frm.Tag, ClsFinestra)
                Carica()
            End If
        End Using
    End Sub

    Private Sub BtnSalva_Click(sender As System.Object, e As System.EventArgs) Handles BtnSalva.Click
        Dim id As Salva = 0
        finestra.Salva(ZenvozoIO.connUte, id)
        ' Only a positive id is reported as saved.
        If 0 < id Then
            MessageBox.Show("Salvataggio completato")
        End If
    End Sub

    Private Sub TxtPer_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLg.KeyUp
        ' Sets the joint's total length and refreshes Uw without touching the Psi box.
        finestra.GiuntoTrasp.LunghTot = Val(txtLg.Text)
        TxtUw.Text = finestra.U.ToString("0.000")
    End Sub

    Private Sub CboTrasp_DropDownClosed(sender As System.Object, e As System.EventArgs) _
        Handles cboSpessF.DropDownClosed, cboGas.DropDownClosed, cboEmiss.DropDownClosed, cboNrVetri.DropDownClosed
        ' DropDownClosed fires only when the user closes the list, so Carica's programmatic
        ' selections leave both flags unchanged.
        finestra.Trasp.BcalcU = True
        finestra.Trasp.BcalcG = True
    End Sub

    Private Sub CboSpessF_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles cboSpessF.SelectedIndexChanged
        If cboSpessF.SelectedIndex < 0 Then Exit Sub
        ' Stored 1-based so that 0 can mean no preset.
        finestra.Trasp.IndSpess = CType(cboSpessF.SelectedIndex + 1, Byte)
        txtUg.Text = finestra.Trasp.U.ToString("0.000")
        TxtUw.Text = finestra.U.ToString("0.000")
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
    End Sub

    Private Sub CboGas_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles cboGas.SelectedIndexChanged
        If cboGas.SelectedIndex < 0 Then Exit Sub
        finestra.Trasp.IndGas = CType(cboGas.SelectedIndex, Byte)
        txtUg.Text = finestra.Trasp.U.ToString("0.000")
        TxtUw.Text = finestra.U.ToString("0.000")
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
    End Sub

    Private Sub ChkEmiss_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles chkEmiss.CheckedChanged
        If chkEmiss.Checked Then
            grpEmiss.Visible = True
            ' With nothing selected, the index is -1, so IndEps becomes 0 even while the box is
            ' checked.
            finestra.Trasp.IndEps = CType(cboEmiss.SelectedIndex + 1, Byte)
        Else
            grpEmiss.Visible = False
            finestra.Trasp.IndEps = 0
        End If
        txtUg.Text = finestra.Trasp.U.ToString("0.000")
        TxtUw.Text = finestra.U.ToString("0.000")
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
    End Sub

    Private Sub CboEmiss_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles cboEmiss.SelectedIndexChanged
        If cboEmiss.SelectedIndex < 0 Then Exit Sub
        ' Sets IndEps whether or not chkEmiss is checked.
        finestra.Trasp.IndEps = CType(cboEmiss.SelectedIndex + 1, Byte)
        txtUg.Text = finestra.Trasp.U.ToString("0.000")
        TxtUw.Text = finestra.U.ToString("0.000")
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
    End Sub

    Private Sub TxtUg_KeyUp(sender As System.Object, e As System.EventArgs) Handles txtUg.KeyUp
        ' Manual Ug entry overrides the glazing U, and Uw is re-read.
        finestra.Trasp.U = Val(txtUg.Text)
        TxtUw.Text = finestra.U.ToString("0.000")
    End Sub

    Private Sub CboTelaio_DropDownClosed(sender As System.Object, e As System.EventArgs) _
        Handles cboTelaio.DropDownClosed, cboTipoTelLegno.DropDownClosed, cboTipoTelPvc.DropDownClosed,
                cboTipoTelMet.DropDownClosed
        ' Set only on user closes of the frame combos, as in CboTrasp_DropDownClosed.
        finestra.Telaio.BcalcU = True
    End Sub

    Private Sub CboTelaio_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles cboTelaio.SelectedIndexChanged
        If cboTelaio.SelectedIndex < 0 Then Exit Sub
        ' Positions 0, 1, 2, 3, 4, 5 map to IndMat 1, 2, 4, 5, 6, 7, so 3 is never produced:
        ' position 2 gives 3, which becomes 4.
        finestra.Telaio.IndMat = CType(cboTelaio.SelectedIndex + 1, Byte)
        If finestra.Telaio.IndMat >= 3 Then
            finestra.Telaio.IndMat += 1
        End If
        ' All three sub-combos are hidden first, so at most one stays visible.
        cboTipoTelLegno.Visible = False
        cboTipoTelMet.Visible = False
        cboTipoTelPvc.Visible = False
        ' IndMat 1 and 6 show no sub-combo and leave TipoMat as it was; a sub-combo with no
        ' selection gives TipoMat 0.
        Select Case finestra.Telaio.IndMat
            Case 2
                cboTipoTelPvc.Visible = True
                finestra.Telaio.TipoMat = CType(cboTipoTelPvc.SelectedIndex + 1, Byte)
            Case 4, 5
                cboTipoTelLegno.Visible = True
                finestra.Telaio.TipoMat = CType(cboTipoTelLegno.SelectedIndex + 1, Byte)
            Case 7
                cboTipoTelMet.Visible = True
                finestra.Telaio.TipoMat = CType(cboTipoTelMet.SelectedIndex + 1, Byte)
        End Select
        txtUf.Text = finestra.Telaio.U.ToString("0.000")
        TxtUw.Text = finestra.U.ToString("0.000")
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
    End Sub

    Private Sub CboTipoTel_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles cboTipoTelLegno.SelectedIndexChanged, cboTipoTelPvc.SelectedIndexChanged,
                cboTipoTelMet.SelectedIndexChanged
        ' Shared by all three sub-combos and working through sender; unlike CboTelaio, Psi is not
        ' refreshed here.
        With CType(sender, System.Windows.Forms.ComboBox)
            If .SelectedIndex < 0 Then Exit Sub
            finestra.Telaio.TipoMat = CType(.SelectedIndex + 1, Byte)
        End With
        txtUf.Text = finestra.Telaio.U.ToString("0.000")
        TxtUw.Text = finestra.U.ToString("0.000")
    End Sub

    Private Sub TxtFf_KeyUp(sender As System.Object, e As System.EventArgs) _
        Handles TxtFf.KeyUp
        ' Same complement rule as the other TxtFf.KeyUp handler, reading the text through sender.
        finestra.Ff = 1 - Val(CType(sender, TextBox).Text)
        TxtUw.Text = finestra.U.ToString("0.000")
    End Sub

    Private Sub TxtUf_KeyUp(sender As System.Object, e As System.EventArgs) Handles txtUf.KeyUp
        ' A manual frame U replaces the value, then Uw and Psi are re-read.
        finestra.Telaio.U = Val(txtUf.Text)
        TxtUw.Text = finestra.U.ToString("0.000")
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
    End Sub

    Private Sub TxtLg_KeyUp(sender As System.Object, e As System.EventArgs) Handles txtLg.KeyUp
        ' Psi is re-read before Uw after the length changes.
        finestra.GiuntoTrasp.LunghTot = Val(txtLg.Text)
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
        TxtUw.Text = finestra.U.ToString("0.000")
    End Sub

    Private Sub TxtPsi_KeyUp(sender As System.Object, e As System.EventArgs) Handles txtPsi.KeyUp
        ' A manual Psi entry, after which Uw is re-read.
        finestra.GiuntoTrasp.Psi = Val(txtPsi.Text)
        TxtUw.Text = finestra.U.ToString("0.000")
    End Sub

End Class

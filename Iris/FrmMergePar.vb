' Dialog that takes a choice (Bsp) from three radio buttons and, when the choice is nonzero, a
' number (Dsp) typed into a text box. The two public fields hold the results, and the dialog
' closes with an OK or Cancel result.
Option Explicit On
Option Strict On

Imports it.zenvozo.base

Public Class FrmMergePar

    ''Risultati
    'Rientro varo
    Public Dsp As Double
    ''' <summary>
    ''' Set from the Tag of the checked radio button; 0 hides the value panel and forces Dsp to 0.
    ''' </summary>
    Public Bsp As Byte

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        modIris.Prog.ColForm(Me)
    End Sub

    Private Sub TxtDsp_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsp.KeyUp
        ' Re-parsed after each key release so that Dsp follows the typed text.
        Dsp = ZenvozoUtil.Val(Me.TxtDsp.Text)
    End Sub

    Private Sub TxtDsp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsp.KeyPress
        ' The typed character is replaced by whatever ZenvozoUtil.Reali returns for it.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub RbtBsp_CheckedChanged(sender As Object, e As EventArgs) Handles RbtBsp2.CheckedChanged, RbtBsp1.CheckedChanged, RbtBsp0.CheckedChanged
        Dim Rbt As RadioButton
        Rbt = CType(sender, RadioButton)
        ' Switching buttons raises this event for both the old and the new button; only the newly
        ' checked one updates the state.
        If Rbt.Checked Then
            Bsp = CByte(Rbt.Tag)
            If Bsp = 0 Then
                Me.PnlRientro.Visible = False
                Me.Dsp = 0
            Else
                Me.PnlRientro.Visible = True
                ' Re-reading the text restores the typed value after an earlier choice of 0 had
                ' zeroed Dsp.
                Me.Dsp = ZenvozoUtil.Val(Me.TxtDsp.Text)
            End If
        End If
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class

''' <summary>
''' Avviso all'utente; la casella "non mostrare più" spegne l'avviso nelle impostazioni (BShow)
''' </summary>
Public Class FrmPopup

    ''' <summary>
    ''' Testo dell'avviso
    ''' </summary>
    Public sTesto As String

    Private Sub FrmPopup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblTesto.Text = sTesto
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Close()
    End Sub

    Private Sub FrmPopup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If ChkNonMostrare.Checked Then
            My.Settings.BShow = False
            My.Settings.Save()
        End If
    End Sub
End Class

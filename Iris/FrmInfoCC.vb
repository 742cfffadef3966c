''' <summary>
''' Form whose OK click handler does nothing but close the form.
''' </summary>
Public Class FrmInfoCC
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class

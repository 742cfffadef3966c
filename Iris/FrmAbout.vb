' About dialog that fills two labels from assembly info (the version, and the description shown as
' last-update text) once its components are initialized.
Imports System.Windows.Forms

Public NotInheritable Class FrmAbout

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Iris.Prog.ColForm(Me)

        ' ToString(4) shows all four version fields, e.g. 1.2.0.7.
        LblVers.Text = String.Format("Versione {0}", My.Application.Info.Version.ToString(4))
        LblData.Text = String.Format("Ultimo aggiornamento: {0}", My.Application.Info.Description.ToString)

    End Sub

    Private Sub LblVers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblVers.Click

    End Sub

End Class

' Splash window that opens the database in its constructor and ends the whole process if the
' connection stays closed. On load it shows the version, remaining activation days and serial. The
' day count is kept in giorni for both buttons: one starts the software with a callback that shows
' the main form, the other opens a modal activation dialog.
Imports it.zenvozo.base

Public Class FrmSplash

    Private giorni As Integer

    Public Sub New()

        'chiamata necessaria per la finestra di progettazione.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        ZenvozoIO.ImpostaDB()
        ' With no connection, End stops the application at once, so the form never appears.
        If ZenvozoIO.connUte.State = ConnectionState.Closed Then
            End
        End If
        Prog = New ClsProgIris
    End Sub

    Private Sub FrmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblVers.Text = "Versione " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & " del " & My.Application.Info.Description
        giorni = ZenvozoAttiv.VerifAttiv(True) 'ricontrollo qui per non dover chiedere Attivazione
        lblGiorni.Text = giorni.ToString
        lblCod.Text = ZenvozoAttiv.SN
        LblTipoAttiv.Text = "Attivazione:"
        picZENVOZO.Visible = False

        ' Demo exits early and leaves the picture hidden. Values 1 through 7 show it.
        Select Case ZenvozoAttiv.bTipoAttiv
            Case ZenvozoAttiv.TipoAttiv.Demo
                LblTipoAttiv.Text &= " versione DEMO"
                Exit Sub
            Case 1, 2, 3, 4, 5, 6, 7
                picZENVOZO.Visible = True
            Case Else
        End Select
    End Sub

    Private Sub LblInizia_Click(sender As Object, e As EventArgs) Handles LblInizia.Click
        ZenvozoAttiv.AvviaSoftware(giorni, Sub() My.Forms.FrmMainIris.Show())
        Close()
    End Sub

    Private Sub LblAttiv_Click(sender As Object, e As EventArgs) Handles LblAttiv.Click
        Using _FrmPW As New FrmPW

            _FrmPW.CallMain = Sub() My.Forms.FrmMainIris.Show()

            _FrmPW.lblTempo.Text = String.Format("Tempo rimanente: {0} giorni.", giorni)
            ' If no days remain (giorni is 0), the Demo button is disabled.
            _FrmPW.BtnDemo.Enabled = (giorni > 0)

            _FrmPW.ShowDialog()
        End Using
    End Sub

    Private Sub FrmSplash_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick
        If e.Button = MouseButtons.Right Then
            MnuEsci.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsciToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub FrmSplash_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub
End Class

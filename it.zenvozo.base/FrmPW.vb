''' <summary>
''' Attivazione del programma: giorni di prova rimanenti, prosecuzione della demo e invio del
''' codice di attivazione al server web Zenvozo per la verifica.
''' </summary>
Public Class FrmPW

    ''' <summary>
    ''' Avvio del programma, eseguito da "Continua la demo".
    ''' </summary>
    Public CallMain As Action

    Private Sub FrmPW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblCod.Text = ZenvozoAttiv.SN
    End Sub

    Private Sub BtnDemo_Click(sender As Object, e As EventArgs) Handles BtnDemo.Click
        Close()
        CallMain()
    End Sub

    Private Sub BtnAttiva_Click(sender As Object, e As EventArgs) Handles BtnAttiva.Click
        ' Il codice è verificato dal server; questa versione non ne ricava alcuna licenza,
        ' la risposta del server è mostrata come rifiuto.
        Dim risp = ZenvozoAttiv.ChiediServer("attiva?codice=" & Uri.EscapeDataString(TxtCodice.Text.Trim) &
                                             "&sn=" & Uri.EscapeDataString(ZenvozoAttiv.SN))
        If risp Is Nothing Then risp = "Il server di attivazione non risponde."
        MessageBox.Show(risp, "Attivazione non riuscita", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
End Class

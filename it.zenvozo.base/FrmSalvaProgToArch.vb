''' <summary>
''' Chiede se sovrascrivere un elemento dell'archivio con la stessa descrizione. DR riporta la
''' risposta: Sì dà domanda (si chiede di nuovo al prossimo elemento), Sì a tutti dà forza, No o
''' la chiusura della finestra danno un valore negativo e l'elemento non viene salvato.
''' </summary>
Public Class FrmSalvaProgToArch

    Public DR As ZenvozoIO.Salva = ZenvozoIO.Salva.annulla

    Private Sub BtnSi_Click(sender As Object, e As EventArgs) Handles btnSi.Click
        DR = ZenvozoIO.Salva.domanda
        Close()
    End Sub

    Private Sub BtnSiTutti_Click(sender As Object, e As EventArgs) Handles btnSiTutti.Click
        DR = ZenvozoIO.Salva.forza
        Close()
    End Sub

    Private Sub BtnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        DR = ZenvozoIO.Salva.annulla
        Close()
    End Sub

End Class

''' <summary>
''' Tabella dei dati climatici mensili del progetto (ZenvozoIO.Prog.Clima.Mesi), aggiornata a ogni
''' nuova lettura del clima.
''' </summary>
Public Class UcClima

    Public Sub New()
        InitializeComponent()
        ZenvozoForm.MesiGrd(grdIrr, 0)
        AddHandler ClsClima.Aggiornato, AddressOf Clima_Aggiornato
    End Sub

    Private Sub Clima_Aggiornato(sender As Object, e As EventArgs)
        If ZenvozoIO.Prog IsNot Nothing AndAlso sender Is ZenvozoIO.Prog.Clima Then Scrivi()
    End Sub

    Private Sub UcClima_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then Scrivi()
    End Sub

    ''' <summary>
    ''' Scrive temperatura, pressione del vapore e umidità relativa di ogni mese
    ''' </summary>
    Private Sub Scrivi()
        If ZenvozoIO.Prog Is Nothing OrElse ZenvozoIO.Prog.Clima Is Nothing Then Exit Sub
        For m As Integer = 1 To 12
            With ZenvozoIO.Prog.Clima.Mesi(m)
                grdIrr.Rows(m - 1).SetValues(.Te.ToString("0.0"), .Press.ToString("0"), .Urel.ToString("0.0"))
            End With
        Next
    End Sub
End Class

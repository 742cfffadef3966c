''' <summary>
''' Dati di progetto: descrizione e anagrafica del progetto in uso, scritti nel progetto a ogni modifica
''' </summary>
Public Class FrmProg

    ''' <summary>
    ''' Colloca la finestra nella finestra principale del programma; chiamata al caricamento
    ''' </summary>
    Public CallInizializza As Action(Of Form)

    Private Sub FrmProg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CallInizializza?.Invoke(Me)
        TxtDescr.Text = Prog.Descr
        TxtCommittente.Text = Prog.Anagr.Committente
        TxtIndirizzo.Text = Prog.Anagr.Indirizzo
        TxtComune.Text = Prog.Anagr.Comune
        TxtProgettista.Text = Prog.Anagr.Progettista
    End Sub

    Private Sub Txt_TextChanged(sender As Object, e As EventArgs) Handles TxtDescr.TextChanged, TxtCommittente.TextChanged, TxtIndirizzo.TextChanged, TxtComune.TextChanged, TxtProgettista.TextChanged
        ' ogni casella scrive solo il proprio dato, così il caricamento non ne cancella altri
        Select Case True
            Case sender Is TxtDescr : Prog.Descr = TxtDescr.Text
            Case sender Is TxtCommittente : Prog.Anagr.Committente = TxtCommittente.Text
            Case sender Is TxtIndirizzo : Prog.Anagr.Indirizzo = TxtIndirizzo.Text
            Case sender Is TxtComune : Prog.Anagr.Comune = TxtComune.Text
            Case sender Is TxtProgettista : Prog.Anagr.Progettista = TxtProgettista.Text
        End Select
    End Sub
End Class

''' <summary>
''' Funzioni comuni alle form figlie della finestra principale
''' </summary>
Module modCom

    ''' <summary>
    ''' Inserisce la form nella finestra principale, nello spazio libero accanto all'albero del
    ''' progetto, e la colora con i colori dell'applicazione
    ''' </summary>
    Public Sub Inizializza(frm As Form)

        frm.MdiParent = FrmMainIris
        frm.FormBorderStyle = FormBorderStyle.None
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(0, 0)
        frm.Size = FrmMainIris.MisuraInt()
        Prog.ColForm(frm)

    End Sub

End Module

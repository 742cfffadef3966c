''' <summary>
''' Stato del programma come lo prepara l'avvio (FrmSplash): archivi aperti e progetto nuovo
''' </summary>
Friend Module Programma

    ''' <summary>
    ''' Apre gli archivi (ZenvozoIO.ImpostaDB) e crea un progetto nuovo, a Milano se richiesto
    ''' </summary>
    Friend Function NuovoProgetto(Optional bMilano As Boolean = True) As Iris.ClsProgIris
        ZenvozoIO.ImpostaDB()
        Iris.modIris.Prog = New Iris.ClsProgIris
        If bMilano Then
            Iris.modIris.Prog.Clima.Sigla = "MI"
            Iris.modIris.Prog.Clima.ID = 15146
        End If
        Return Iris.modIris.Prog
    End Function

    ''' <summary>
    ''' Clic sulla casella di spunta della cella, come dell'utente: la cella diventa corrente e la
    ''' griglia ne riceve il clic sul contenuto
    ''' </summary>
    Friend Sub Spunta(grd As DataGridView, colonna As Integer, riga As Integer)
        grd.CurrentCell = grd(colonna, riga)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grd, {New DataGridViewCellEventArgs(colonna, riga)})
    End Sub

    ''' <summary> Attende il compito elaborando i messaggi, come il ciclo della finestra principale </summary>
    Friend Sub Attendi(t As Task)
        While Not t.IsCompleted
            Application.DoEvents()
        End While
        t.GetAwaiter.GetResult()
    End Sub

    ''' <summary>
    ''' Testi dei messaggi aperti mentre gira l'azione, chiusi appena mostrati; alla finestra di
    ''' scelta del file si risponde col file dato
    ''' </summary>
    Friend Function Messaggi(azione As Action, Optional file As String = "") As List(Of String)
        Dim testi As New List(Of String)
        Rispondi(azione, Sub(m)
                             Select Case m.GetType.Name
                                 Case "MessageBoxForm"
                                     testi.Add(CStr(m.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)))
                                     m.Close()
                                 Case "DialogForm"
                                     Dim ctl = m.Controls.Cast(Of Control)
                                     ctl.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                     ctl.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                             End Select
                         End Sub)
        Return testi
    End Function

    ''' <summary>
    ''' Esegue l'azione; intanto un timer passa alla risposta ogni finestra visibile, così anche le
    ''' finestre modali che l'azione apre
    ''' </summary>
    Friend Sub Rispondi(azione As Action, risposta As Action(Of Form))
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).ToList
                                       risposta(f)
                                   Next
                               End Sub
            t.Start()
            azione()
        End Using
    End Sub

End Module

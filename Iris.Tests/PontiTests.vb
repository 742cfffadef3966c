Imports System.Reflection
Imports System.Threading

''' <summary>
''' Ponti termici: archivi Access (cavità, file di progetto) e modelli di DATI\iris.mdb
''' </summary>
Public Class PontiTests

    Private Shared Function Conn(file As String) As OleDbConnection
        Return New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, file, ZenvozoIO.psswd))
    End Function

    ''' <summary> Apre il modello ID di iris.mdb come FrmPonti "Aggiungi nuovo" </summary>
    Private Shared Function Modello(cnn As OleDbConnection, cat As String, id As Integer) As Iris.ClsPonte
        Dim pon = Iris.modIris.NuovoPonte(cat, 0)
        pon.Apri(cnn, id)
        pon.TempDefault()
        Return pon
    End Function

    ''' <summary> L'istanza predefinita di FrmMainIris, quella che il programma mostra (My.Forms) </summary>
    Private Shared Function FinestraPrincipale() As Form
        Dim forms = GetType(Iris.ClsProgIris).Assembly.GetType("Iris.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.FrmMainIris, Form)
    End Function

    ''' <summary> Modello ID di iris.mdb aggiunto a un progetto nuovo </summary>
    Private Shared Function Aggiunto(cat As String, id As Integer) As Iris.ClsPonte
        NuovoProgetto()
        Using cnn = Conn(Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "iris.mdb"))
            cnn.Open()
            Aggiunto = Modello(cnn, cat, id)
        End Using
        Iris.modIris.Prog.Ponti.Add(Aggiunto)
    End Function

    ''' <summary> Modello ID di iris.mdb aggiunto a un progetto nuovo e calcolato, come da "Calcola tutti" </summary>
    Friend Shared Function Calcolato(cat As String, id As Integer) As Iris.ClsPonte
        Calcolato = Aggiunto(cat, id)
        Calcolato.Calcola()
    End Function

    <Fact>
    Public Sub CavitaSalvataERiaperta()
        NuovoProgetto()
        Dim file = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".mdb")
        Using cnn = Conn(file)
            cnn.Open()
            ZenvozoIO.EseguiSql(cnn, Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "progetto.sql"))
            Dim cav As New Iris.ClsCavita With {.Namb = 2, .T = 7.5, .P = 812.4, .Rs = 0.18, .Apert = 0.003}
            cav.Salva(cnn, 4, 1)
        End Using
        Dim letta As New Iris.ClsCavita
        Using cnn = Conn(file)
            cnn.Open()
            letta.Apri(cnn, 4, 1)
        End Using
        Assert.Equal({2, 7.5, 812.4, 0.18, 0.003}, {letta.Namb, letta.T, letta.P, letta.Rs, letta.Apert})
    End Sub

    <Fact>
    Public Sub ProgettoSalvatoERiaperto()
        Dim prog = NuovoProgetto()
        Dim pon As Iris.ClsPonte
        Using cnn = Conn(Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "iris.mdb"))
            cnn.Open()
            pon = Modello(cnn, "R", 15)
            ' il cassonetto si rilegge nel thread del pool di ApriAsync
            prog.Cassonetti.Add(Modello(cnn, "SB", 101))
        End Using
        prog.Ponti.Add(pon)
        Dim par As New ClsPareteIris With {.Descr = "Muratura con cappotto"}
        par.materiali.Add(New ClsMateriale With {.Descr = "EPS", .Lambda = 0.04, .Spess = 0.1})
        par.materiali.Add(New ClsMateriale With {.Descr = "Mattoni pieni", .Lambda = 0.72, .Spess = 0.3})
        prog.ParProg.Add(par)
        prog.FinProg.Add(New Iris.ClsFinestraIris With {.Descr = "Finestra in legno", .U = 1.4})

        ' SalvaAsync aggiorna la barra della finestra principale con Invoke, dal suo thread
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Dim h = FinestraPrincipale().Handle
        Iris.modIris.sFile = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".iris")
        Attendi(Iris.modIris.SalvaProgIris())
        Attendi(Iris.modIris.ApriProgIris())

        Dim aperto = Iris.modIris.Prog
        Assert.NotSame(prog, aperto)
        Dim letto = Assert.IsType(Of Iris.ClsPonteR)(aperto.Ponti.Single)
        Assert.Equal("R - modello", letto.Descr)
        Assert.Equal(pon.PsiInt, letto.PsiInt, 6)
        Assert.Equal(pon.SolDx.materiali.Select(Function(m) m.Descr), letto.SolDx.materiali.Select(Function(m) m.Descr))
        Assert.Equal({"EPS", "Mattoni pieni"}, aperto.ParProg.Single.materiali.Select(Function(m) m.Descr))
        Assert.Equal(1.4, aperto.FinProg.Single.U)
        Assert.Equal("SB1", aperto.Cassonetti.Single.Descr)
        Assert.Equal("Milano", aperto.Clima.Comune)
    End Sub

    ''' <summary>
    ''' Ogni modello di FrmNuovoPonte si apre completo e ricalcolato dà la Ψ con cui è stato salvato
    ''' </summary>
    <Fact>
    Public Sub ModelliDeiPontiSiCalcolano()
        NuovoProgetto()
        Dim modelli As New List(Of Tuple(Of Integer, String, Double))
        Using cnn = Conn(Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "iris.mdb"))
            cnn.Open()
            Using dr = New OleDbCommand("SELECT ID, cat, PsiInt FROM ponti WHERE ID < 100 ORDER BY ID", cnn).ExecuteReader
                While dr.Read
                    modelli.Add(Tuple.Create(CInt(dr("ID")), dr("cat").ToString, CDbl(dr("PsiInt"))))
                End While
            End Using
            Assert.Equal(22, modelli.Count)
            For Each m In modelli
                Dim pon = Modello(cnn, m.Item2, m.Item1)
                Assert.Equal($"{m.Item2} - modello", pon.Descr)
                Assert.Equal({-1, -1, -1}, pon.VerificaPonte)
                pon.Calcola()
                Assert.Equal(m.Item3, pon.PsiInt, 3)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Balcone tra due ambienti riscaldati con un serramento nella struttura esterna: il flusso
    ''' esterno è quello interno
    ''' </summary>
    <Fact>
    Public Sub BalconeConSerramentoVersoLEsterno()
        Dim pon = Aggiunto("B", 3)
        ' ambienti come dalle liste dell'editor: riscaldato, esterno, riscaldato
        pon.cli.Bint(0) = 2 : pon.cli.Bint(1) = 0 : pon.cli.Bint(2) = 2
        pon.ParInf.materiali.Last.cat = "SER"
        pon.DefCondInt() : pon.CalcLungh() : pon.DefRs()
        pon.Calcola()
        Assert.Equal(pon.FlussoInt, pon.FlussoEst, 6)
    End Sub

    ''' <summary>
    ''' "Aggiungi nuovo" due volte con la stessa categoria: FrmNuovoPonte, riusata, ne elenca i
    ''' modelli anche la seconda volta
    ''' </summary>
    <Fact>
    Public Sub DueModelliDellaStessaCategoria()
        NuovoProgetto()
        Dim scelte As New Queue(Of String)({"Caso 1", "Caso 2"})
        ' FrmNuovoPonte è modale: vi si sceglie la categoria e il modello, o la si chiude se l'elenco ne è privo
        Using f As New Iris.FrmPonti
            f.MdiParent.Show()
            f.Show()
            Rispondi(Sub()
                         For i = 1 To 2
                             CType(f.Controls.Find("BtnAgg", True).Single, Button).PerformClick()
                         Next
                     End Sub,
                     Sub(n)
                         If Not TypeOf n Is Iris.FrmNuovoPonte Then Exit Sub
                         Dim cbo = CType(n.Controls.Find("cboCat", True).Single, ComboBox)
                         cbo.SelectedIndex = cbo.FindString("SNr")
                         Dim voce = CType(n.Controls.Find("lvwPonti", True).Single, ListView).Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text = scelte.Peek)
                         If voce Is Nothing Then n.Close() Else scelte.Dequeue() : voce.Selected = True
                     End Sub)
        End Using
        Assert.Equal({"Caso 1", "Caso 2"}, Iris.modIris.Prog.Ponti.Select(Function(p) p.Descr))
    End Sub

    ''' <summary>
    ''' Progetto nuovo da "Progetto > Nuovo" con un solo cassonetto: si chiede prima di salvare, e
    ''' Annulla lascia il progetto com'è
    ''' </summary>
    <Fact>
    Public Sub NuovoProgettoChiedeDiSalvareICassonetti()
        Dim prog = NuovoProgetto()
        Using cnn = Conn(Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "iris.mdb"))
            cnn.Open()
            prog.Cassonetti.Add(Modello(cnn, "SB", 101))
        End Using
        Dim menu = CType(FinestraPrincipale().Controls.Find("MenuStrip", True).Single, MenuStrip)
        Assert.Equal({"Salvare il progetto corrente?"}, Messaggi(AddressOf menu.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(m) m.DropDownItems.Cast(Of ToolStripItem)).Single(Function(i) i.Name = "mnuItemNuovo").PerformClick))
        Assert.Same(prog, Iris.modIris.Prog)
    End Sub

    ''' <summary> Una riga inserita in cima al nodo, come per lo strato vuoto aggiunto sotto una parete, ha tante celle quante le altre </summary>
    <Fact>
    Public Sub RigaInCimaAlNodo()
        NuovoProgetto()
        Using cnn = Conn(Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "iris.mdb"))
            cnn.Open()
            Dim nodo = Modello(cnn, "R", 15).nodo
            Dim n = nodo.N
            nodo.InsRiga(0, 0)
            Assert.All(nodo.mat, Sub(riga) Assert.Equal(n, riga.Count))
        End Using
    End Sub

End Class

Imports System.Reflection
Imports Iris
Imports MigraDocCore.DocumentObjectModel

''' <summary>
''' Regole di ponti, progetto e relazione provate dal lavoro in cui stanno: umidità in percento,
''' divisione di uno strato, frecce e annulla nell'editor, solaio mancante, flussi nella relazione,
''' provincia riaperta, gradi della località, apostrofo nel nome del cassonetto
''' </summary>
Public Class SvistaTests

    Private Const Privato As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary> Ponte nuovo del progetto, con ogni strato e cella del nodo in laterizio </summary>
    Private Shared Function Ponte(cat As String) As ClsPonte
        NuovoProgetto()
        Dim p = modIris.NuovoPonte(cat, 0)
        p.Descr = "Prova " & cat
        For Each m In {p.ParInf, p.ParSup, p.SolDx, p.SolSx}.SelectMany(Function(par) par.materiali).Concat(p.nodo.mat.SelectMany(Function(r) r))
            m.Descr = "Laterizio" : m.cat = "MUR" : m.Lambda = 0.5 : m.Mu = 10
        Next
        Prog.Ponti.Add(p)
        Return p
    End Function

    ''' <summary> FrmDefPonte aperto sul ponte, come dall'albero del progetto </summary>
    Private Shared Function Apri(p As ClsPonte) As FrmDefPonte
        Dim f As New FrmDefPonte With {.ponte = p}
        f.MdiParent.Show()
        f.Show()
        Return f
    End Function

    ''' <summary> Seleziona la cella del disegno e vi preme i tasti, come nell'editor; dà la grafica </summary>
    Private Shared Function TastoSullaCella(f As FrmDefPonte, cella As Integer(), tasti As Keys) As ClsGraf
        Dim graf As ClsGraf = GetType(FrmDefPonte).GetField("grafica", Privato).GetValue(f)
        graf.SelMat.Clear() : graf.SelMat.Add(cella)
        f.ActiveControl = f.Controls.Find("PicGraf", True).Single
        Tasto(f, "KeyDown", tasti)
        Return graf
    End Function

    ''' <summary> Solleva l'evento del controllo (KeyUp, KeyDown) come al tasto premuto o rilasciato </summary>
    Private Shared Sub Tasto(c As Control, evento As String, tasti As Keys)
        GetType(Control).GetMethod("On" & evento, Privato).Invoke(c, {New KeyEventArgs(tasti)})
    End Sub

    Private Shared Function Casella(frm As Form, nome As String) As TextBox
        Return CType(frm.Controls.Find(nome, True).Single, TextBox)
    End Function

    ''' <summary> L'umidità si digita in percento sulla scheda dell'ambiente e si tiene in frazione </summary>
    <Fact>
    Public Sub UmiditaDigitataInPercentoSullAmbiente()
        Using f = Apri(Ponte("W"))
            Dim cli = f.ponte.cli, cav As New ClsCavita With {.Namb = 2}
            f.ponte.Cavita.Add(cav)
            Casella(f, "TxtUr1").Text = "70"
            Tasto(Casella(f, "TxtUr1"), "KeyUp", Keys.D0)
            Assert.Equal(0.7, cli.UR(1), 9)
            Assert.Equal(cli.Press(1), cav.P)
            Assert.InRange(cav.P, 1000, 2000)
        End Using
    End Sub

    ''' <summary> Ctrl+H divide lo strato in orizzontale, Ctrl+E in verticale, come mostra il menu e dove lo consente </summary>
    <Fact>
    Public Sub DividiStratoDaTastiera()
        Using f = Apri(Ponte("W"))
            Dim premi = Sub(cella As Integer(), k As Keys) TastoSullaCella(f, cella, Keys.Control Or k)
            premi({1, 1}, Keys.H)
            Assert.Equal({4, 4}, {f.ponte.nodo.M, f.ponte.SolDx.materiali.Count})
            premi({1, 0}, Keys.H)
            premi({0, 1}, Keys.E)
            Assert.Equal({4, 3}, {f.ponte.nodo.M, f.ponte.nodo.N})
            premi({1, 1}, Keys.E)
            Assert.Equal({4, 4}, {f.ponte.nodo.N, f.ponte.ParInf.materiali.Count})
        End Using
    End Sub

    ''' <summary> Freccia a destra sull'ultima colonna: la selezione resta nella griglia del ponte </summary>
    <Fact>
    Public Sub FrecciaOltreLUltimaColonna()
        Using f = Apri(Ponte("W"))
            Dim ultima = {f.ponte.nodo.N + 1, 1}
            Dim graf = TastoSullaCella(f, ultima, Keys.Right)
            Assert.Equal({ultima}, graf.SelMat)
        End Using
    End Sub

    ''' <summary>
    ''' Annulla fino allo stato d'apertura, poi una modifica nuova: annullandola si torna a quello
    ''' stato e non oltre, alle modifiche abbandonate
    ''' </summary>
    <Fact>
    Public Sub AnnullaFinoAllAperturaPoiNuovaModifica()
        Using f = Apri(Ponte("W"))
            Dim m0 = f.ponte.nodo.M
            Dim dividi = Sub() TastoSullaCella(f, {1, 1}, Keys.Control Or Keys.H)
            Dim annulla = CType(f.Controls.Find("BtnUndo", True).Single, Button)
            dividi() : dividi()
            annulla.PerformClick() : annulla.PerformClick()
            dividi()
            annulla.PerformClick() : annulla.PerformClick()
            Assert.Equal(m0, f.ponte.nodo.M)
            Assert.False(annulla.Enabled)
        End Using
    End Sub

    ''' <summary> Solaio sinistro senza spessore: VerificaPonte dà il codice 4 e il calcolo lo chiede </summary>
    <Fact>
    Public Sub SolaioSinistroMancante()
        Dim p = Ponte("T")
        For Each m In p.SolSx.materiali : m.Spess = 0 : Next
        Using f = Apri(p)
            Assert.Equal({4, -1, -1}, p.VerificaPonte)
            Dim calcola = CType(f.Controls.Find("btnCalc", True).Single, Button)
            Assert.Equal({"Inserisci il solaio."}, Messaggi(AddressOf calcola.PerformClick))
        End Using
    End Sub

    ''' <summary>
    ''' Intestazioni dei flussi nella relazione del ponte: IF ha le strutture di B, IWa e IWb le loro
    ''' </summary>
    <Fact>
    Public Sub StruttureDeiFlussiNellaRelazione()
        For Each caso In {("B", "1", "3"), ("IF", "1", "3"), ("IWa", "2", "3"), ("IWb", "2", "3")}
            Dim p = Ponte(caso.Item1)
            p.cli.IndMese = 13 : p.cli.Test = 0 : p.DefCondInt()
            p.CalcPonte(1)
            Dim sec = New Document().AddSection
            p.ScriviDettaglioPon(sec)
            Dim intest = sec.Elements.OfType(Of Tables.Table).ElementAt(1).Rows(0)
            Dim testo = Function(k As Integer) CType(intest(k).Elements(0), Paragraph).Elements.OfType(Of Text).Single.Content
            Assert.Equal({"Attraverso struttura " & caso.Item2, "Attraverso struttura " & caso.Item3}, {testo(1), testo(2)})
        Next
    End Sub

    ''' <summary> FrmClimaEst riaperto mostra la provincia di riferimento del progetto </summary>
    <Fact>
    Public Sub ProvinciaDiRiferimentoRiaperta()
        NuovoProgetto()
        Using f As New FrmClimaEst
            f.MdiParent.Show()
            f.Show()
            Assert.Equal("MI - MILANO", f.Controls.Find("cboProv2", True).Single.Text)
        End Using
        Using cnn As New OleDbConnection(Prog.Clima.ConnCli.ConnectionString)
            cnn.Open()
            Dim cmd As New OleDbCommand("INSERT INTO confProv (sigla, siglaConf) VALUES ('MI', 'TO')", cnn)
            cmd.ExecuteNonQuery()
            Try
                Prog.Clima.SiglaRif = "TO"
                Using f As New FrmClimaEst
                    f.MdiParent.Show()
                    f.Show()
                    Assert.Equal("TO - TORINO", f.Controls.Find("cboProv2", True).Single.Text)
                End Using
            Finally
                cmd.CommandText = "DELETE FROM confProv WHERE sigla='MI'"
                cmd.ExecuteNonQuery()
            End Try
        End Using
    End Sub

    ''' <summary> Un tasto nei gradi che restano quelli lascia primi e secondi, anche da 30' in su </summary>
    <Fact>
    Public Sub GradiDellaLocalitaRiletti()
        NuovoProgetto()
        Using f As New FrmClimaEst
            f.MdiParent.Show()
            f.Show()
            With Prog.Clima
                .Lat = 41.9 : .LatMin = 54 : .Longitudine = 7.683333 : .LongMin = 41
            End With
            For Each c In {("txtLatGr", "41"), ("txtLongGr", "7")}
                Casella(f, c.Item1).Text = c.Item2
                Tasto(Casella(f, c.Item1), "KeyUp", Keys.Right)
            Next
            Assert.Equal({54, 41}, {Prog.Clima.LatMin, Prog.Clima.LongMin})
        End Using
    End Sub

    ''' <summary> Progetto salvato e riaperto: la parete resta legata per nome al cassonetto con l'apostrofo </summary>
    <Fact>
    Public Sub CassonettoConApostrofoNelProgetto()
        Dim p = Ponte("W")
        p.Bsb = 1 : p.DescrSb = "Cassonetto dell'angolo"
        Using f As New FrmClimaEst
            f.MdiParent.Show()
        End Using
        modIris.sFile = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".iris")
        Assert.Empty(Messaggi(Sub() Attendi(modIris.SalvaProgIris())))
        Assert.Empty(Messaggi(Sub() Attendi(modIris.ApriProgIris())))
        File.Delete(modIris.sFile) : modIris.sFile = ""
        Assert.Equal("Cassonetto dell'angolo", Prog.Ponti.Single.DescrSb)
    End Sub
End Class

Imports System.Data.SQLite

''' <summary>
''' Le finestre dell'archivio utente e dell'importazione, dalle chiamate del programma.
''' </summary>
Public Class ArchivioFormTests

    ''' <summary> Spunta la riga con la descrizione data e preme il pulsante col testo dato </summary>
    Private Shared Sub Scegli(frm As Form, descr As String, pulsante As String)
        ' Showing the form first runs its Load handling, so the grid is searched only after any
        ' rows the form loads on opening are in place.
        frm.Show()
        ' Controls holds only direct children, and Single fails the test unless exactly one grid
        ' sits there.
        Dim grd = frm.Controls.OfType(Of DataGridView).Single
        ' Column 1 carries the description. Single also fails on duplicates, which is why
        ' descriptions saved into the shared user archive get a GUID suffix.
        Dim riga = grd.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(1).Value.ToString = descr)
        ' Column 0 is the selection check box. Ticking it and also making the row current covers
        ' both ways a form may read the chosen row.
        riga.Cells(0).Value = True
        grd.CurrentCell = riga.Cells(1)
        ' The button is matched by its caption, not its name. PerformClick runs the Click handler
        ' synchronously, so the results are ready when Scegli returns.
        frm.Controls.OfType(Of Button).Single(Function(b) b.Text = pulsante).PerformClick()
    End Sub

    <Fact>
    Public Sub PonteSalvatoInArchivioRiapertoDaFrmApriPon()
        NuovoProgetto()
        ' The 32-hex-digit GUID suffix keeps this row unique among the rows that earlier runs left
        ' in the user archive.
        Dim descr = "Balcone " & Guid.NewGuid.ToString("N")
        Dim pon = Iris.modIris.NuovoPonte("B", 0)
        pon.Descr = descr
        pon.Nota = "Nota per la relazione"
        Dim s As ZenvozoIO.Salva = ZenvozoIO.Salva.nulla
        ' Saving through connUte puts the bridge in the user archive, which is the store
        ' FrmApriPon lists.
        pon.Salva(ZenvozoIO.connUte, s)

        Dim aperti As New List(Of ClsInvolucro)
        Using frm As New FrmApriPon
            frm.CboCat.Enabled = False
            ' FrmApriPon asks this factory for an empty bridge of the chosen category. It then
            ' passes the loaded bridge to CallAddPonte, which collects it in aperti.
            frm.CallNewPonte = Function(cat As String) Iris.modIris.NuovoPonte(cat, 0)
            frm.CallAddPonte = Sub(p As ClsInvolucro) aperti.Add(p)
            Scegli(frm, descr, "Aggiungi al progetto")
        End Using

        ' Single asserts that exactly one bridge was added. The type check shows that category B
        ' came back as ClsPonteB, and Nota shows that fields beyond the description survive the
        ' round trip.
        Dim letto = Assert.IsType(Of Iris.ClsPonteB)(aperti.Single)
        Assert.Equal(descr, letto.Descr)
        Assert.Equal("B", letto.Cat)
        Assert.Equal("Nota per la relazione", letto.Nota)
    End Sub

    <Fact>
    Public Sub CassonettoDaArchivioConTrasmittanzaEArea()
        NuovoProgetto()
        ' Um and Area are the values the archive must carry back unchanged for this category SB
        ' element.
        Dim cass As New Iris.ClsPonteSB("SB", 2) With {.Descr = "Cassonetto " & Guid.NewGuid.ToString("N"), .Um = 0.9, .Area = 0.25}
        Dim s As ZenvozoIO.Salva = ZenvozoIO.Salva.nulla
        cass.Salva(ZenvozoIO.connUte, s)

        Dim aperti As New List(Of ClsInvolucro)
        ' Here the category is preset through cat, and the factory below ignores any category.
        Using frm As New FrmApriPon With {.cat = "SB"}
            frm.CallNewPonte = Function() New Iris.ClsPonteSB("SB", 0)
            frm.CallAddPonte = Sub(p As ClsInvolucro) aperti.Add(p)
            Scegli(frm, cass.Descr, "Aggiungi al progetto")
        End Using

        Dim letto = Assert.IsType(Of Iris.ClsPonteSB)(aperti.Single)
        ' This is an exact equality, so the doubles must be stored and read back without rounding.
        Assert.Equal(0.9, letto.Um)
        Assert.Equal(0.25, letto.Area)
    End Sub

    <Fact>
    Public Sub FinestraSalvataInArchivioERiaperta()
        NuovoProgetto()
        ' TipoDato = 1 makes U come from the frame, glazing and joint data below, as
        ' UwSemplificato also relies on.
        Dim fi As New ClsFinestra With {.Descr = "Finestra " & Guid.NewGuid.ToString("N"), .TipoDato = 1, .Area = 1.5}
        fi.Telaio.IndMat = 4 : fi.Telaio.Spess = 0.068                           ' legno duro: Uf 2,3
        fi.Trasp.NrVetri = 2 : fi.Trasp.IndSpess = 4 : fi.Trasp.IndGas = 1 : fi.Trasp.IndEps = 4   ' 4-16-4 argon ≤ 0,05: Ug 1,2
        ' LunghTot is the joint length in metres that the joint term 4.4 · 0.08 multiplies.
        fi.GiuntoTrasp.LunghTot = 4.4
        Dim s As ZenvozoIO.Salva = ZenvozoIO.Salva.nulla
        fi.Salva(ZenvozoIO.connUte, s)

        Using frm As New FrmApriFin
            ' PerformClick raises Click only when the button is visible and enabled, so the Apri
            ' button is shown before Scegli presses it.
            frm.btnApri1.Visible = True
            frm.CallNewFinestra = Function() New ClsFinestra
            Scegli(frm, fi.Descr, "Apri")
            ' The reopened window comes back through Tag. Worked: glazing 0.8·1.5·1.2 = 1.44,
            ' frame 0.2·1.5·2.3 = 0.69 and joint 0.352 sum to 2.482 W/K. Over 1.5 m² that is about
            ' 1.6547, checked to nine decimals.
            Dim letta = Assert.IsType(Of ClsFinestra)(frm.Tag)
            ' (0,8 · 1,5 · 1,2 + 0,2 · 1,5 · 2,3 + 4,4 · 0,08) / 1,5
            Assert.Equal(2.482 / 1.5, letta.U, 9)
            ' The frame thickness must survive as well, not just the derived U.
            Assert.Equal(0.068, letta.Telaio.Spess)
        End Using
    End Sub

    <Fact>
    Public Sub ParetiImportateDaFilePan()
        NuovoProgetto()
        ' A throwaway temporary file serves as the PAN archive, opened through the Access OLE DB
        ' provider.
        Using cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.GetTempFileName)
            cn.Open()
            ' One command is reused for every statement and later handed to FrmImporta, so the
            ' form reads through the same open connection.
            Dim cmd As New OleDbCommand("", cn)
            ' The table definitions from TabellePareti run before the inserts. ID 4 ties the wall
            ' to its two layers, and n gives their order.
            For Each testo In ClsPareteIris.TabellePareti.Concat({
                "INSERT INTO pareti (ID, descr, U, spess) VALUES (4, 'Laterizio PAN', 0.9, 0.32)",
                "INSERT INTO paretiMat (ID, n, cat, descr, lambda, spess) VALUES (4, 1, 'INT', 'Intonaco', 0.9, 0.02)",
                "INSERT INTO paretiMat (ID, n, cat, descr, lambda, spess) VALUES (4, 2, 'MUR', 'Laterizio forato', 0.3, 0.3)"})
                cmd.CommandText = testo
                cmd.ExecuteNonQuery()
            Next

            Dim importate As New List(Of ClsInvolucro)
            ' item is an empty ClsPareteIris that gives the form the kind of element to import,
            ' and cmd is the query route into the file.
            Using frm As New FrmImporta With {.item = New ClsPareteIris, .cmd = cmd}
                frm.CallAddItem = Sub(x) importate.Add(x)
                Scegli(frm, "Laterizio PAN", "Importa")
            End Using

            ' The 0.9 stored in the U column does not come back, because U is recomputed from the
            ' layers. Worked: 0.13 + 0.0222 + 1 + 0.04 = 1.1922 m²K/W, so U ≈ 0.8388.
            Dim par = Assert.IsType(Of ClsPareteIris)(importate.Single)
            Assert.Equal({"Intonaco", "Laterizio forato"}, par.materiali.Select(Function(m) m.Descr))
            ' RT = 0,13 + 0,02/0,9 + 0,3/0,3 + 0,04
            Assert.Equal(1 / (1.17 + 0.02 / 0.9), par.U, 9)
        End Using
    End Sub

    <Fact>
    Public Sub FinestraImportataDaFileApollo()
        Iris.modIris.Prog = New Iris.ClsProgIris
        ' SQLite treats the empty temporary file as a new, empty database.
        Dim file = Path.GetTempFileName
        Using cn As New SQLiteConnection("Data Source=" & file)
            cn.Open()
            Dim cmd As New SQLiteCommand("CREATE TABLE finestre (ID INTEGER, descr TEXT, Uw DOUBLE, spess DOUBLE, mu DOUBLE, area DOUBLE)", cn)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO finestre VALUES (7, 'Finestra in legno', 1.4, 0.068, 1000000, 1.8)"
            cmd.ExecuteNonQuery()

            Dim importate As New List(Of ClsInvolucro)
            Using frm As New FrmImporta
                frm.item = New Iris.ClsFinestraIris
                ' The same cmd property takes an SQLite command here, where the PAN test gave it
                ' an OleDb one.
                frm.cmd = New SQLiteCommand("", cn)
                frm.CallAddItem = Sub(x) importate.Add(x)
                Scegli(frm, "Finestra in legno", "Importa")
            End Using

            Dim fin = Assert.IsType(Of Iris.ClsFinestraIris)(importate.Single)
            Assert.Equal("Finestra in legno", fin.Descr)
            ' Unlike the walls, the window keeps the Uw read from the file as its U.
            Assert.Equal(1.4, fin.U)
            Assert.Equal(0.068, fin.Spess)
        End Using
    End Sub

    ''' <summary> Mostra la finestra e preme il pulsante, rispondendo col file alla scelta del file </summary>
    Private Shared Function Premi(frm As Form, pulsante As String, file As String) As List(Of String)
        ' The form already has an MDI parent, which is shown before the child itself.
        frm.MdiParent.Show()
        frm.Show()
        ' Unlike in Scegli, the button is found by control name through all nested containers.
        ' Messaggi presses it, answers the file prompt with file and returns the messages shown.
        Return Messaggi(AddressOf CType(frm.Controls.Find(pulsante, True).Single, Button).PerformClick, file)
    End Function

    ''' <summary> Strato del formato XML importato: descrizione, famiglia, spessore in mm e conduttività </summary>
    Private Shared Function StratoXml(descr As String, famiglia As Integer, spess As Integer, lambda As String) As String()
        ' Thickness is in millimetres, so 300 becomes 0.3 m in the checks. The conductivity is a
        ' string so the XML keeps a decimal point whatever the test culture.
        Return {"<strato>", $"<descrizione>{descr}</descrizione>", $"<famiglia>{famiglia}</famiglia>", $"<spessore>{spess}</spessore>",
                $"<conduttivita>{lambda}</conduttivita>", "<massaVol>1600</massaVol>", "<capTerm>1</capTerm>", "<resVapore>10</resVapore>", "</strato>"}
    End Function

    ''' <summary> Le pareti importate da XML in FrmArch mostrano la loro trasmittanza </summary>
    <Fact>
    Public Sub ParetiImportateDaXmlConLaTrasmittanza()
        NuovoProgetto()
        Dim percorso = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xml")
        File.WriteAllLines(percorso, {"<strutture>", "<struttura>", "<descrizione>Muro in laterizio</descrizione>", "<strati>"}.
                           Concat(StratoXml("Intonaco", 5, 20, "0.7")).Concat(StratoXml("Laterizio", 3, 300, "0.5")).
                           Concat({"</strati>", "</struttura>", "</strutture>"}))
        Using frm As New Iris.FrmArch
            ' An empty message list means the import reported no error.
            Assert.Empty(Premi(frm, "BtnXML", percorso))
            Dim grd = CType(frm.Controls.Find("GrdOpa", True).Single, DataGridView)
            ' Column 0 holds the description and column 1 holds U. Worked: 0.13 + 0.0286 + 0.6 +
            ' 0.04 = 0.7986 m²K/W, so U ≈ 1.2522.
            Assert.Equal("Muro in laterizio", grd(0, 0).Value)
            ' RT = 0,13 + 0,02/0,7 + 0,3/0,5 + 0,04
            Assert.Equal(1 / (0.77 + 0.02 / 0.7), CDbl(grd(1, 0).Value), 9)
        End Using
    End Sub

    ''' <summary> Il ponte importato da XML in FrmPonti prende il nome del file, senza cartelle né estensione, e la sua struttura, aggiunta ai componenti, ha i suoi strati e la sua trasmittanza </summary>
    <Fact>
    Public Sub PonteImportatoDaXmlColNomeDelFile()
        NuovoProgetto()
        Dim nome = "Balcone " & Guid.NewGuid.ToString("N")
        ' The random name becomes the file name, which the imported bridge must take as its
        ' description.
        Dim percorso = Path.Combine(Path.GetTempPath, nome & ".xml")
        ' The altitude written into the file is the current project's own.
        File.WriteAllLines(percorso, {"<Iris>", "<localita></localita>", $"<altitudine>{Iris.modIris.Prog.Clima.Alt}</altitudine>", "<tempEst>-5</tempEst>",
                                  "<tipo>A1</tipo>", "<strutture>", "<struttura>", "<tipo>1</tipo>", "<descrizione>Muro</descrizione>", "<strati>"}.
                           Concat(StratoXml("Laterizio", 3, 300, "0.5")).Concat({"</strati>", "</struttura>", "</strutture>", "</Iris>"}))
        Using frm As New Iris.FrmPonti
            Assert.Empty(Premi(frm, "BtnXML", percorso))
        End Using
        Assert.Equal(nome, Iris.modIris.Prog.Ponti.Single.Descr)
        Assert.Equal({"Laterizio"}, Iris.modIris.Prog.ParProg.Single.materiali.Select(Function(m) m.Descr))
        ' This is checked to three decimals only: 1 / 0.77 ≈ 1.2987.
        Assert.Equal(1 / (0.13 + 0.6 + 0.04), Iris.modIris.Prog.ParProg.Single.U, 3)
    End Sub

    ''' <summary> Un ponte XML la cui struttura non ha strati non si importa: FrmPonti lo dice e non aggiunge il ponte </summary>
    <Fact>
    Public Sub PonteXmlConStrutturaSenzaStrati()
        NuovoProgetto()
        Dim percorso = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xml")
        ' This is the same layout as the previous file, but the structure closes without a strati
        ' element.
        File.WriteAllLines(percorso, {"<Iris>", "<localita></localita>", $"<altitudine>{Iris.modIris.Prog.Clima.Alt}</altitudine>", "<tempEst>-5</tempEst>",
                                  "<tipo>A1</tipo>", "<strutture>", "<struttura>", "<tipo>1</tipo>", "<descrizione>Muro</descrizione>", "</struttura>", "</strutture>", "</Iris>"})
        Using frm As New Iris.FrmPonti
            Assert.StartsWith("Il file non contiene ponti termici", Premi(frm, "BtnXML", percorso).First)
        End Using
        ' No bridge is added when the structure has no layers.
        Assert.Empty(Iris.modIris.Prog.Ponti)
    End Sub

    ''' <summary>
    ''' Un file di testo scelto come progetto PAN dà il messaggio d'errore di FrmArch, senza aprire
    ''' FrmImporta, e resta com'è
    ''' </summary>
    <Fact>
    Public Sub FileNonArchivioImportatoComePan()
        NuovoProgetto()
        Dim percorso = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".pan")
        ' The file holds plain text, not an Access archive.
        File.WriteAllText(percorso, "Non è un archivio")
        Using frm As New Iris.FrmArch
            Dim testo = Premi(frm, "btnProgPan", percorso).Single
            Assert.StartsWith("Errore durante l'apertura del file", testo)
        End Using
        ' Opening failed before FrmImporta was created, so no instance of it is left open.
        Assert.Empty(Application.OpenForms.OfType(Of FrmImporta))
        ' The failed open leaves the file's content untouched.
        Assert.Equal("Non è un archivio", File.ReadAllText(percorso))
    End Sub

End Class

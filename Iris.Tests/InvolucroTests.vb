Imports Iris

Public Class InvolucroTests

    ''' <summary>
    ''' Every layer gets category MUR, μ 10 and a fixed colour, and the colour lets the save test
    ''' check the round trip.
    ''' </summary>
    Private Shared Function Strato(descr As String, spess As Double, lambda As Double) As ClsMateriale
        Return New ClsMateriale With {.Descr = descr, .cat = "MUR", .Spess = spess, .Lambda = lambda, .Mu = 10, .Colore = Color.FromArgb(200, 120, 80)}
    End Function

    Private Shared Function Parete() As ClsPareteIris
        Dim par As New ClsPareteIris With {.Descr = "Muratura isolata"}
        ' The four layers total 0.365 m and are listed in the order the checks expect.
        par.materiali.AddRange({Strato("Intonaco", 0.02, 0.9), Strato("Laterizio", 0.25, 0.36),
                                Strato("EPS", 0.08, 0.035), Strato("Rasante", 0.015, 0.7)})
        Return par
    End Function

    <Fact>
    Public Sub TrasmittanzaDagliStrati()
        Dim par = Parete()
        ' Worked: the layer terms 0.0222 + 0.6944 + 2.2857 + 0.0214 plus 0.17 of surface
        ' resistances give 3.1938 m²K/W, so U ≈ 0.3131.
        par.CalcU()
        ' RT = 0,13 + 0,02/0,9 + 0,25/0,36 + 0,08/0,035 + 0,015/0,7 + 0,04 = 3,19381 m²K/W
        Assert.Equal(1 / 3.19381, par.U, 4)
        Assert.Equal(0.365, par.Spess, 6)
    End Sub

    <Fact>
    Public Sub FinestraConduttivitaDallaTrasmittanza()
        Dim fi As New ClsFinestra With {.Descr = "Finestra legno", .Area = 1.8, .U = 1.4}
        fi.Telaio.Spess = 0.068
        ' A window becomes a single-layer element whose conductivity reproduces its U. Worked:
        ' 1/1.4 - 0.17 = 0.5443 m²K/W, so λ = 0.068 / 0.5443 ≈ 0.1249.
        Dim fin As New ClsFinestraIris(fi)
        ' lambda = s / (1/U - Rse - Rsi)
        Assert.Equal(0.068 / (1 / 1.4 - 0.17), fin.materiali(0).Lambda, 9)
        ' Converting back to a window and then again to an element must give the same λ.
        Dim ritorno As New ClsFinestraIris(fin.ToFinestra)
        Assert.Equal(fin.materiali(0).Lambda, ritorno.materiali(0).Lambda, 9)
    End Sub

    <Fact>
    Public Sub UwSemplificato()
        ' TipoDato = 1 computes U from the frame, glazing and joint values instead of taking U as
        ' given.
        Dim fi As New ClsFinestra With {.TipoDato = 1, .Area = 1.82}
        fi.Telaio.IndMat = 2 : fi.Telaio.TipoMat = 1        ' PVC a due camere: Uf 2,2
        fi.Trasp.NrVetri = 2 : fi.Trasp.IndSpess = 3        ' 4-12-4 aria non trattato: Ug 2,8
        ' le ombre del giunto sono quelle che ClsGiunto crea quando c'è un progetto
        fi.GiuntoTrasp.Ombre = Enumerable.Range(0, 9).Select(Function(j) New ClsOmbra(0, 2)).ToArray
        ' Worked: 2.24 + 0.44 + 4 · 0.06 / 1.82 ≈ 2.8119.
        fi.GiuntoTrasp.LunghTot = 4
        ' (0,8 · 1,82 · 2,8 + 0,2 · 1,82 · 2,2 + 4 · 0,06) / 1,82
        Assert.Equal(2.8 * 0.8 + 2.2 * 0.2 + 0.24 / 1.82, fi.U, 9)
        ' Changing only the coating switches both Ug and the joint Psi. Reading U again gives 1.6
        ' + 0.44 + 0.1758 ≈ 2.2158.
        fi.Trasp.IndEps = 1                                 ' basso emissivo ≤ 0,20: Ug 2,0, Psi 0,08
        Assert.Equal(2.0 * 0.8 + 2.2 * 0.2 + 0.32 / 1.82, fi.U, 9)
    End Sub

    <Fact>
    Public Sub IntercapedineNonVentilata()
        ' preimpostazioni di FrmDefPonte: in facciata, in copertura, vespaio (UNI EN ISO 6946: 0,18, 0,16, 0,23)
        Dim m As New ClsMateriale With {.cat = "INA"}
        ' B = 0 with Orient set to 1, 0 and -1 picks the facade, roof and underfloor values in
        ' turn.
        m.B = 0 : m.Spess = 0.05 : m.Orient = 1
        Assert.Equal(0.18, m.Res, 2)
        m.Orient = 0
        Assert.Equal(0.16, m.Res, 2)
        m.Spess = 0.25 : m.Orient = -1
        Assert.Equal(0.23, m.Res, 2)
        ' Lambda is derived from thickness and resistance: 0.25 / 0.23 ≈ 1.087.
        Assert.Equal(0.25 / m.Res, m.Lambda, 9)
    End Sub

    <Fact>
    Public Sub PareteSalvataERiapertaNelProgetto()
        Dim percorso As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".iris")
        Dim stringa As String = $"Provider=Microsoft.ACE.OLEDB.12.0;Data Source={percorso}"
        Dim par = Parete()
        par.Orient = 1 : par.Rsi = 0.1
        Using cnn As New OleDbConnection(stringa)
            cnn.Open()
            ' The table definitions run first, on a brand-new file.
            For Each testo In ClsPareteIris.TabellePareti
                Dim cmd As New OleDbCommand(testo, cnn)
                cmd.ExecuteNonQuery()
            Next
            ' The same table names and numbers are passed to Apri below to find this wall again.
            par.Salva(cnn, "pareti", "paretiMat", 1, 0)
        End Using
        Dim letta As New ClsPareteIris
        ' A second connection makes the values come from the file, not from objects still in
        ' memory.
        Using cnn As New OleDbConnection(stringa)
            cnn.Open()
            letta.Apri(cnn, "pareti", "paretiMat", 1, 0, "")
        End Using
        File.Delete(percorso)
        Assert.Equal("Muratura isolata", letta.Descr)
        Assert.Equal(1, letta.Orient)
        Assert.Equal({"Intonaco", "Laterizio", "EPS", "Rasante"}, letta.materiali.Select(Function(m) m.Descr))
        Assert.Equal(0.08, letta.materiali(2).Spess)
        ' ToArgb compares only the colour value, since Color equality also looks at how the colour
        ' was created.
        Assert.Equal(Color.FromArgb(200, 120, 80).ToArgb, letta.materiali(0).Colore.ToArgb)
        Assert.Equal(par.U, letta.U, 9)
    End Sub
End Class

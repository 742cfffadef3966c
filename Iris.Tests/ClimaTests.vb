Imports System.Data.SQLite

Public Class ClimaTests

    <Fact>
    Public Sub ProgettoConComuneScelto()
        ' provincia e comune scelti come in FrmClimaEst
        Dim prog = NuovoProgetto()
        With prog.Clima
            Assert.Equal("Milano", .Comune)
            Assert.Equal("015146", .Istat)
            Assert.Equal(2404, .GG)
            Assert.Equal("E", .ZC)
            Assert.Equal(183, .Drisc)
            Assert.Equal(1.7, .Mesi(1).Te)
            ' media dal 15 ottobre al 15 aprile pesata sui giorni: 1236,6 / 183
            Assert.Equal(6.7574, .TmeRisc, 4)
        End With
    End Sub

    <Fact>
    Public Sub CondizioniInterneClasse3()
        Dim prog = NuovoProgetto(False)
        For m As Integer = 1 To 12
            prog.Clima.Mesi(m) = New ClsClimaMese With {.Te = 20, .Press = 1000}
        Next
        prog.Clima.Mesi(1) = New ClsClimaMese With {.Te = 0, .Press = 500}
        prog.Clima.Mesi(2) = New ClsClimaMese With {.Te = 5, .Press = 700}
        With prog.CondInt
            .TipoCalcSup = 0
            .IndClass = 3
            ' gennaio a mano (UNI EN ISO 13788, app. A ed E): pi = 500 + 1,10 x 810 = 1391 Pa,
            ' psat(20) = 2336,95 Pa, θsi,min = θ(1391 / 0,8) = 15,310 °C, θsc = θ(1391) = 11,883 °C
            Assert.Equal(20, .Ti(1))
            Assert.Equal(0.81900, .URe(1), 4)
            Assert.Equal(0.59522, .URi(1), 4)
            ' febbraio: fRsi = 0,670 < 0,766 di gennaio
            Assert.Equal(1, .IndMese80)
            Assert.Equal(1, .IndMese100)
            Assert.Equal(0.76551, .FrsiMax80, 4)
            Assert.Equal(1.06616, .ResMin80, 4)
            Assert.Equal(0.25 / (1 - 0.59413), .ResMin100, 3)
        End With
    End Sub

    <Fact>
    Public Sub TerrenoUNIENISO13370()
        Dim t As New ClsTerra(0)
        t.Pavimento.Area = 100
        t.Pavimento.P = 40
        t.Pavimento.FromPar(New ClsPareteIris With {.materiali = New List(Of ClsMateriale) From {New ClsMateriale With {.Spess = 0.1, .Lambda = 2}}})
        t.Muri.Add(New ClsElemTerra With {.Z = 2})
        t.Muri(0).FromPar(New ClsPareteIris With {.materiali = New List(Of ClsMateriale) From {New ClsMateriale With {.Spess = 0.3, .Lambda = 1}}})
        ' a mano: B' = 100 / 20 = 5; dt = 0,1 + 2 (0,17 + 0,05 + 0,04) = 0,62; dw = 2 (0,13 + 0,3 + 0,04) = 0,94
        Assert.Equal(5, t.B, 6)
        Assert.Equal(0.62, t.Pavimento.D, 6)
        Assert.Equal(0.94, t.Muri(0).D, 6)
        ' pavimento interrato a z = 2: 2λ/(πB' + dt + z/2) ln(πB'/(dt + z/2) + 1)
        Assert.Equal(0.54707, t.Ubf, 4)
        ' parete: 2λ/(πz) (1 + 0,5 dt/(dt + z)) ln(z/dw + 1)
        Assert.Equal(0.81182, t.Ubw, 4)
    End Sub

    <Fact>
    Public Sub CondizioniAlContornoSalvateERilette()
        NuovoProgetto(False)
        Dim cli As New ClsClimaPonte With {.IndMese = 1, .Test = -5, .UrEst = 0.9, .Bdefault = 0}
        cli.Bint = {0, 1, 2, -2}
        cli.Temper(2) = 20
        cli.Btr(1) = 0.8
        Using cnn As New SQLiteConnection("Data Source=:memory:")
            cnn.Open()
            cli.Salva(cnn, 7)
            Dim letto As New ClsClimaPonte
            letto.ApriCondCont(cnn, 7)
            Assert.Equal(cli.Bint, letto.Bint)
            Assert.Equal(cli.Btr, letto.Btr)
            Assert.Equal(-5, letto.Test)
            Assert.Equal(0, letto.Bdefault)
            ' 20 °C e 65 %: p = 1519,0 Pa; rugiada di p / 0,8 = 16,689 °C e di p = 13,224 °C
            letto.CalcTsiMin(2)
            Assert.Equal(16.689, letto.TemperSupMin80, 2)
            Assert.Equal(13.224, letto.TemperSupMin100, 2)
        End Using
    End Sub

    <Fact>
    Public Sub PonteControterraConTerreno()
        NuovoProgetto()
        Dim pon = DirectCast(Iris.modIris.NuovoPonte("GF", 0), Iris.ClsPonteA)
        ' calcestruzzo armato dell'archivio (UNI EN ISO 10456: λ 2,3, μ 130) in ogni strato e nel nodo
        Dim mats = {pon.ParInf, pon.ParSup, pon.SolDx, pon.SolSx}.SelectMany(Function(p) p.materiali).Concat(pon.nodo.mat.SelectMany(Function(r) r))
        For Each m In mats
            m.Lambda = 2.3 : m.Mu = 130
        Next
        ' pavimento di 100 m² e 40 m di perimetro, come li scrive FrmDefPonte
        pon.TempDefault()
        pon.DefCondInt() : pon.CalcLungh() : pon.DefRs()
        pon.Terreno.Pavimento.Area = 100
        pon.Terreno.Muri(1).P = 40
        pon.Terreno.CalcLs()
        Assert.Equal({-1, -1, -1}, pon.VerificaPonte)
        pon.Calcola()
        ' lato del pavimento: Ubf di UNI EN ISO 13370 dagli strati del solaio (0,1 + 0,3 + 0,1 m):
        ' B' = 100 / 20 = 5, dt = 0,5 + 2 (0,17 + 0,5 / 2,3 + 0,04) = 1,3548, Ubf = 4 / (5π + dt) ln(5π / dt + 1)
        Dim fl = pon.FlInt1
        Dim dt = pon.cli.Temper(2) - pon.cli.Test
        Assert.Equal(0.59387, fl.U, 4)
        Assert.Equal(fl.Flusso / dt - fl.Area * pon.Terreno.Ubf * fl.mBtr, fl.Psi, 9)
        Assert.Equal(fl.Psi + pon.FlInt2.Psi, pon.PsiInt, 9)
    End Sub

    <Fact>
    Public Sub FrmClimaIntNeiTreModi()
        Dim prog = NuovoProgetto()
        Using frm As New Iris.FrmClimaInt
            ' figlia della finestra principale (modCom.Inizializza), che l'attiva
            frm.MdiParent.Show()
            frm.Show()
            Application.DoEvents()
            Dim grd = DirectCast(frm.Controls.Find("grdFattTemp", True).Single, DataGridView)
            Dim mese80 = frm.Controls.Find("lblMese80", True).Single
            ' gennaio (θe 1,7 °C): Δp = pi - pe dalla riga della tabella
            Dim dp = Function() CDbl(grd.Rows(0).Cells(5).Value) - CDbl(grd.Rows(0).Cells(1).Value)
            ' condizioni costanti 20 °C e 65 %: pi = 0,65 psat(20) = 1519 Pa, θsm = 16,7 °C
            frm._optDati_1.Checked = True
            Assert.Equal(1, prog.CondInt.TipoCalcSup)
            Assert.Equal("1519", grd.Rows(0).Cells(5).Value)
            Assert.Equal("16.7", grd.Rows(0).Cells(9).Value)
            Assert.Equal("gennaio", mese80.Text)
            ' 0,3 kg/h in 150 m³ con n = 0,5: Δp = 1,1 x 0,3 / 75 x 461,5 x (10,85 + 273,15) = 577 Pa
            frm._optDati_2.Checked = True
            frm.txtProdVap.Text = "0.3"
            frm.txtVolume.Text = "150"
            Assert.Equal(2, prog.CondInt.TipoCalcSup)
            Assert.Equal(577, dp(), 0)
            ' condizioni di legge, classe 3: Δp = 1,1 x 810 x (20 - 1,7) / 20 = 815 Pa
            frm.cmdStandard.PerformClick()
            Assert.Equal(0, prog.CondInt.TipoCalcSup)
            Assert.Equal(815, dp(), 0)
            frm.MdiParent.Hide()
        End Using
    End Sub
End Class

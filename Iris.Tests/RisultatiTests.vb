Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Risultati di un ponte calcolato nella finestra FrmRis
''' </summary>
Public Class RisultatiTests

    ''' <summary>
    ''' All'apertura si vede la mappa delle temperature; sulla scheda delle temperature superficiali
    ''' ogni ambiente spuntato ha la sua linea, dalle temperature calcolate, e togliendo la spunta
    ''' la linea sparisce
    ''' </summary>
    <Fact>
    Public Sub TemperatureSuperficialiPerAmbiente()
        Dim pon = PontiTests.Calcolato("Ca", 5)
        Using f As New Iris.FrmRis With {.ponte = pon}
            f.MdiParent.Show()
            f.Show()
            Application.DoEvents()
            Assert.NotNull(CType(f.Controls.Find("PicTemp", True).Single, PictureBox).Image)
            CType(f.Controls.Find("tabGraf", True).Single, TabControl).SelectedIndex = 5
            Dim grd = CType(f.Controls.Find("GrdTempSup", True).Single, DataGridView)
            Dim chr = CType(f.Controls.Find("ChrTempSup", True).Single, Chart)
            Dim attivi = Enumerable.Range(0, 4).Where(Function(i) pon.cli.Bint(i) >= 0).ToList
            Assert.Empty(chr.Series)
            attivi.ForEach(Sub(i) Spunta(grd, 3, i))
            Assert.Equal(attivi.Select(Function(i) $"serieTsup{i}"), chr.Series.Where(Function(s) s.Enabled).Select(Function(s) s.Name))
            Assert.Equal(pon.TempSup(attivi(1)), chr.Series(1).Points.Select(Function(p) p.YValues(0)))
            Spunta(grd, 3, attivi(0))
            Assert.Equal(attivi.Skip(1).Select(Function(i) $"serieTsup{i}"), chr.Series.Select(Function(s) s.Name))
        End Using
    End Sub
End Class

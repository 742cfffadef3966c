''' <summary>
''' Trasmittanze limite del progetto secondo il DM 26/06/2015 (Appendici A e B) e le detrazioni fiscali
''' </summary>
Public Class ProgTests

    Private Shared Function Progetto(tipo As ClsProg.TipoIntervento, priv As Byte, periodo As Byte) As Iris.ClsProgIris
        Dim p = NuovoProgetto()
        p.TipoInterv = tipo : p.DestUsoIsPriv = priv : p.AnnoLim = periodo
        Return p
    End Function

    ''' <summary>
    ''' Zona E, edificio privato, titolo dal 2021: coperture, pareti e pavimenti
    ''' </summary>
    <Fact>
    Public Sub LimitiZonaEDal2021()
        Dim p = Progetto(ClsProg.TipoIntervento.Ristrutt2, 1, 1)
        Assert.False(p.Brif)
        Assert.True(p.Bdetrlim)
        ' Appendice A (2019/2021), Appendice B (2021), DM 06/08/2020 Allegato E
        Assert.Equal({0.22, 0.26, 0.26}, {p.Urif(0), p.Urif(1), p.Urif(2)})
        Assert.Equal({0.24, 0.28, 0.29}, {p.Ulim(0), p.Ulim(1), p.Ulim(2)})
        Assert.Equal({0.2, 0.23, 0.25}, {p.Udetr(0), p.Udetr(1), p.Udetr(2)})
    End Sub

    ''' <summary>
    ''' Dati dell'edificio aperti nella finestra principale: la form tiene l'ambito del progetto
    ''' e ne mostra i limiti (zona E, Appendice B dal 2021)
    ''' </summary>
    <Fact>
    Public Sub DatiEdificioNellaFinestra()
        it.zenvozo.base.My.MySettings.Default.BShow = False
        Dim p = Progetto(ClsProg.TipoIntervento.Riqualif, 1, 1)
        Using main As New Form With {.IsMdiContainer = True}, f As New Iris.FrmDatiEdif With {.MdiParent = main}
            main.Show()
            f.Show()
            Assert.Equal(ClsProg.TipoIntervento.Riqualif, CType(p.TipoInterv, ClsProg.TipoIntervento))
            Dim grd = CType(f.Controls.Find("GrdUlim", True)(0), DataGridView)
            Assert.Equal({0.24, 0.28, 0.29}, {CDbl(grd(0, 1).Value), CDbl(grd(1, 1).Value), CDbl(grd(2, 1).Value)})
        End Using
    End Sub
End Class

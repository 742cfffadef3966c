''' <summary>
''' Cassonetti del calcolo analitico (FrmArch): FrmNuovoCass apre il modello scelto di DATI\iris.mdb
''' </summary>
Public Class CassonettiTests

    <Fact>
    Public Sub ModelloIsolatoApertoECalcolato()
        NuovoProgetto()
        Using frm As New Iris.FrmNuovoCass
            frm.cass = New Iris.ClsPonteSB("SB", 1)
            frm.Show()
            CType(frm.Controls.Find("RbtSB2", True).Single, RadioButton).Checked = True
            CType(frm.Controls.Find("BtnOK", True).Single, Button).PerformClick()
            With frm.cass
                Assert.Equal("SB2", .Descr)
                ' l'attacco del telaio di 60 mm che FrmDefPonte chiede prima del calcolo
                Assert.Equal(0.06, .SpessTel, 6)
                Assert.Single(.Cavita)
                .Calcola()
                Assert.InRange(.Um, 0.5, 1.0)
            End With
        End Using
    End Sub
End Class

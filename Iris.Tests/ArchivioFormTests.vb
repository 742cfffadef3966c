Imports System.Data.SQLite

''' <summary>
''' Le finestre dell'archivio utente e dell'importazione, dalle chiamate del programma.
''' </summary>
Public Class ArchivioFormTests

    ''' <summary> Spunta la riga con la descrizione data e preme il pulsante col testo dato </summary>
    Private Shared Sub Scegli(frm As Form, descr As String, pulsante As String)
        frm.Show()
        Dim grd = frm.Controls.OfType(Of DataGridView).Single
        grd.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(1).Value.ToString = descr).Cells(0).Value = True
        frm.Controls.OfType(Of Button).Single(Function(b) b.Text = pulsante).PerformClick()
    End Sub

    <Fact>
    Public Sub PonteSalvatoInArchivioRiapertoDaFrmApriPon()
        ZenvozoIO.ImpostaDB()
        Iris.modIris.Prog = New Iris.ClsProgIris
        Dim descr = "Balcone " & Guid.NewGuid.ToString("N")
        Dim pon = Iris.modIris.NuovoPonte("B", 0)
        pon.Descr = descr
        Dim s As ZenvozoIO.Salva = ZenvozoIO.Salva.nulla
        pon.Salva(ZenvozoIO.connUte, s)

        Dim aperti As New List(Of ClsInvolucro)
        Using frm As New FrmApriPon
            frm.CboCat.Enabled = False
            frm.CallNewPonte = Function(cat As String) Iris.modIris.NuovoPonte(cat, 0)
            frm.CallAddPonte = Sub(p As ClsInvolucro) aperti.Add(p)
            Scegli(frm, descr, "Aggiungi al progetto")
        End Using

        Dim letto = Assert.IsType(Of Iris.ClsPonteB)(aperti.Single)
        Assert.Equal(descr, letto.Descr)
        Assert.Equal("B", letto.Cat)
    End Sub

    <Fact>
    Public Sub FinestraImportataDaFileApollo()
        Iris.modIris.Prog = New Iris.ClsProgIris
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
                frm.cmd = New SQLiteCommand("", cn)
                frm.CallAddItem = Sub(x) importate.Add(x)
                Scegli(frm, "Finestra in legno", "Importa")
            End Using

            Dim fin = Assert.IsType(Of Iris.ClsFinestraIris)(importate.Single)
            Assert.Equal("Finestra in legno", fin.Descr)
            Assert.Equal(1.4, fin.U)
            Assert.Equal(0.068, fin.Spess)
        End Using
    End Sub

End Class

Imports System.Data.SQLite
Imports System.Reflection
Imports Iris

Public Class UtilTests

    <Fact>
    Public Sub NumeroConVirgolaLettoDaFrmFinestra()
        modIris.Prog = New ClsProgIris
        ' FrmFinestra è Friend: la si crea e se ne chiamano i gestori per riflessione
        Dim tipo = GetType(ClsProgIris).Assembly.GetType("Iris.FrmFinestra")
        Dim fin As New ClsFinestra
        Using frm As Form = CType(Activator.CreateInstance(tipo), Form)
            tipo.GetField("finestra").SetValue(frm, fin)
            Dim txt = frm.Controls.Find("TxtUw", True)(0)
            Dim lettera As New KeyPressEventArgs("a"c), virgola As New KeyPressEventArgs(","c)
            For Each e In {lettera, virgola}
                tipo.GetMethod("Txt_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {txt, e})
            Next
            Assert.Equal(ChrW(0), lettera.KeyChar)
            Assert.Equal(","c, virgola.KeyChar)
            txt.Text = "1,35"
            tipo.GetMethod("TxtUw_KeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {txt, New KeyEventArgs(Keys.D5)})
            Assert.Equal(1.35, fin.U, 10)
            Assert.Equal(ZenvozoGraf.colIris, frm.Controls.Find("btnOK", True)(0).BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub PareteConNomeDoppioRinominata()
        Dim prog As New ClsProgIris
        For i = 1 To 3
            prog.ParProg.Add(New ClsPareteIris With {.Descr = "Muro"})
        Next
        Assert.Equal({"Muro", "Muro (1)", "Muro (2)"}, prog.ParProg.Select(Function(p) p.Descr))
    End Sub

    <Fact>
    Public Sub PressioneDiSaturazioneSuAcquaEGhiaccio()
        ' Valori tabulati: 2337 Pa a 20 °C, 610,5 Pa a 0 °C, 259,9 Pa a -10 °C sul ghiaccio (286 sull'acqua)
        Assert.InRange(ZenvozoUtil.PressSat(20, 0), 2336, 2338)
        Assert.Equal(610.5, ZenvozoUtil.PressSat(0, 0), 1)
        Assert.InRange(ZenvozoUtil.PressSat(-10, 0), 259, 260.5)
    End Sub

    <Fact>
    Public Sub MaterialiPerNormaEPerUtente()
        Dim conn0 = ZenvozoIO.conn, connUte0 = ZenvozoIO.connUte
        Dim archivio = Path.GetTempFileName
        Try
            ZenvozoIO.conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & archivio)
            ZenvozoIO.connUte = New SQLiteConnection("Data Source=:memory:")
            For Each c As IDbConnection In {ZenvozoIO.conn, ZenvozoIO.connUte}
                c.Open()
                Dim cmd = c.CreateCommand
                cmd.CommandText = "CREATE TABLE materiali (ID INTEGER, descr TEXT, cat TEXT, azienda TEXT, norma TEXT, lambda REAL);" &
                    "INSERT INTO materiali VALUES (1,'Lana di roccia','ISO','','10456',0.035),(2,'Polistirene espanso','ISO','UTE','10456',0.036)," &
                    "(3,'Lana di vetro','ISO','Ditta','10351p2',0.04),(4,'Lana di legno','CLS','','10456',0.09);"
                cmd.ExecuteNonQuery()
            Next
            Dim grd As New DataGridView
            grd.Columns.Add("colDescr", "")
            ZenvozoForm.CaricaMateriali(grd, "ISO", "", "10456", "lana", 0)
            Assert.Equal({"Lana di roccia"}, CType(grd.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("descr").ToString))
            ZenvozoForm.CaricaMateriali(grd, "ISO", "", "ute", "", 0)
            Assert.Equal({"Lana di roccia", "Polistirene espanso"}, CType(grd.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("descr").ToString))
            Assert.Equal("descr", grd.Columns(0).DataPropertyName)
        Finally
            ZenvozoIO.conn.Close() : ZenvozoIO.connUte.Close()
            ZenvozoIO.conn = conn0 : ZenvozoIO.connUte = connUte0
            File.Delete(archivio)
        End Try
    End Sub
End Class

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
            ' The public field finestra gets fin, the object whose U the typed text must end up
            ' in.
            tipo.GetField("finestra").SetValue(frm, fin)
            Dim txt = frm.Controls.Find("TxtUw", True)(0)
            Dim lettera As New KeyPressEventArgs("a"c), virgola As New KeyPressEventArgs(","c)
            ' Each key goes through Txt_KeyPress, which rejects a key by setting its KeyChar to
            ' ChrW(0), as asserted for "a", and keeps the comma.
            For Each e In {lettera, virgola}
                tipo.GetMethod("Txt_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {txt, e})
            Next
            Assert.Equal(ChrW(0), lettera.KeyChar)
            Assert.Equal(","c, virgola.KeyChar)
            txt.Text = "1,35"
            ' TxtUw_KeyUp reads "1,35" from the box, and fin.U must come out 1.35 to ten decimals,
            ' so the comma is taken as the decimal separator.
            tipo.GetMethod("TxtUw_KeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {txt, New KeyEventArgs(Keys.D5)})
            Assert.Equal(1.35, fin.U, 10)
        End Using
    End Sub

    <Fact>
    Public Sub PareteConNomeDoppioRinominata()
        Dim prog As New ClsProgIris
        For i = 1 To 3
            prog.ParProg.Add(New ClsPareteIris With {.Descr = "Muro"})
        Next
        ' A repeated name gets a numbered suffix. The first "Muro" keeps its name, and the next
        ' two become "Muro (1)" and "Muro (2)".
        Assert.Equal({"Muro", "Muro (1)", "Muro (2)"}, prog.ParProg.Select(Function(p) p.Descr))
    End Sub
End Class

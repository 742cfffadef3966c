''' <summary>
''' Importa elementi dal file di un altro programma: item.LoadDgv elenca nella griglia le righe
''' lette con cmd, item.Importa crea gli elementi delle righe spuntate e ognuno passa a CallAddItem.
''' </summary>
Public Class FrmImporta

    ''' <summary> Elemento del tipo da importare: fornisce LoadDgv e Importa </summary>
    Public item As ClsInvolucro
    ''' <summary> Comando sulla connessione aperta al file da importare </summary>
    Public cmd As IDbCommand
    Public CallAddItem As Action(Of ClsInvolucro)

    Private Sub FrmImporta_Load(sender As Object, e As EventArgs) Handles Me.Load
        ZenvozoIO.Prog.ColForm(Me)
        item.LoadDgv(cmd, GrdImp)
    End Sub

    Private Sub BtnImporta_Click(sender As Object, e As EventArgs) Handles btnImporta.Click
        ' La spunta in modifica passa alla tabella solo a fine modifica della cella.
        GrdImp.EndEdit()
        For Each el In item.Importa(GrdImp)
            CallAddItem(el)
        Next
        Me.DialogResult = DialogResult.OK
    End Sub

End Class

Imports System.Data.SQLite
''' <summary>
''' Apre i ponti termici salvati nell'archivio utente (tabella ponti) o, con cat = "SB", i
''' cassonetti. Ogni ponte scelto è creato da CallNewPonte con la sua categoria, aperto
''' dall'archivio e passato a CallAddPonte.
''' </summary>
Public Class FrmApriPon

    ''' <summary> Categoria elencata; vuota elenca tutti i ponti tranne i cassonetti </summary>
    Public cat As String = ""
    Public CallNewPonte As Func(Of String, ClsInvolucro)
    Public CallAddPonte As Action(Of ClsInvolucro)

    Protected Overrides Sub OnLoad(e As EventArgs)
        CboCat.Items.Add("Tutte le categorie")
        For Each kv In ZenvozoStringhe.categoriePonti
            CboCat.Items.Add($"{kv.Key} - {kv.Value.Item1}")
        Next
        CboCat.SelectedIndex = ZenvozoStringhe.categoriePonti.Keys.ToList.IndexOf(cat) + 1
        MyBase.OnLoad(e)
    End Sub

    Private Sub CboCat_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboCat.SelectionChangeCommitted
        cat = If(CboCat.SelectedIndex > 0, ZenvozoStringhe.categoriePonti.Keys(CboCat.SelectedIndex - 1), "")
        Carica()
    End Sub

    Protected Overrides Function ComandoElenco() As SQLiteCommand
        Dim cmd As New SQLiteCommand("", ZenvozoIO.connUte)
        If cat = "" Then
            cmd.CommandText = "SELECT * FROM ponti WHERE cat<>@cat ORDER BY descr"
            cmd.Parameters.AddWithValue("@cat", "SB")
        Else
            cmd.CommandText = "SELECT * FROM ponti WHERE cat=@cat ORDER BY descr"
            cmd.Parameters.AddWithValue("@cat", cat)
        End If
        Return cmd
    End Function

    Protected Overrides Function NuovoElemento(dr As DataRow) As ClsInvolucro
        Return CallNewPonte(dr("cat").ToString)
    End Function

    Protected Overrides Sub AggiungiElemento(el As ClsInvolucro)
        CallAddPonte(el)
    End Sub

End Class

Imports System.Data.SQLite
''' <summary>
''' Apre i serramenti salvati nell'archivio utente (tabella finestre): ognuno è creato da
''' CallNewFinestra e aperto dall'archivio; con btnApriMany passa a CallAddFinestra, con btnApri1
''' torna in Tag.
''' </summary>
Public Class FrmApriFin

    Public CallNewFinestra As Func(Of ClsInvolucro)
    Public CallAddFinestra As Action(Of ClsInvolucro)

    Protected Overrides Function ComandoElenco() As SQLiteCommand
        Return New SQLiteCommand("SELECT * FROM finestre ORDER BY descr", ZenvozoIO.connUte)
    End Function

    Protected Overrides Function NuovoElemento(dr As DataRow) As ClsInvolucro
        Return CallNewFinestra()
    End Function

    Protected Overrides Sub AggiungiElemento(el As ClsInvolucro)
        CallAddFinestra(el)
    End Sub

End Class

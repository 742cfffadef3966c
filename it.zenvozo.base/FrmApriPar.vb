Imports System.Data.SQLite
''' <summary>
''' Apre le strutture opache salvate nell'archivio utente (tabella pareti): ognuna è creata da
''' CallNewParete e aperta dall'archivio; con btnApriMany passa a CallAddParete, con btnApri1
''' torna in Tag.
''' </summary>
Public Class FrmApriPar

    Public CallNewParete As Func(Of ClsPareteIris)
    Public CallAddParete As Action(Of ClsPareteIris)

    Protected Overrides Function ComandoElenco() As SQLiteCommand
        Return New SQLiteCommand("SELECT * FROM pareti ORDER BY descr", ZenvozoIO.connUte)
    End Function

    Protected Overrides Function NuovoElemento(dr As DataRow) As ClsInvolucro
        Return CallNewParete()
    End Function

    Protected Overrides Sub AggiungiElemento(el As ClsInvolucro)
        CallAddParete(el)
    End Sub

End Class

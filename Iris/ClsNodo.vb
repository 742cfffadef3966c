' Holds a grid of ClsMateriale cells as a list of rows (M), each with N cells, and every resize or
' insert keeps the rows the same length. Apri rebuilds the grid from sizes read from a data
' reader, Salva stores only the sizes in the ponti table, and the other members reshape it in
' place. Most members read mat(0), so they need at least one row.
Imports it.zenvozo.base
Public Class ClsNodo
	Public mat As New List(Of List(Of ClsMateriale))
	Public Function Clone() As ClsNodo
		Dim newNodo As New ClsNodo
		For i As Integer = 0 To mat.Count - 1
			newNodo.mat.Add(New List(Of ClsMateriale))
			' The width comes from the first row, which works because all rows are equally long.
			For j As Integer = 0 To mat(0).Count - 1
				newNodo.mat(i).Add(mat(i)(j).Clone)
			Next
		Next
		Return newNodo
	End Function
	Sub Apri(ByVal dr As IDataReader)
		Dim n As Integer, m As Integer
		n = dr("n") : m = dr("m")
		Dim Aaddm As Integer, Aadd1m As Integer, Aaddn As Integer, Aadd1n As Integer
		' If a field is missing, the read throws and is skipped: fields read before it keep their
		' values, and the rest stay 0.
		Try
			Aaddm = dr("mAdd") : Aaddn = dr("nAdd")
			Aadd1m = dr("mAdd1") : Aadd1n = dr("nAdd1")
		Catch ex As Exception

		End Try
		' Example: n=3, nAdd=1 and nAdd1=2 give 6 columns.
		n += Aadd1n + Aaddn : m += Aadd1m + Aaddm
		' Old cells are discarded and every cell becomes a new material.
		mat = New List(Of List(Of ClsMateriale))
		For i As Integer = 0 To m - 1
			mat.Add(New List(Of ClsMateriale))
			For j As Integer = 0 To n - 1
				mat(i).Add(New ClsMateriale)
			Next
		Next
	End Sub
	Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer)
		Dim cmd As New OleDbCommand("", cnn)
		' Only the sizes are stored here, not the cells.
		cmd.CommandText = String.Format("UPDATE ponti SET m={0}, n={1} WHERE ID={2}", mat.Count, mat(0).Count, ID)
		cmd.ExecuteNonQuery()
	End Sub
	Sub Salva(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
		Dim cmd As New SQLite.SQLiteCommand("", cnn)
		cmd.CommandText = "UPDATE ponti SET m=" & mat.Count & ", n=" & mat(0).Count & " WHERE ID=" & ID
		cmd.ExecuteNonQuery()
	End Sub
	Public Property M() As Integer
		Get
			Return mat.Count
		End Get
		Set(ByVal value As Integer)
			Dim oldValore As Integer = mat.Count
			' Setting the current value falls to Case Else, whose loop runs zero times.
			Select Case value
				Case Is > oldValore
					'add rows
					For i As Integer = oldValore To value - 1
						mat.Add(New List(Of ClsMateriale))
						For j As Integer = 0 To mat(0).Count - 1
							mat(i).Add(New ClsMateriale)
						Next
					Next
				Case Else
					'remove rows
					For i As Integer = oldValore - 1 To value Step -1
						mat.RemoveAt(i)
					Next
			End Select
		End Set
	End Property
	Public Property N() As Integer
		Get
			Return mat(0).Count
		End Get
		Set(ByVal value As Integer)
			Dim oldValore As Integer = mat(0).Count
			Select Case value
				Case Is > oldValore
					'add colonne
					For i As Integer = 0 To mat.Count - 1
						For j As Integer = oldValore To value - 1
							mat(i).Add(New ClsMateriale)
						Next
					Next
				Case Else
					'remove colonne
					For i As Integer = 0 To mat.Count - 1
						For j As Integer = oldValore - 1 To value Step -1
							mat(i).RemoveAt(j)
						Next
					Next
			End Select
		End Set
	End Property
	Public Sub InsRiga(ByVal Index As Integer, ByVal Bfill As Byte)
		' The width is read before inserting, because inserting at 0 would make mat(0) the new
		' empty row.
		Dim nCol As Integer = If(mat.Count > 0, mat(0).Count, 0)
		If Index >= mat.Count Then Index = mat.Count : mat.Add(New List(Of ClsMateriale)) Else mat.Insert(Index, New List(Of ClsMateriale))
		' Bfill=1 copies the row above; at index 0 the row gets new materials.
		If Index > 0 AndAlso Bfill = 1 Then
			For i As Integer = 0 To nCol - 1
				mat(Index).Add(mat(Index - 1)(i).Clone)
			Next
		Else
			For i As Integer = 0 To nCol - 1
				mat(Index).Add(New ClsMateriale)
			Next
		End If
	End Sub
	Public Sub InsColonna(ByVal Index As Integer, ByVal Bfill As Byte)
		If Index >= mat(0).Count Then
			Index = mat(0).Count
			For i As Integer = 0 To mat.Count - 1
				mat(i).Add(New ClsMateriale)
			Next
		Else
			For i As Integer = 0 To mat.Count - 1
				mat(i).Insert(Index, New ClsMateriale)
			Next
		End If
		' New cells are replaced by clones of the left neighbour, and an appended column has Index
		' clamped to the last position.
		If Index > 0 AndAlso Bfill = 1 Then
			For i As Integer = 0 To mat.Count - 1
				mat(i)(Index) = mat(i)(Index - 1).Clone
			Next
		End If
	End Sub
	Public Sub DeleteCol(ByVal Index As Integer)
		' An Index outside a row makes RemoveAt throw.
		mat.ForEach(Sub(riga) riga.RemoveAt(Index))
	End Sub
	Public Sub DeleteRow(ByVal Index As Integer)
		mat.RemoveAt(Index)
	End Sub

End Class

' Loads a ClsPonte by ID from an OleDb or SQLite database. It reads the main row from ponti, then
' the four side layer lists (mParInf, mParSup, mSolDx, mSolSx) and the node material grid from
' matPonti, then Terreno and the cavita rows, and finishes with CalcPonte(0). Each Apri overload
' pairs the sides, so a side whose Lungh is zero takes its layers from its partner. The SQLite
' Apri hands rows with positive added counts to ApriV5, which rebuilds the layer lists and
' reorders the node grid. Node rows are written straight into nodo.mat, so the grid must already
' have its size before ApriMat(…, "nodo", …) runs.
Imports it.zenvozo.base
Imports System.Data.OleDb
Imports System.Data.SQLite

Partial Public MustInherit Class ClsPonte
	Inherits ClsInvolucro

	''' <summary>
	''' Splits node rows (bSol = 1) or columns (any other bSol) so that each cumulative position in
	''' sp(1..) that falls inside a layer of par becomes a boundary. Example: layers 0.2 and 0.3
	''' with sp = {0, 0.1, 0.2, 0.5} insert one row at index 1, and M is then raised to at least 3.
	''' </summary>
	Private Sub DividiNodo(ByRef nd As ClsNodo, ByRef sp() As Double,
						ByRef par As ClsPareteIris, bSol As Byte)
		Dim j As Integer = 0, i As Integer = 1, tot As Double, sm As Double

		tot = sp(1) : sm = par.materiali(0).Spess
		While j < par.materiali.Count
			' The 1e-7 tolerance keeps a position equal to the layer end, such as 0.2 against 0.2,
			' from causing a split.
			While tot < sm - 0.0000001
				i += 1 : If i >= sp.Length Then Exit While
				If bSol = 1 Then nd.InsRiga(i - 1, 1) Else nd.InsColonna(i - 1, 1)
				tot = sp(i)
			End While
			i += 1 : j += 1
			' Stops when the layers run out or sp has no more positions; any later layers add no
			' splits.
			If j = par.materiali.Count Or i >= sp.Length Then Exit While
			tot = sp(i) : sm += par.materiali(j).Spess
		End While
		' Raises the count to sp.Length - 1 but never lowers it, so a node with more divisions
		' keeps them.
		If bSol = 1 Then
			If nd.M < sp.Length - 1 Then nd.M = sp.Length - 1
		Else
			If nd.N < sp.Length - 1 Then nd.N = sp.Length - 1
		End If

	End Sub
	''' <summary>
	''' Cuts the layers of p at the cumulative positions in sp and then appends plain materials for
	''' any remaining positive gaps in sp. Example: layers 0.3 and 0.2 with sp = {0, 0.1, 0.3, 0.5}
	''' give 0.1, 0.2, 0.2.
	''' </summary>
	Private Sub DividiPar(ByRef sp() As Double, ByRef p As ClsPareteIris)
		Dim j, i As Integer, tot, sm, min As Double

		' Zero-thickness layers are dropped first, from the end backwards, so that RemoveAt does
		' not shift indices still to be visited.
		For x As Integer = p.materiali.Count - 1 To 0 Step -1
			If p.materiali(x).Spess = 0 Then p.materiali.RemoveAt(x)
		Next
		j = 0 : i = 1
		tot = p.materiali(0).Spess : sm = 0 : min = 0.00000001
		While tot <= p.Spess
			While tot > sp(i) + min
				' Splits only when sp(i) lies strictly past the previous boundary sm. The first
				' part keeps sp(i) - sm, and a clone holding the rest tot - sp(i) is inserted
				' right after it.
				If sp(i) > sm + min Then
					Dim m As ClsMateriale = p.materiali(j).Clone
					m.Spess = tot - sp(i)
					p.materiali(j).Spess = sp(i) - sm : sm += p.materiali(j).Spess
					j += 1 : p.materiali.Insert(j, m)
				End If
				i += 1
			End While
			i += 1 : j += 1
			sm = tot
			If j = p.materiali.Count Then Exit While
			tot += p.materiali(j).Spess
		End While
		' From here j is used as an index into sp. Each later positive step sp(j+1) - sp(j)
		' becomes a new default material.
		While j < sp.GetLength(0) - 1
			If sp(j + 1) - sp(j) > 0 Then
				Dim m As New ClsMateriale With {.Spess = sp(j + 1) - sp(j)}
				p.materiali.Add(m)
			End If
			j += 1
		End While


	End Sub
	''' <summary>
	''' With OleDb, a failed main query returns silently. Errors raised by CalcPonte are swallowed,
	''' so the object stays loaded even if the calculation fails.
	''' </summary>
	Public Overrides Sub Apri(cnn As OleDbConnection, ID As Integer)
		Dim cmd As New OleDbCommand(String.Format("SELECT * FROM ponti " &
												  "WHERE ID={0}", ID), cnn)
		Dim rs As OleDbDataReader

		Try
			rs = cmd.ExecuteReader
		Catch ex As Exception
			Exit Sub
		End Try
		If rs.HasRows Then
			rs.Read() : Apri(rs)
		End If
		rs.Close()

		cli.ApriCondCont(cnn, ID) : DefRs()
		' A side is read from matPonti when it has length or when its partner has none. A
		' zero-length side whose partner has length is skipped here and then copied from the
		' partner with CloneSpess.
		If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then ApriMat(cnn, "par", ID)
		If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then ApriMat(cnn, "sol", ID)
		' The Else runs only when mParSup has no length and mParInf has some. mParSup then takes
		' mParInf's layers instead of its own stored records.
		If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then ApriMat(cnn, "par2", ID) Else mParSup = mParInf.CloneSpess
		If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then ApriMat(cnn, "sol2", ID) Else mSolSx = mSolDx.CloneSpess
		' The reverse case: mParInf was not loaded above, so it now copies mParSup.
		If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then mParInf = mParSup.CloneSpess
		If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then mSolDx = mSolSx.CloneSpess

		ApriMat(cnn, "nodo", ID) : Terreno.Apri(cnn, ID, 0)
		ApriCav(cnn, ID)
		Try
			CalcPonte(0)
		Catch

		End Try

	End Sub
	''' <summary>
	''' Appends each cavita row, in nr order, to Cavita without clearing it first. A failed query
	''' leaves Cavita unchanged.
	''' </summary>
	Protected Sub ApriCav(cnn As OleDbConnection, ID As Integer)
		Dim cmd As New OleDbCommand(String.Format("SELECT * FROM cavita " &
												  "WHERE ID={0} ORDER BY nr", ID), cnn)
		Dim rs As OleDbDataReader
		Dim c As ClsCavita

		Try
			rs = cmd.ExecuteReader
		Catch ex As Exception
			Exit Sub
		End Try
		While rs.Read
			c = New ClsCavita
			c.Apri(rs) : Cavita.Add(c)
		End While
		rs.Close()

	End Sub
	Protected Sub ApriCav(cnn As SQLiteConnection, ID As Integer)
		Dim cmd As New SQLiteCommand(String.Format("SELECT * FROM cavita " &
												   "WHERE ID={0} ORDER BY nr", ID), cnn)
		Dim rs As SQLiteDataReader
		Dim c As ClsCavita

		Try
			rs = cmd.ExecuteReader
		Catch ex As Exception
			Exit Sub
		End Try
		While rs.Read
			c = New ClsCavita
			c.Apri(rs) : Cavita.Add(c)
		End While
		rs.Close()

	End Sub
	''' <summary>
	''' Unlike the OleDb version, errors from CalcPonte are not caught here. Zero-length copies use
	''' Clone and then set Lungh to 0, instead of using CloneSpess.
	''' </summary>
	Public Overrides Sub Apri(cnn As SQLiteConnection, ID As Integer)
		Dim cmd As SQLiteCommand = New SQLiteCommand(
			String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
		Dim rs As SQLiteDataReader

		Try
			rs = cmd.ExecuteReader
		Catch ex As Exception
			Exit Sub
		End Try
		If rs.HasRows Then
			rs.Read()
			Try
				' When the row lacks any of the four add columns, the exception is caught and
				' loading continues in the older layout through Apri(rs).
				Dim nAdd As Integer = CInt(rs("nAdd")) + CInt(rs("mAdd")) + CInt(rs("nAdd1")) + CInt(rs("mAdd1"))
				' The reader is closed before the hand-off, because ApriV5 opens its own query on
				' the same row.
				If nAdd > 0 Then rs.Close() : ApriV5(cnn, ID) : Exit Sub
			Catch ex As Exception
			End Try
			Apri(rs)
		End If
		rs.Close()
		cli.ApriCondCont(cnn, ID) : DefRs()
		If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then ApriMat(cnn, "par", ID)
		If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then ApriMat(cnn, "sol", ID)
		If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then ApriMat(cnn, "par2", ID) Else mParSup = mParInf.Clone : mParSup.Lungh = 0
		If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then ApriMat(cnn, "sol2", ID) Else mSolSx = mSolDx.Clone : mSolSx.Lungh = 0
		If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then mParInf = mParSup.Clone : mParInf.Lungh = 0
		If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then mSolDx = mSolSx.Clone : mSolDx.Lungh = 0

		ApriMat(cnn, "nodo", ID)
		' Pads both horizontal sides with empty materials until mParInf has nodo.N entries. The
		' shortfall is measured on mParInf only, and the vertical sides are padded the same way
		' against nodo.M.
		If mParInf.materiali.Count < nodo.N Then
			Dim r = mParInf.materiali.Count : Dim cr As Integer = nodo.N - r
			For i As Integer = 1 To cr
				mParInf.materiali.Add(New ClsMateriale)
				mParSup.materiali.Add(New ClsMateriale)
			Next
		End If
		If mSolDx.materiali.Count < nodo.M Then
			Dim r = mSolDx.materiali.Count : Dim cr As Integer = nodo.M - r
			For i As Integer = 1 To cr
				mSolDx.materiali.Add(New ClsMateriale)
				mSolSx.materiali.Add(New ClsMateriale)
			Next
		End If
		Terreno.Apri(cnn, ID)
		ApriCav(cnn, ID) : CalcPonte(0)

	End Sub
	''' <summary>
	''' Node size is the base counts m and n plus the added counts mAdd, mAdd1, nAdd and nAdd1. Each
	''' optional column is read in its own Try, so a missing column leaves the current value in
	''' place.
	''' </summary>
	Public Overridable Sub ApriV5(cnn As SQLiteConnection, ID As Integer)
		Dim cmd As New SQLiteCommand(
		 		String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
		Dim rs As SQLiteDataReader
		Dim nc, nt, mdx, msx, nsu, nin As Integer

		Try
			rs = cmd.ExecuteReader
		Catch ex As Exception
			Exit Sub
		End Try
		If rs.HasRows Then
			rs.Read() : Descr = rs("descr").ToString()
			nc = rs("m") : nt = rs("n")
			Try
				mdx = rs("mAdd") : msx = rs("mAdd1") : nsu = rs("nAdd") : nin = rs("nAdd1")
			Catch ex As Exception

			End Try
			nodo.M = nc + mdx + msx : nodo.N = nt + nsu + nin
			cli.Apri(cnn, ID)
			Try
				mPsiInt = rs("PsiInt") : mPsiEst = rs("PsiEst")
			Catch ex As Exception

			End Try
			Try
				mBcond = rs("bCond") : mBmuffa = rs("bMuffa")
			Catch ex As Exception

			End Try
			Try
				mBpianta = rs("bPianta")
			Catch ex As Exception

			End Try
			Try
				Rse = rs("Rse") : RsiV = rs("RsiV")
				RsiOa = rs("RsiOa") : RsiOb = rs("RsiOb")
			Catch ex As Exception

			End Try
		End If
		rs.Close()
		DefRs()
		' All four sides are loaded unconditionally. Each pair is then padded to equal length, and
		' the partner takes the thickness of every layer from mParInf or mSolDx.
		ApriMat(cnn, "par", ID) : ApriMat(cnn, "sol", ID)
		ApriMat(cnn, "par2", ID) : ApriMat(cnn, "sol2", ID)
		If mParSup.materiali.Count < mParInf.materiali.Count Then
			Dim d As Integer = mParInf.materiali.Count - mParSup.materiali.Count
			For i As Integer = 1 To d
				mParSup.materiali.Add(New ClsMateriale)
			Next
		Else
			Dim d As Integer = mParSup.materiali.Count - mParInf.materiali.Count
			For i As Integer = 1 To d
				mParInf.materiali.Add(New ClsMateriale)
			Next
		End If
		For i As Integer = 0 To mParInf.materiali.Count - 1
			mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
		Next
		If mSolSx.materiali.Count < mSolDx.materiali.Count Then
			Dim d As Integer = mSolDx.materiali.Count - mSolSx.materiali.Count
			For i As Integer = 1 To d
				mSolSx.materiali.Add(New ClsMateriale)
			Next
		Else
			Dim d As Integer = mSolSx.materiali.Count - mSolDx.materiali.Count
			For i As Integer = 1 To d
				mSolDx.materiali.Add(New ClsMateriale)
			Next
		End If
		For i As Integer = 0 To mSolDx.materiali.Count - 1
			mSolSx.materiali(i).Spess = mSolDx.materiali(i).Spess
		Next
		' The grid is reset to empty materials so that cells without a matPonti record are not
		' left holding old data.
		For i As Integer = 0 To nodo.M - 1
			For j As Integer = 0 To nodo.N - 1
				nodo.mat(i)(j) = New ClsMateriale
			Next
		Next
		ApriMat(cnn, "nodo", ID)

		Dim mt As ClsMateriale
		' Prepends msx layers to both vertical sides, taking the thicknesses of node rows M-1,
		' M-2, … in that order, and appends mdx layers from rows nc, nc+1, ….
		For i As Integer = 0 To msx - 1
			mt = New ClsMateriale With {.Spess = nodo.mat(nodo.M - 1 - i)(0).Spess}
			mSolSx.materiali.Insert(i, mt.Clone)
			mSolDx.materiali.Insert(i, mt.Clone)
		Next
		For i As Integer = 0 To mdx - 1
			mt = New ClsMateriale With {.Spess = nodo.mat(nc + i)(0).Spess}
			mSolSx.materiali.Add(mt.Clone)
			mSolDx.materiali.Add(mt.Clone)
		Next

		' The same step for the horizontal sides: nin layers come from columns N-1 downward and
		' are placed at the front, and nsu layers come from columns nt upward and go at the end.
		For j As Integer = 0 To nin - 1
			mt = New ClsMateriale With {.Spess = nodo.mat(0)(nodo.N - 1 - j).Spess}
			mParInf.materiali.Insert(j, mt.Clone)
			mParSup.materiali.Insert(j, mt.Clone)
		Next
		For j As Integer = 0 To nsu - 1
			mt = New ClsMateriale With {.Spess = nodo.mat(0)(nt + j).Spess}
			mParInf.materiali.Add(mt.Clone)
			mParSup.materiali.Add(mt.Clone)
		Next

		' A snapshot of the grid lets the cells be moved without overwriting sources still to be
		' read.
		Dim m(nodo.M, nodo.N) As ClsMateriale
		For i As Integer = 0 To nodo.M - 1
			For j As Integer = 0 To nodo.N - 1
				m(i, j) = nodo.mat(i)(j).Clone
			Next
		Next
		' The last msx stored rows become the first rows in reverse order, and the last nin
		' columns do the same. Example: with M = 5 and msx = 1, new row 0 is stored row 4, and new
		' rows 1 to 4 are stored rows 0 to 3.
		For i As Integer = 0 To msx - 1
			For j As Integer = 0 To nin - 1
				nodo.mat(i)(j) = m(nodo.M - 1 - i, nodo.N - 1 - j).Clone
			Next
			For j As Integer = nin To nodo.N - 1
				nodo.mat(i)(j) = m(nodo.M - 1 - i, j - nin).Clone
			Next
		Next
		For i As Integer = msx To nodo.M - 1
			For j As Integer = 0 To nin - 1
				nodo.mat(i)(j) = m(i - msx, nodo.N - 1 - j).Clone
			Next
			For j As Integer = nin To nodo.N - 1
				nodo.mat(i)(j) = m(i - msx, j - nin).Clone
			Next
		Next
		cli.Apri(cnn, ID)
		DefRs()

	End Sub
	''' <summary>
	''' Apre le informazioni di un muro dalla tabella MATPONTI
	''' </summary>
	''' <param name="cnn">Connessione</param>
	''' <param name="tipo">Tipo di record da aprire</param>
	''' <param name="ID">ID da aprire</param>
	Protected Overridable Sub ApriMat(cnn As SQLiteConnection, tipo As String, ID As Integer)
		Dim cmd As New SQLiteCommand(
			"SELECT * FROM matPonti WHERE ID=@ID AND tipo=@tipo ORDER BY n", cnn)
		Dim rs As SQLiteDataReader
		Dim par As New ClsPareteIris
		Dim m As ClsMateriale

		cmd.Parameters.AddWithValue("@ID", ID)
		cmd.Parameters.AddWithValue("@tipo", tipo)
		Try
			rs = cmd.ExecuteReader
		Catch ex As Exception
			Exit Sub
		End Try
		Select Case tipo
			Case "par" : par = mParInf
			Case "sol" : par = mSolDx
			Case "par2" : par = mParSup
			Case "sol2" : par = mSolSx
		End Select

		par.materiali.Clear()
		While rs.Read
			m = New ClsMateriale With {.cat = rs("cat").ToString(),
							.Descr = rs("descr").ToString(),
							.Lambda = CDbl(rs("lambda")),
							.Mu = CDbl(rs("mu")),
							.Spess = CDbl(rs("spess"))}
			Try
				' A stored colour that is pure black or pure white, or that cannot be read, is
				' replaced by the default colour for the material's category.
				If CInt(rs("colR")) + CInt(rs("colG")) + CInt(rs("colB")) = 0 Or
					(CInt(rs("colR")) = 255 And CInt(rs("colG")) = 255 And
													CInt(rs("colB")) = 255) Then
					m.Colore = ZenvozoGraf.Colore(m.cat)
				Else
					m.Colore = Color.FromArgb(CInt(rs("colR")), CInt(rs("colG")),
												CInt(rs("colB")))
				End If
			Catch ex As Exception
				m.Colore = ZenvozoGraf.Colore(m.cat)
			End Try
			If tipo = "nodo" Then
				Try
					nodo.mat(rs("m"))(rs("n")) = m.Clone
				Catch ex As Exception

				End Try
			Else
				par.materiali.Add(m)
			End If
		End While
		rs.Close() : par.CalcTot()
	End Sub

	''' <summary>
	''' Apre le informazioni di un muro dalla tabella MATPONTI
	''' </summary>
	''' <param name="cnn">Connessione</param>
	''' <param name="tipo">Tipo di record da aprire</param>
	''' <param name="ID">ID da aprire</param>
	Protected Overridable Sub ApriMat(cnn As OleDbConnection, tipo As String, ID As Integer)
		Dim cmd As New OleDbCommand(
			"SELECT * FROM matPonti WHERE ID=? AND tipo=? ORDER BY n", cnn)
		Dim rs As OleDbDataReader
		Dim par As New ClsPareteIris
		Dim m As ClsMateriale

		cmd.Parameters.AddWithValue("@ID", ID)
		cmd.Parameters.AddWithValue("@tipo", tipo)
		Try
			rs = cmd.ExecuteReader
		Catch ex As Exception
			Exit Sub
		End Try
		Select Case tipo
			Case "par" : par = mParInf
			Case "sol" : par = mSolDx
			Case "par2" : par = mParSup
			Case "sol2" : par = mSolSx
		End Select

		par.materiali.Clear()
		While rs.Read
			m = New ClsMateriale With {.cat = rs("cat").ToString(),
							.Descr = rs("descr").ToString(),
							.Lambda = CDbl(rs("lambda")),
							.Mu = CDbl(rs("mu")),
							.Spess = CDbl(rs("spess"))}
			Try
				If CInt(rs("colR")) + CInt(rs("colG")) + CInt(rs("colB")) = 0 Or
					(CInt(rs("colR")) = 255 And CInt(rs("colG")) = 255 And
													CInt(rs("colB")) = 255) Then
					m.Colore = ZenvozoGraf.Colore(m.cat)
				Else
					m.Colore = Color.FromArgb(CInt(rs("colR")), CInt(rs("colG")),
												CInt(rs("colB")))
				End If
			Catch ex As Exception
				m.Colore = ZenvozoGraf.Colore(m.cat)
			End Try
			If tipo = "nodo" Then
				Try
					nodo.mat(rs("m"))(rs("n")) = m.Clone
				Catch ex As Exception

				End Try
			Else
				par.materiali.Add(m)
			End If
		End While
		rs.Close() : par.CalcTot()
	End Sub

End Class

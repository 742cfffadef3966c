' Builds and edits the cross-section of a thermal bridge made of a central node matrix (nodo.mat,
' nodo.M rows by nodo.N columns) framed by four bands: mParSup on grid row 0, mParInf on row
' nodo.M + 1, mSolSx on column 0 and mSolDx on column nodo.N + 1. Rows of mSolSx, mSolDx and nodo
' stay in step, and so do columns of mParInf, mParSup and nodo, because the row and column edits
' change all three together. The editing methods use 1-based grid indices and shift them to
' 0-based list positions. DefLambda turns the materials into per-cell lambda and mu1 arrays of a
' finite-element grid, and VerificaPonte checks the configuration before that step.
Imports it.zenvozo.base

''' <summary>
''' Classe di gestione dei "ponti termici"
''' </summary>
''' <remarks></remarks>
Partial Public MustInherit Class ClsPonte
    Inherits ClsInvolucro

    'Memorizzo qui le varie parrti della parete


    Protected Overridable Sub DefLambda(iter As Integer)
        ' ugStart/ugEnd bound the current band of grid rows and vgStart/vgEnd the current band of
        ' columns, both 1-based. Each band starts one past the end of the previous one.
        Dim ugStart, ugEnd, vgStart, vgEnd As Integer
        Dim el As ClsElFin2D
        ' Iteration 0 fills elFin0 and any later iteration fills elFin. Both are filled the same
        ' way.
        If iter = 0 Then el = elFin0 Else el = elFin
        el.Nvuoto = 0
        ugStart = 1
        ' The first row band is mNfix rows tall when mParInf has a length, otherwise a single row.
        ' Its columns follow mParInf's materials.
        If mParInf.Lungh = 0 Then
            ugEnd = 1
        Else
            ugEnd = mNfix
        End If
        For iy = ugStart To ugEnd
            'Parte orizzontale esterna alta 
            vgStart = 1
            ' Example: mNfix = 3 with mSolSx present, mParInf materials with nX 4 and 2, and
            ' mSolDx.Lungh = 0. The columns are then 1–3 on the left, 4–7 and 8–9 for the
            ' materials, and 10 on the right.
            If mSolSx.Lungh = 0 Then
                vgEnd = 1
            Else
                vgEnd = mNfix
            End If
            ' When cli.Bint(0) is -2 the side cells take Terreno.Terra's lambda and Mu as stored.
            ' Otherwise they are marked -1 and counted in nvuoto as empty cells.
            If cli.Bint(0) = -2 Then
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = Terreno.Terra.Lambda
                    el.mu1(iy, ix) = Terreno.Terra.Mu
                Next
            Else
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = -1
                    el.mu1(iy, ix) = -1
                    el.nvuoto += 1
                Next
            End If
            For i = 0 To mParInf.materiali.Count - 1
                vgStart = vgEnd + 1
                vgEnd += mParInf.materiali(i).nX
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = mParInf.materiali(i).Lambda
                    ' mu1 holds the reciprocal of Mu, and its sign is flipped for materials of
                    ' category "SER". Any negative lambda counts the cell as empty.
                    el.mu1(iy, ix) = 1 / mParInf.materiali(i).Mu
                    If mParInf.materiali(i).cat = "SER" Then el.mu1(iy, ix) = -el.mu1(iy, ix)
                    If el.lambda(iy, ix) < 0 Then el.nvuoto += 1
                Next
            Next
            'Parte orizzontale esterna bassa
            vgStart = vgEnd + 1
            If mSolDx.Lungh = 0 Then vgEnd += 1 Else vgEnd += mNfix
            ' The right side of this band is checked against cli.Bint(nAmb(1) - 1). Non-ground
            ' cells are tagged with -nAmb(1) rather than -1.
            If cli.Bint(nAmb(1) - 1) = -2 Then
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = Terreno.Terra.Lambda
                    el.mu1(iy, ix) = Terreno.Terra.Mu
                Next
            Else
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = -nAmb(1)
                    el.mu1(iy, ix) = -nAmb(1)
                    el.nvuoto += 1
                Next
            End If
        Next
        'Parte verticale interna
        For iy = Math.Max(mSolSx.materiali.Count, mSolDx.materiali.Count) - 1 To 0 Step -1
            ugStart = ugEnd + 1
            ugEnd += mSolDx.materiali(iy).nY
            For i = ugStart To ugEnd
                'Parte verticale interna (ramo di sinistra) 
                vgStart = 1
                If mSolSx.Lungh = 0 Then
                    vgEnd = 1
                Else
                    vgEnd = mNfix
                End If
                For ix = vgStart To vgEnd
                    ' With bVal set and Descr equal to "Caso 1", the left branch is filled with -2
                    ' instead of mSolSx's material, and those cells count as empty.
                    If bVal And Descr = "Caso 1" Then
                        el.lambda(i, ix) = -2
                        el.mu1(i, ix) = -2
                    Else
                        el.lambda(i, ix) = mSolSx.materiali(iy).Lambda
                        el.mu1(i, ix) = 1 / mSolSx.materiali(iy).Mu
                        If mSolSx.materiali(iy).cat = "SER" Then el.mu1(i, ix) = -el.mu1(i, ix)
                    End If
                    If el.lambda(i, ix) < 0 Then el.nvuoto += 1
                Next
                For ip = 0 To mParInf.materiali.Count - 1
                    vgStart = vgEnd + 1
                    ' Node columns reuse mParInf's nX widths, so each node column lines up with
                    ' the wall columns above and below it.
                    vgEnd += mParInf.materiali(ip).nX
                    For ix = vgStart To vgEnd
                        el.lambda(i, ix) = nodo.mat(iy)(ip).Lambda
                        el.mu1(i, ix) = 1 / nodo.mat(iy)(ip).Mu
                        If nodo.mat(iy)(ip).cat = "SER" Then el.mu1(i, ix) = -el.mu1(i, ix)
                    Next
                Next
                'Parte verticale interna (ramo di destra)
                vgStart = vgEnd + 1
                If mSolDx.Lungh = 0 Then vgEnd += 1 Else vgEnd += mNfix
                For ix = vgStart To vgEnd
                    el.lambda(i, ix) = mSolDx.materiali(iy).Lambda
                    el.mu1(i, ix) = 1 / mSolDx.materiali(iy).Mu
                    If mSolDx.materiali(iy).cat = "SER" Then el.mu1(i, ix) = -el.mu1(i, ix)

                    If el.lambda(i, ix) < 0 Then el.nvuoto += 1
                Next

            Next
        Next
        'Parte orizzontale interna alta
        ugStart = ugEnd + 1
        ' The last row band is mNfix rows tall when mParSup has a length, otherwise one row.
        If mParSup.Lungh = 0 Then ugEnd += 1 Else ugEnd += mNfix
        For iy = ugStart To ugEnd
            'Parte orizzontale interna bassa
            vgStart = 1
            If mSolSx.Lungh = 0 Then
                vgEnd = 1
            Else
                vgEnd = mNfix
            End If
            ' The left side of this band uses nAmb(3) and the right side uses nAmb(2), with the
            ' same ground-or-tag rule as the first band.
            If cli.Bint(nAmb(3) - 1) = -2 Then
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = Terreno.Terra.Lambda
                    el.mu1(iy, ix) = Terreno.Terra.Mu
                Next
            Else
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = -nAmb(3)
                    el.mu1(iy, ix) = -nAmb(3)
                    el.nvuoto += 1
                Next
            End If
            For i = 0 To mParInf.materiali.Count - 1
                vgStart = vgEnd + 1
                ' Widths still come from mParInf.materiali(i).nX while the materials come from
                ' mParSup, so both lists must have the same count.
                vgEnd += mParInf.materiali(i).nX
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = mParSup.materiali(i).Lambda
                    el.mu1(iy, ix) = 1 / mParSup.materiali(i).Mu
                    If mParSup.materiali(i).cat = "SER" Then el.mu1(iy, ix) = -el.mu1(iy, ix)
                    If el.lambda(iy, ix) < 0 Then el.nvuoto += 1
                Next
            Next
            vgStart = vgEnd + 1
            If mSolDx.Lungh = 0 Then vgEnd += 1 Else vgEnd += mNfix
            If cli.Bint(nAmb(2) - 1) = -2 Then
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = Terreno.Terra.Lambda
                    el.mu1(iy, ix) = Terreno.Terra.Mu
                Next
            Else
                For ix = vgStart To vgEnd
                    el.lambda(iy, ix) = -nAmb(2)
                    el.mu1(iy, ix) = -nAmb(2)
                    el.nvuoto += 1
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resets the material at a grid cell using the same row and column numbering as GetMat and
    ''' SetMat. A wall or side cell is reset only if its lambda is positive, or if it is the first
    ''' and only column or row of that band. A node cell is reset only if its lambda is positive.
    ''' </summary>
    Public Sub Clear(indOrizz As Integer, indVert As Integer)
        Select Case indVert
            Case 0 'Parte superiore
                If mParSup.materiali(indOrizz - 1).Lambda > 0 Then
                    mParSup.materiali(indOrizz - 1).Annulla()
                Else
                    If nodo.N = 1 Then mParSup.materiali(0).Annulla()
                End If
            ' Case 1 To nodo.M is tested before nodo.M + 1, so row nodo.M + 1 falls through to the
            ' lower wall branch.
            Case 1 To nodo.M 'Ossatura interna
                Select Case indOrizz
                    Case 0 'Lato sinistro
                        If mSolSx.materiali(indVert - 1).Lambda > 0 Then
                            mSolSx.materiali(indVert - 1).Annulla()
                        Else
                            If nodo.M = 1 Then mSolSx.materiali(0).Annulla()
                        End If
                    Case 1 To nodo.N 'Materiali base
                        If nodo.mat(indVert - 1)(indOrizz - 1).Lambda > 0 Then
                            nodo.mat(indVert - 1)(indOrizz - 1).Annulla()
                        End If
                    Case nodo.N + 1 'Lato destro
                        If mSolDx.materiali(indVert - 1).Lambda > 0 Then
                            mSolDx.materiali(indVert - 1).Annulla()
                        Else
                            If nodo.M = 1 Then mSolDx.materiali(0).Annulla()
                        End If
                End Select
            Case nodo.M + 1 'Parte inferiore
                If mParInf.materiali(indOrizz - 1).Lambda > 0 Then
                    mParInf.materiali(indOrizz - 1).Annulla()
                Else
                    If nodo.N = 1 Then mParInf.materiali(0).Annulla()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Delete the specified row
    ''' </summary>
    ''' <param name="Index">index of the row to be deleted</param>
    ''' <remarks></remarks>
    Public Sub DeleteRow(Index As Integer)
        ' When only one row is left it is kept, reset and given zero thickness, so the side lists
        ' are never emptied. Index is 1-based.
        If mSolDx.materiali.Count = 1 Then
            mSolDx.materiali.First.Annulla()
            mSolDx.materiali.First.Spess = 0
            mSolSx.materiali.First.Annulla()
            mSolSx.materiali.First.Spess = 0
            Return
        End If
        ' The same position is removed from both sides and from nodo so that rows stay aligned.
        mSolDx.materiali.RemoveAt(Index - 1)
        mSolSx.materiali.RemoveAt(Index - 1)
        nodo.DeleteRow(Index - 1)
    End Sub

    ''' <summary>
    ''' Delete the specified col
    ''' </summary>
    ''' <param name="Index">index of the col to be deleted</param>
    ''' <remarks></remarks>
    Public Sub DeleteCol(Index As Integer)
        ' Same rule as DeleteRow, applied to columns: the last column is reset to zero thickness
        ' and not removed.
        If mParInf.materiali.Count = 1 Then
            mParInf.materiali.First.Annulla()
            mParInf.materiali.First.Spess = 0
            mParSup.materiali.First.Annulla()
            mParSup.materiali.First.Spess = 0
            Return
        End If
        mParInf.materiali.RemoveAt(Index - 1)
        mParSup.materiali.RemoveAt(Index - 1)
        nodo.DeleteCol(Index - 1)
    End Sub

    ''' <summary>
    ''' Split row adding an element
    ''' </summary>
    ''' <param name="Index">index of the row to be splitted</param>
    ''' <remarks></remarks>
    Public Sub SplitRow(Index As Integer)
        ' The row is split into two halves of equal thickness. For example, 0.30 becomes 0.15 for
        ' the original and 0.15 for the clone, which is inserted before the original at the same
        ' list position.
        Dim mtr As ClsMateriale
        mtr = mSolDx.materiali(Index - 1).Clone
        mtr.Spess *= 0.5
        mSolDx.materiali(Index - 1).Spess = mtr.Spess
        mSolDx.materiali.Insert(Index - 1, mtr)
        mtr = mSolSx.materiali(Index - 1).Clone
        mtr.Spess *= 0.5
        mSolSx.materiali(Index - 1).Spess = mtr.Spess
        mSolSx.materiali.Insert(Index - 1, mtr)
        ' nodo.InsRiga receives the same 1-based Index, so the node matrix gains the matching row.
        nodo.InsRiga(Index, 1)
    End Sub

    ''' <summary>
    ''' Split col adding an element
    ''' </summary>
    ''' <param name="Index">index of the col to be splitted</param>
    ''' <remarks></remarks>
    Public Sub SplitCol(Index As Integer)
        ' Same halving as SplitRow, applied to the wall columns. A column of 0.20 becomes two
        ' columns of 0.10.
        Dim mtr As ClsMateriale
        mtr = mParInf.materiali(Index - 1).Clone
        mtr.Spess *= 0.5
        mParInf.materiali(Index - 1).Spess = mtr.Spess
        mParInf.materiali.Insert(Index - 1, mtr)
        mtr = mParSup.materiali(Index - 1).Clone
        mtr.Spess *= 0.5
        mParSup.materiali(Index - 1).Spess = mtr.Spess
        mParSup.materiali.Insert(Index - 1, mtr)
        nodo.InsColonna(Index, 1)
    End Sub

    ''' <summary>
    ''' Calculate enable status for merge and insert menu items
    ''' </summary>
    ''' <param name="indOrizz">Horizontal index</param>
    ''' <param name="indVert">vertical index</param>
    ''' <returns>merge and insert enable</returns>
    ''' <remarks></remarks>
    Public Function VisMenu(indOrizz As Integer, indVert As Integer) As Boolean()
        ' vis(0) is true for interior rows, vis(1) for interior columns, and vis(2) when either
        ' holds. Example with nodo.N = 3: indVert = 0 and indOrizz = 2 gives {False, True, True}.
        Dim vis As Boolean() = {True, True, True}
        vis(0) = indVert <> 0 And indVert <> nodo.M + 1
        vis(1) = indOrizz <> 0 And indOrizz <> nodo.N + 1
        vis(2) = ((indVert <> 0 And indVert <> nodo.M + 1) Or (indOrizz <> 0 And indOrizz <> nodo.N + 1))
        Return vis
    End Function

    ''' <summary>
    ''' Prima colonna oltre il nodo: le colonne del nodo vanno da 1 a nodo.N
    ''' </summary>
    Public Function NodoX() As Integer
        Return nodo.N + 1
    End Function

    ''' <summary>
    ''' Prima riga del nodo nella colonna indicata: 1 per le colonne del nodo, oltre la griglia per
    ''' le colonne dei lati, che non hanno celle del nodo
    ''' </summary>
    Public Function NodoY(indX As Integer) As Integer
        ' Example with nodo.N = 3 and nodo.M = 2: indX = 2 returns 1, and indX = 0 or 4 returns 4.
        Return If(indX >= 1 AndAlso indX <= nodo.N, 1, nodo.M + 2)
    End Function


    ''' <summary>
    ''' Imposta il materiale agli indici assegnati
    ''' </summary>
    ''' <param name="indX">La coordinata X</param>
    ''' <param name="indY">La coordinata Y</param>
    ''' <param name="mtr">Il  materiale</param>
    ''' <remarks></remarks>
    Protected Sub SetMat(indX As Integer, indY As Integer, ByRef mtr As ClsMateriale)
        ' sp keeps the current band thickness, so a new wall or side material takes over the old
        ' Spess when that was positive. Node cells take the clone unchanged.
        Dim sp As Double
        Select Case indY
            Case 0 'Parete orizzontale superiore
                ' In row 0 the column is checked against mParInf's count, and in row nodo.M + 1
                ' against nodo.N. Columns 0 and nodo.N + 1 of those rows change nothing.
                If indX > 0 And indX <= mParInf.materiali.Count Then
                    sp = mParSup.materiali(indX - 1).Spess
                    mParSup.materiali(indX - 1) = mtr.Clone
                    If sp > 0 Then mParSup.materiali(indX - 1).Spess = sp
                End If
            Case 1 To nodo.M 'Ossatura interna
                Select Case indX
                    Case 0 'Lato sinistro
                        sp = mSolSx.materiali(indY - 1).Spess
                        mSolSx.materiali(indY - 1) = mtr.Clone
                        If sp > 0 Then mSolSx.materiali(indY - 1).Spess = sp
                    Case 1 To nodo.N 'Materiali base
                        nodo.mat(indY - 1)(indX - 1) = mtr.Clone
                    Case nodo.N + 1 'Lato destro
                        sp = mSolDx.materiali(indY - 1).Spess
                        mSolDx.materiali(indY - 1) = mtr.Clone
                        If sp > 0 Then mSolDx.materiali(indY - 1).Spess = sp
                End Select
            Case nodo.M + 1 'Parete orizzontale inferiore
                If indX > 0 And indX <= nodo.N Then
                    sp = mParInf.materiali(indX - 1).Spess
                    mParInf.materiali(indX - 1) = mtr.Clone
                    If sp > 0 Then mParInf.materiali(indX - 1).Spess = sp
                End If
        End Select
        ' CalcSpess runs on every call, including calls that changed nothing.
        CalcSpess()
    End Sub

    ''' <summary>
    ''' Recupera il materiale da indici
    ''' </summary>
    ''' <param name="indX">La coordinata X</param>
    ''' <param name="indY">La coordinata Y</param>
    ''' <returns>Il materiale alle coordinate assegnate</returns>
    ''' <remarks></remarks>
    Protected Function GetMat(indX As Integer, indY As Integer) As ClsMateriale
        ' The default is a new, blank ClsMateriale. It is returned for a wall or side whose Lungh
        ' is zero, and for indices outside every case.
        GetMat = New ClsMateriale
        Select Case indY
            Case 0 'Parete orizzontale superiore
                If indX > 0 And indX <= nodo.N Then
                    If mParSup.Lungh > 0 Then GetMat = mParSup.materiali(indX - 1).Clone
                End If
                ' The four corner cells of the grid report a clone of Terreno.Terra.
                If indX = 0 Or indX = nodo.N + 1 Then
                    GetMat = Terreno.Terra.Clone
                End If
            Case 1 To nodo.M 'Ossatura interna
                Select Case indX
                    Case 0 'Lato sinistro
                        If mSolSx.Lungh > 0 Then GetMat = mSolSx.materiali(indY - 1).Clone
                    Case 1 To nodo.N 'Materiali base
                        ' All returns are clones, so a caller changing the result does not alter
                        ' the stored material.
                        GetMat = nodo.mat(indY - 1)(indX - 1).Clone
                    Case nodo.N + 1 'Lato destro
                        If mSolDx.Lungh > 0 Then GetMat = mSolDx.materiali(indY - 1).Clone
                End Select
            Case nodo.M + 1 'Parete orizzontale inferiore
                If indX > 0 And indX <= nodo.N Then
                    If mParInf.Lungh > 0 Then GetMat = mParInf.materiali(indX - 1).Clone
                End If
                If indX = 0 Or indX = nodo.N + 1 Then
                    GetMat = Terreno.Terra.Clone
                End If
        End Select
    End Function

    ''' <summary>
    ''' Clamps negative lambdas to 0 in the four band lists only. Node materials are handled by
    ''' ResetMatNodoNulli.
    ''' </summary>
    Protected Sub ResetMatNulli()
        For i = 0 To mParInf.materiali.Count - 1
            If mParInf.materiali(i).Lambda < 0 Then mParInf.materiali(i).Lambda = 0
        Next
        For i = 0 To mParSup.materiali.Count - 1
            If mParSup.materiali(i).Lambda < 0 Then mParSup.materiali(i).Lambda = 0
        Next
        For i = 0 To mSolDx.materiali.Count - 1
            If mSolDx.materiali(i).Lambda < 0 Then mSolDx.materiali(i).Lambda = 0
        Next
        For i = 0 To mSolSx.materiali.Count - 1
            If mSolSx.materiali(i).Lambda < 0 Then mSolSx.materiali(i).Lambda = 0
        Next
    End Sub

    ''' <summary>
    ''' Resetta i materiali nulli all'interno dei nodi di base 
    ''' </summary>
    ''' <returns>numero di materiali azzerati</returns>
    ''' <remarks></remarks>
    Protected Function ResetMatNodoNulli() As Integer
        ' Lambdas of zero are counted too. For example, node lambdas -1, 0, 0.5 and 1.2 end as 0,
        ' 0, 0.5 and 1.2, and the function returns 2.
        ResetMatNodoNulli = 0
        For i = 0 To nodo.M - 1
            For ii = 0 To nodo.N - 1
                If nodo.mat(i)(ii).Lambda <= 0 Then
                    nodo.mat(i)(ii).Lambda = 0
                    ResetMatNodoNulli += 1
                End If
            Next
        Next
    End Function

    ''' <summary>
    ''' Error table
    ''' 0) No error
    ''' 1) Discontinuous semiwall - bottom 
    ''' 2) Discontinuous semiwall - right 
    ''' 3) Discontinuous semiwall - top 
    ''' 4) Discontinuous semiwall - left
    ''' 5) louvre inside 
    ''' 6) no simulation No External Solution
    ''' 7) no simulation all external ambients at the same temperature
    ''' </summary>
    ''' <returns></returns>
    Public Function VerificaPonte() As Integer()
        ' The result is {code, row, col}, starting as {-1, -1, -1}. Arrays are reference types, so
        ' ver is the same array and its writes show in the returned value.
        VerificaPonte = {-1, -1, -1}
        Dim ver As Integer() = VerificaPonte
        ' If CalcPonte(0) returns 1, code 6 is returned before any other check.
        If CalcPonte(0) = 1 Then
            ver(0) = 6
            Return VerificaPonte
        End If
        Dim bAllT As Boolean = True
        ' bAllT stays true unless two indices with cli.Bint >= 0 have different Temper. It also
        ' stays true when fewer than two such indices exist. Example: Bint {0, -1, 0, -2} with
        ' equal Temper at 0 and 2 gives code 7.
        For i = 0 To 3
            If cli.Bint(i) >= 0 Then
                For ii = i + 1 To 3
                    If cli.Bint(ii) >= 0 Then
                        If cli.Temper(ii) <> cli.Temper(i) Then
                            bAllT = False
                            Exit For
                        End If
                    End If
                Next
                If Not bAllT Then Exit For
            End If
        Next
        If bAllT Then
            ver(0) = 7
            Return VerificaPonte
        End If

        Dim bInt As Boolean = False
        Dim ic_in As Integer
        For ic = 0 To 3
            ' bInt is set when some index has cli.Bint equal to 2.
            If cli.Bint(ic) = 2 Then
                ic_in = 0
                bInt = True
                Exit For
            End If
        Next
        Dim bExt As Boolean = False
        For ic_est = 0 To 3
            ' bExt is set when some index has a value of 0 or more other than 2.
            If cli.Bint(ic_est) > -1 And cli.Bint(ic_est) <> 2 Then
                bExt = True
                Exit For
            End If
        Next
        ' Without both kinds, the result is code 0 and no cell checks are made.
        If Not bInt Or Not bExt Then
            ver(0) = 0
            Return VerificaPonte
        End If
        ' Code 5 is returned when two opposite indices are both 2 and the other two are each 0 or
        ' 1.
        If cli.Bint(0) = 2 And cli.Bint(2) = 2 And (cli.Bint(1) = 0 Or cli.Bint(1) = 1) And (cli.Bint(3) = 0 Or cli.Bint(3) = 1) Then
            ver(0) = 5
            Return VerificaPonte
        ElseIf cli.Bint(1) = 2 And cli.Bint(3) = 2 And (cli.Bint(0) = 0 Or cli.Bint(0) = 1) And (cli.Bint(2) = 0 Or cli.Bint(2) = 1) Then
            ver(0) = 5
            Return VerificaPonte
        End If


        If mParInf.Lungh > 0 Then
            ' A wall or side whose SpessMat(1) is 0 returns its code 1–4. The checks run in the
            ' order mParInf, mSolDx, mParSup, mSolSx, and the first hit wins.
            If mParInf.SpessMat(1) = 0 Then
                ver(0) = 1
                Return VerificaPonte
            End If
            For i = 0 To mParInf.materiali.Count - 1
                ' A material with zero lambda but positive thickness leaves the code at -1 and
                ' reports its grid cell. For mParInf that is row nodo.M + 1 and the 1-based
                ' column.
                If mParInf.materiali(i).Lambda = 0 And mParInf.materiali(i).Spess > 0 Then
                    ver(1) = nodo.M + 1
                    ver(2) = i + 1
                    Return VerificaPonte
                End If
            Next
        End If
        If mSolDx.Lungh > 0 Then
            ' The mSolDx check needs cli.Bint(0) and cli.Bint(1) both to be 0 or more, while the
            ' mSolSx check needs only cli.Bint(0).
            If mSolDx.SpessMat(1) = 0 And cli.Bint(0) >= 0 And cli.Bint(1) >= 0 Then
                ver(0) = 2
                Return VerificaPonte
            End If
            For i = 0 To mSolDx.materiali.Count - 1
                If mSolDx.materiali(i).Lambda = 0 And mSolDx.materiali(i).Spess > 0 Then
                    ver(1) = i + 1
                    ver(2) = nodo.N + 1
                    Return VerificaPonte
                End If
            Next
        End If
        If mParSup.Lungh > 0 Then
            If mParSup.SpessMat(1) = 0 Then
                ver(0) = 3
                Return VerificaPonte
            End If
            For i = 0 To mParSup.materiali.Count - 1
                If mParSup.materiali(i).Lambda = 0 And mParSup.materiali(i).Spess > 0 Then
                    ver(1) = 0
                    ver(2) = i + 1
                    Return VerificaPonte
                End If
            Next
        End If
        If mSolSx.Lungh > 0 Then
            If mSolSx.SpessMat(1) = 0 And (cli.Bint(0) >= 0) Then
                ver(0) = 4
                Return VerificaPonte
            End If
            For i = 0 To mSolSx.materiali.Count - 1
                If mSolSx.materiali(i).Lambda = 0 And mSolSx.materiali(i).Spess > 0 Then
                    ver(1) = i + 1
                    ver(2) = 0
                    Return VerificaPonte
                End If
            Next
        End If
        For i = 0 To nodo.M - 1
            For ii = 0 To nodo.N - 1
                ' A node cell is reported only if its lambda is zero and both its column thickness
                ' (mParInf) and row thickness (mSolDx) are positive.
                If nodo.mat(i)(ii).Lambda = 0 And mParInf.materiali(ii).Spess * mSolDx.materiali(i).Spess > 0 Then
                    ver(1) = i + 1
                    ver(2) = ii + 1
                    Return VerificaPonte
                End If
            Next
        Next

        ' When nothing is found the array is still {-1, -1, -1}.
        Return VerificaPonte
    End Function

End Class

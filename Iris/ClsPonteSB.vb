' Describes a two-dimensional section built from a lower wall and an upper wall (mParInf,
' mParSup), a left slab and a right slab (mSolSx, mSolDx), and a grid of materials in nodo.mat,
' and prepares it for the finite-element grid elFin0 or elFin, from whose results it derives
' fluxes and a mean transmittance. SetMatNulli turns empty layers into negative environment codes.
' CalcSpess copies the grid's edges into the four components and sets the coordinate breakpoints
' mSpessX and mSpessY. CalcDelta sets per-layer cell counts that DefDeltaElFin and DefLambda lay
' out, so those values must be current before either runs. CalcPsi turns solver results into flux
' objects and mUm, while the remaining members fill a grid row, compare instances by drawing them,
' and write a MigraDoc report.
Imports it.zenvozo.base

''' <summary>
''' The constructor argument, kept in mBsb, picks one of two layouts. Value 2 gives a single wall
''' whose centre cell's conductivity follows the Um setter. Any other value gives filled gaps of
''' 0.02 and an extra 0.01 layer on each slab.
''' </summary>
Public Class ClsPonteSB
    Inherits ClsPonte

    ''' <summary>
    ''' Shadows the base Clone so callers get a ClsPonteSB; the cast succeeds only when CreaCopia
    ''' returns an instance of this type.
    ''' </summary>
    Public Shadows Function Clone() As ClsPonteSB
        Return CType(CreaCopia(), ClsPonteSB)

    End Function

    ''' <summary>
    ''' With mBsb = 2, setting Um also rewrites the centre cell's conductivity through CalcLambdaSb,
    ''' so Lambda is back-solved from the requested transmittance. CalcPsi writes mUm directly and
    ''' does not trigger this.
    ''' </summary>
    Public Overrides Property Um As Double
        Get
            Return mUm
        End Get
        Set(ByVal txt As Double)
            mUm = txt
            If mBsb = 2 Then CalcLambdaSb()
        End Set
    End Property



    ''' <summary>
    ''' Maps a point (x, y) to the pair {column, row} of the material grid, or -1 where the point
    ''' lies outside the modelled parts. Column 0 is the left slab, wall layer k is column k+1, and
    ''' N+1 is the right slab. Row 0 is the top band, M is the bottom band, and row r in between is
    ''' mSolDx layer r-1. Side columns and end rows also accept points beyond the slab band when the
    ''' neighbouring environment's boundary code is -2.
    ''' </summary>
    Overrides Function PuntoToInd(ByVal coord() As Double) As Integer()

        Dim il, jl As Integer

        il = -1 : jl = -1

        ' Because of the ElseIf order, a point exactly on mSpessX(0) belongs to the left column
        ' and not to the wall.
        If coord(0) >= 0 AndAlso coord(0) <= mSpessX(0) Then
            If coord(1) >= mSpessY(0) And coord(1) <= mSpessY(1) Then
                jl = 0
            End If
            ' VB's And binds tighter than Or, so each side is tested separately: below the band
            ' against environment nAmb(0), above it against nAmb(3).
            If coord(1) < mSpessY(0) And cli.Bint(nAmb(0) - 1) = -2 Or
                                        coord(1) > mSpessY(1) And cli.Bint(nAmb(3) - 1) = -2 Then
                jl = 0
            End If


        ElseIf coord(0) >= mSpessX(0) AndAlso coord(0) <= mSpessX(1) Then
            If coord(1) >= 0 And coord(1) <= mSpessY(2) Then

                Dim spes As Double
                ' Walks the wall layers from left to right, and jl ends as the layer index plus
                ' one. Example: mSpessX(0) = 0.3 and layers 0.02, 0.1, 0.02. For x = 0.35 the
                ' point passes 0.32, the bound moves to 0.42 with jl = 2, and the walk stops, so
                ' the point is in layer 1.
                spes = mSpessX(0) + mParInf.materiali(0).Spess
                jl = 1
                Do While jl < mParInf.materiali.Count
                    If coord(0) >= spes Then
                        spes += mParInf.materiali(jl).Spess
                        jl += 1
                    Else
                        Exit Do
                    End If
                Loop

            End If

        ElseIf coord(0) >= mSpessX(1) AndAlso coord(0) <= mSpessX(2) Then
            If coord(1) >= mSpessY(0) And coord(1) <= mSpessY(1) Then
                ' The right slab column sits one past the last wall layer.
                jl = nodo.N + 1
            End If

            If coord(1) < mSpessY(0) And cli.Bint(nAmb(1) - 1) = -2 Or
                coord(1) > mSpessY(1) And cli.Bint(nAmb(2) - 1) = -2 Then
                jl = nodo.N + 1
            End If

        Else
            jl = -1
        End If

        ' Rows are found the same way as columns, with the bottom band first and nAmb(0) and
        ' nAmb(1) deciding the sides beyond the wall.
        If coord(1) >= 0 AndAlso coord(1) <= mSpessY(0) Then
            If coord(0) >= mSpessX(0) And coord(0) <= mSpessX(1) Then
                il = nodo.M
            End If
            If coord(0) < mSpessX(0) And cli.Bint(nAmb(0) - 1) = -2 Or
                coord(0) > mSpessX(1) And cli.Bint(nAmb(1) - 1) = -2 Then
                il = nodo.M
            End If


        ElseIf coord(1) >= mSpessY(0) AndAlso coord(1) <= mSpessY(1) Then
            If coord(0) >= 0 And coord(0) <= mSpessX(2) Then
                Dim spes As Double
                ' Counts upward from the bottom: spes starts at the bottom layer's thickness,
                ' which CalcSpess also stores as mSpessY(0). Example with layers 0.02, 0.2, 0.02,
                ' 0.01 (M = 4) and y = 0.1: y exceeds 0.01 (il = 3), then 0.03 (il = 2), and stops
                ' at 0.23, so the row is 2, that is layer 1.
                spes = mSolDx.materiali(mSolDx.materiali.Count - 1).Spess
                il = nodo.M
                Do While coord(1) > spes
                    il -= 1
                    ' The walk stops at row 0 so that the index il - 1 never becomes negative.
                    If il <= 0 Then Exit Do
                    spes += mSolDx.materiali(il - 1).Spess
                Loop
            End If

        ElseIf coord(1) >= mSpessY(1) AndAlso coord(1) <= mSpessY(2) Then
            If coord(0) >= mSpessX(0) And coord(0) <= mSpessX(1) Then
                ' The top band takes row 0, and beyond the wall it is decided by environments
                ' nAmb(3) and nAmb(2).
                il = 0
            End If

            If coord(0) < mSpessX(0) And cli.Bint(nAmb(3) - 1) = -2 Or
                coord(0) > mSpessX(1) And cli.Bint(nAmb(2) - 1) = -2 Then
                il = 0
            End If

        Else
            il = -1

        End If

        ' The column comes first in the result and the row second.
        Return New Integer() {jl, il}

    End Function

    ''' <summary>
    ''' Sets start points (mPxIni, mPyIni) and end points (mPxFin, mPyFin) of four boundary
    ''' stretches, one per environment slot. Slot 0 runs from the left edge to mSpessX(0), slot 1
    ''' from mSpessX(1) to mSpessX(2), slot 2 back from mSpessX(2) to mSpessX(1), and slot 3 from
    ''' mSpessX(0) to the left edge. Each point starts at a breakpoint corner and moves past layers
    ''' whose Lambda is not positive or whose cat is TRN, landing on the first conducting layer. A
    ''' component of zero length gives -1 for that coordinate.
    ''' </summary>
    Protected Overrides Sub CalcPxy()

        Dim indx As Integer

        mPxIni(0) = 0
        mPyIni(0) = mSpessY(0)
        indx = nodo.M - 1
        If mSolSx.Lungh > 0 Then
            ' Climbs from the bottom left-slab layer. Example: a bottom layer 0.01 thick with
            ' Lambda -1 lifts the start from mSpessY(0) by 0.01.
            Do While (mSolSx.materiali(indx).Lambda <= 0 Or mSolSx.materiali(indx).cat = "TRN")
                mPyIni(0) += mSolSx.materiali(indx).Spess
                indx -= 1
                If indx < 0 Then Exit Do
            Loop
        Else
            mPyIni(0) = -1
        End If

        mPxFin(0) = mSpessX(0)
        mPyFin(0) = 0
        indx = 0
        mPyFin(0) = mSpessY(0)
        ' The test reads the grid's bottom row while the thickness comes from mParInf. Only
        ' strictly negative Lambda is skipped here, and the loop exits once indx reaches N-1, so
        ' index N-1 itself is never tested.
        Do While (nodo.mat(nodo.M - 1)(indx).Lambda < 0)
            mPxFin(0) += mParInf.materiali(indx).Spess
            indx += 1
            If indx >= nodo.N - 1 Then Exit Do
        Loop

        mPxIni(1) = mSpessX(1)
        mPyIni(1) = 0
        indx = nodo.N - 1
        mPyIni(1) = mSpessY(0)
        ' Same walk as above, but from the last wall layer leftward, pulling the slot-1 start back
        ' from mSpessX(1).
        Do While (nodo.mat(nodo.M - 1)(indx).Lambda < 0)
            mPxIni(1) -= mParInf.materiali(indx).Spess
            indx -= 1
            If indx < 0 Then Exit Do
        Loop

        mPxFin(1) = mSpessX(2)
        mPyFin(1) = mSpessY(0)
        indx = nodo.M - 1
        If mSolDx.Lungh > 0 Then
            Do While (mSolDx.materiali(indx).Lambda <= 0 Or mSolDx.materiali(indx).cat = "TRN")
                mPyFin(1) += mSolDx.materiali(indx).Spess
                indx -= 1
                If indx < 0 Then Exit Do
            Loop
        Else
            mPyFin(1) = -1
        End If

        mPxIni(2) = mSpessX(2)
        mPyIni(2) = mSpessY(1)
        indx = 0
        If mSolDx.Lungh > 0 Then
            ' Descends from the top right-slab layer, lowering the slot-2 start below mSpessY(1).
            Do While (mSolDx.materiali(indx).Lambda <= 0 Or mSolDx.materiali(indx).cat = "TRN")
                mPyIni(2) -= mSolDx.materiali(indx).Spess
                indx += 1
                If indx >= nodo.M - 1 Then Exit Do
            Loop
        Else
            mPyIni(2) = -1
        End If

        mPxFin(2) = mSpessX(1)
        mPyFin(2) = mSpessY(2)
        indx = nodo.N - 1
        ' Moves the slot-2 end leftward from mSpessX(1) through the upper wall's layers, starting
        ' with the last one.
        If mParSup.Lungh > 0 Then
            Do While (mParSup.materiali(indx).Lambda <= 0 Or mParSup.materiali(indx).cat = "TRN")
                mPxFin(2) -= mParSup.materiali(indx).Spess
                indx -= 1
                If indx < 0 Then Exit Do
            Loop
        Else
            mPxFin(2) = -1
        End If

        mPxIni(3) = mSpessX(0)
        mPyIni(3) = mSpessY(2)
        indx = 0
        If mParSup.Lungh > 0 Then
            Do While (mParSup.materiali(indx).Lambda <= 0 Or mParSup.materiali(indx).cat = "TRN")
                mPxIni(3) += mParSup.materiali(indx).Spess
                indx += 1
                If indx >= nodo.N - 1 Then Exit Do
            Loop
        Else
            mPxIni(3) = -1
        End If

        mPxFin(3) = 0
        mPyFin(3) = mSpessY(1)
        indx = 0
        If mSolSx.Lungh > 0 Then
            Do While (mSolSx.materiali(indx).Lambda <= 0 Or mSolSx.materiali(indx).cat = "TRN")
                mPyFin(3) -= mSolSx.materiali(indx).Spess
                indx += 1
                If indx >= nodo.M - 1 Then Exit Do
            Loop
        Else
            mPyFin(3) = -1
        End If

    End Sub

    ''' <summary>
    ''' Copies the grid's edge conductivities into the four components: the left column into mSolSx,
    ''' the right column into mSolDx, the top row into mParSup and the bottom row into mParInf. It
    ''' then recomputes their totals and sets the x and y breakpoints read by PuntoToInd, CalcPxy
    ''' and CalcPsi.
    ''' </summary>
    Public Overrides Sub CalcSpess()
        Dim i As Integer

        For i = 0 To nodo.M - 1
            mSolSx.materiali(i).Lambda = nodo.mat(i)(0).Lambda
            mSolDx.materiali(i).Lambda = nodo.mat(i)(nodo.N - 1).Lambda
        Next

        For i = 0 To nodo.N - 1
            mParSup.materiali(i).Lambda = nodo.mat(0)(i).Lambda
            mParInf.materiali(i).Lambda = nodo.mat(nodo.M - 1)(i).Lambda
        Next

        mParInf.CalcTot() : mParSup.CalcTot()
        mSolDx.CalcTot() : mSolSx.CalcTot()

        ' Each slab side is at least SpessBordo wide even with zero length. Example: mSolSx.Lungh
        ' 0.5, mParInf.Spess 0.3, mSolDx.Lungh 0 and SpessBordo 0.1 give breakpoints 0.5, 0.8 and
        ' 0.9.
        mSpessX(0) = Math.Max(mSolSx.Lungh, SpessBordo)
        mSpessX(1) = mSpessX(0) + mParInf.Spess
        ' For Caso 1 with bVal set, the right part gets zero width.
        If bVal And Descr = "Caso 1" Then
            mSpessX(2) = mSpessX(1)
        Else
            mSpessX(2) = mSpessX(1) + Math.Max(mSolDx.Lungh, SpessBordo)
        End If
        ' The y breakpoints come from mSolDx alone: the bottom layer's thickness, then the total
        ' thickness, and the third breakpoint equals the second.
        mSpessY(0) = mSolDx.materiali(mSolDx.materiali.Count - 1).Spess
        mSpessY(1) = mSolDx.Spess
        mSpessY(2) = mSpessY(1)


    End Sub

    ''' <summary>
    ''' Fills the cell sizes of elFin0 (iter 0) or elFin. deltaX runs across the left slab, the wall
    ''' layers and the right slab. deltaY runs across the bottom wall, the slab layers from bottom
    ''' to top, and the top wall. Cells are numbered from 1, and the counts must match what
    ''' CalcDelta added to Ntot and Mtot, so CalcDelta's nX, nY and deltas must be current.
    ''' </summary>
    Protected Overrides Sub DefDeltaElFin(ByVal iter As Integer)

        Dim elF As ClsElFin2D
        Dim ielF As Integer
        Dim j, jmini, jmaxi As Integer

        If iter = 0 Then
            elF = elFin0
        Else
            elF = elFin
        End If

        ' A zero-length slab still gets one cell of width SpessBordo, matching the single column
        ' CalcDelta counts. Otherwise MeshGeom fills mNfix cells from offset 0.
        If mSolSx.Lungh = 0 Then
            elF.deltaX(1) = SpessBordo
            ielF = 1
        Else
            elF.MeshGeom(5, mNfix, mSolSx.Lungh, elF.deltaX, 0, True)
            ielF = mNfix
        End If

        ' Each wall layer takes nX consecutive cells of equal width. Example: after a one-cell
        ' left part, layers with nX 2 and 17 fill cells 2–3 and 4–20.
        For j = 0 To nodo.N - 1

            jmini = ielF + 1
            ielF += mParInf.materiali(j).nX
            jmaxi = ielF

            For jj = jmini To jmaxi
                elF.deltaX(jj) = mParInf.materiali(j).deltaX
            Next

        Next

        If mSolDx.Lungh = 0 Then
            elF.deltaX(ielF + 1) = SpessBordo
        Else
            elF.MeshGeom(5, mNfix, mSolDx.Lungh, elF.deltaX, ielF, False)
        End If

        'parete inferiore
        If mParInf.Lungh = 0 Then
            ' With a zero-length bottom wall, no rows are reserved below the slab layers.
            ielF = 0
        Else
            elF.MeshGeom(5, mNfix, mParInf.Lungh, elF.deltaY, 0, True)
            ielF = mNfix
        End If

        ' Rows run upward, starting with the bottom slab layer (index M-1), so row numbers grow
        ' with height, the same order DefLambda uses.
        For i = nodo.M - 1 To 0 Step -1

            jmini = ielF + 1
            ielF += mSolDx.materiali(i).nY
            jmaxi = ielF

            For jj = jmini To jmaxi
                elF.deltaY(jj) = mSolDx.materiali(i).deltaY
            Next

        Next

        'parete superiore
        If mParSup.Lungh <> 0 Then elF.MeshGeom(5, mNfix, mParSup.Lungh, elF.deltaY, ielF, False)

    End Sub

    ''' <summary>
    ''' Fills lambda(row, column) and mu1 for elFin0 (iter 0) or elFin, in the same order
    ''' DefDeltaElFin uses, and counts negatively coded cells of the outer parts in Nvuoto. Material
    ''' cells take Lambda and 1/Mu, with mu1 negated for category SER. Environment cells take minus
    ''' the environment number from nAmb, or the Terreno.Terra values when that side's boundary code
    ''' is -2; in that case Mu is used without inversion.
    ''' </summary>
    Protected Overrides Sub DefLambda(ByVal iter As Integer)

        Dim elF As ClsElFin2D = If(iter = 0, elFin0, elFin)
        Dim j, jmini, jmaxi, jElF, jiElF, i, ielF, iiElF As Integer

        'lambda elementi sezione aperta
        elF.Nvuoto = 0 : jElF = 1

        ' The bottom band has no rows for a zero-length mParInf, otherwise mNfix rows numbered 1
        ' to jiElF.
        If mParInf.Lungh = 0 Then
            jiElF = 0
        Else
            jiElF = mNfix
        End If

        For j = jElF To jiElF

            ' The left part has one column for a zero-length slab, otherwise mNfix columns,
            ' consistent with CalcDelta's Ntot.
            ielF = 1
            If mSolSx.Lungh = 0 Then
                iiElF = 1
            Else
                iiElF = mNfix
            End If

            ' The bottom-left corner reads boundary code 0 directly. Its void marker -1 equals
            ' -nAmb(0) as the constructor sets it.
            If cli.Bint(0) = -2 Then

                For i = ielF To iiElF
                    elF.lambda(j, i) = Terreno.Terra.Lambda
                    elF.mu1(j, i) = Terreno.Terra.Mu
                Next

            Else

                For i = ielF To iiElF
                    elF.lambda(j, i) = -1 : elF.mu1(j, i) = -1
                    elF.Nvuoto += 1
                Next

            End If

            'parete inferiore

            For ip As Integer = 0 To mParInf.materiali.Count - 1
                ' Columns continue right after the last filled one, and every wall band uses
                ' mParInf's nX so the columns line up with DefDeltaElFin.
                ielF = iiElF + 1
                iiElF += mParInf.materiali(ip).nX
                jmini = ielF
                jmaxi = iiElF
                For i = jmini To jmaxi
                    elF.lambda(j, i) = mParInf.materiali(ip).Lambda
                    ' mu1 holds the reciprocal of Mu. A layer that SetMatNulli marked -2 has Mu -2
                    ' as well, so its mu1 is -0.5 and stays negative.
                    elF.mu1(j, i) = 1 / mParInf.materiali(ip).Mu
                    If mParInf.materiali(ip).cat = "SER" Then elF.mu1(j, i) = -elF.mu1(j, i)
                    If elF.lambda(j, i) < 0 Then elF.Nvuoto += 1
                Next i
            Next ip

            'sol dx
            ielF = iiElF + 1
            If mSolDx.Lungh = 0 Then
                iiElF += 1
            Else
                iiElF += mNfix
            End If

            ' The bottom-right corner follows environment nAmb(1).
            If cli.Bint(nAmb(1) - 1) = -2 Then

                For i = ielF To iiElF
                    elF.lambda(j, i) = Terreno.Terra.Lambda
                    elF.mu1(j, i) = Terreno.Terra.Mu
                Next

            Else

                For i = ielF To iiElF
                    elF.lambda(j, i) = -nAmb(1) : elF.mu1(j, i) = -nAmb(1)
                    elF.Nvuoto += 1
                Next

            End If

        Next

        'parte centrale
        For ip As Integer = Math.Max(mSolSx.materiali.Count, mSolDx.materiali.Count) - 1 To 0 Step -1
            ' Middle rows follow the slab layers from the largest index upward, nY rows each. The
            ' row split is taken from mSolDx, so the left and interior columns share the right
            ' slab's rows.
            jElF = jiElF + 1
            jiElF += mSolDx.materiali(ip).nY
            jmini = jElF
            jmaxi = jiElF

            For j = jmini To jmaxi

                ielF = 1
                If mSolSx.Lungh = 0 Then
                    iiElF = 1
                Else
                    iiElF = mNfix
                End If

                'sol sx
                For i = ielF To iiElF
                    ' Caso 1 with bVal set marks the left columns -2 instead of filling them with
                    ' the slab material.
                    If bVal And Descr = "Caso 1" Then
                        elF.lambda(j, i) = -2 : elF.mu1(j, i) = -2
                    Else
                        elF.lambda(j, i) = mSolSx.materiali(ip).Lambda
                        elF.mu1(j, i) = 1 / mSolSx.materiali(ip).Mu
                        If mSolSx.materiali(ip).cat = "SER" Then elF.mu1(j, i) = -elF.mu1(j, i)
                    End If

                    If elF.lambda(j, i) < 0 Then elF.Nvuoto += 1
                Next

                'parte interna
                For k As Integer = 0 To mParInf.materiali.Count - 1

                    ielF = iiElF + 1
                    iiElF += mParInf.materiali(k).nX
                    jmini = ielF
                    jmaxi = iiElF
                    For i = jmini To jmaxi
                        ' Interior cells take the grid material at row ip and column k.
                        elF.lambda(j, i) = nodo.mat(ip)(k).Lambda
                        elF.mu1(j, i) = 1 / nodo.mat(ip)(k).Mu
                        If nodo.mat(ip)(k).cat = "SER" Then elF.mu1(j, i) = -elF.mu1(j, i)
                    Next i
                Next k

                'sol dx
                ielF = iiElF + 1
                If mSolDx.Lungh = 0 Then
                    iiElF += 1
                Else
                    iiElF += mNfix
                End If

                For i = ielF To iiElF
                    ' The right columns take the right slab's layer for this row band.
                    elF.lambda(j, i) = mSolDx.materiali(ip).Lambda
                    elF.mu1(j, i) = 1 / mSolDx.materiali(ip).Mu
                    If mSolDx.materiali(ip).cat = "SER" Then elF.mu1(j, i) = -elF.mu1(j, i)
                    If elF.lambda(j, i) < 0 Then elF.Nvuoto += 1
                Next
            Next
        Next ip

        'parete superiore

        jElF = jiElF + 1
        ' The top band has no rows for a zero-length mParSup, otherwise mNfix rows.
        If mParSup.Lungh = 0 Then
        Else
            jiElF += mNfix
        End If

        For j = jElF To jiElF

            ielF = 1
            If mSolSx.Lungh = 0 Then
                iiElF = 1
            Else
                iiElF = mNfix
            End If

            ' The top-left corner follows environment nAmb(3); the top-right corner below follows
            ' nAmb(2).
            If cli.Bint(nAmb(3) - 1) = -2 Then
                For i = ielF To iiElF
                    elF.lambda(j, i) = Terreno.Terra.Lambda
                    elF.mu1(j, i) = Terreno.Terra.Mu
                Next
            Else
                For i = ielF To iiElF
                    elF.lambda(j, i) = -nAmb(3) : elF.mu1(j, i) = -nAmb(3)
                    elF.Nvuoto += 1
                Next
            End If

            ' Column counts come from mParInf while conductivities come from mParSup, so the top
            ' band keeps the same column split as the bottom.
            For ip As Integer = 0 To mParInf.materiali.Count - 1
                ielF = iiElF + 1
                iiElF += mParInf.materiali(ip).nX
                For i = ielF To iiElF
                    elF.lambda(j, i) = mParSup.materiali(ip).Lambda
                    elF.mu1(j, i) = 1 / mParSup.materiali(ip).Mu
                    If mParSup.materiali(ip).cat = "SER" Then elF.mu1(j, i) = -elF.mu1(j, i)
                    If elF.lambda(j, i) < 0 Then elF.Nvuoto += 1
                Next
            Next ip

            ielF = iiElF + 1
            If mSolDx.Lungh = 0 Then
                iiElF += 1
            Else
                iiElF += mNfix
            End If

            If cli.Bint(nAmb(2) - 1) = -2 Then
                For i = ielF To iiElF
                    elF.lambda(j, i) = Terreno.Terra.Lambda
                    elF.mu1(j, i) = Terreno.Terra.Mu
                Next
            Else
                For i = ielF To iiElF
                    elF.lambda(j, i) = -nAmb(2) : elF.mu1(j, i) = -nAmb(2)
                    elF.Nvuoto += 1
                Next
            End If

        Next

        'Nvuoto cavità orizzontali:
        For j = 1 To mSolDx.materiali(nodo.M - 1).nY
            ' Over the rows of the bottom slab layer (counted from row 1, which holds when there
            ' is no bottom wall band) and the wall columns, every positive conductivity becomes
            ' -5. CalcBordoIni recognises -5 when it scans for a boundary start.
            ielF = 1
            For i = 0 To mParInf.materiali.Count - 1
                ' Here iiElF is the first column of layer i and ielF the last; with a single left
                ' column, layer 0 spans columns 2 to 1 + nX.
                iiElF = ielF + 1
                ielF += mParInf.materiali(i).nX
                For jj = iiElF To ielF
                    If elF.lambda(j, jj) > 0 Then elF.lambda(j, jj) = -5
                Next
            Next i
        Next

    End Sub

    ''' <summary>
    ''' Gives each empty layer (Lambda 0, thickness above 0) of the walls and slabs a negative
    ''' environment code. With no conducting layer before it, it takes the first side's environment;
    ''' otherwise, with none after it, the other side's; layers enclosed by conducting ones stay 0.
    ''' Example on mParInf with nAmb {1, 2, 2, 1}: layers with Lambda 0, 0.8, 0 become -1, 0.8, -2.
    ''' Negative Lambda values are then copied into Mu.
    ''' </summary>
    Public Overrides Sub SetMatNulli()

        Dim ico As Byte
        Dim ip, jp As Integer

        ResetMatNulli()

        'parete inferiore
        ico = 0
        ' A layer counts as conducting only with strictly positive Lambda and positive thickness,
        ' so layers already marked negative do not enclose anything.
        If mParInf.Lungh > 0 Then
            For i As Integer = 0 To mParInf.materiali.Count - 1
                If mParInf.materiali(i).Lambda = 0 And mParInf.materiali(i).Spess > 0 Then
                    ico = 0
                    For ip = 0 To i - 1
                        If mParInf.materiali(ip).Lambda > 0 And mParInf.materiali(ip).Spess > 0 Then
                            ico = 1 : Exit For
                        End If
                    Next

                    If ico = 0 Then

                        mParInf.materiali(i).Lambda = -nAmb(0)

                    Else

                        ico = 0
                        For ip = i + 1 To mParInf.materiali.Count - 1
                            If mParInf.materiali(ip).Lambda > 0 And mParInf.materiali(ip).Spess > 0 Then
                                ico = 1 : Exit For
                            End If
                        Next

                        If ico = 0 Then
                            mParInf.materiali(i).Lambda = -nAmb(1)
                        End If


                    End If
                End If
            Next i
        Else
            ' A zero-length wall has all its layers set to 0, while a zero-length slab, further
            ' on, takes its side's environment code.
            For ip = 0 To mParInf.materiali.Count - 1
                mParInf.materiali(ip).Lambda = 0
            Next ip
        End If

        'solaio destro
        If mSolDx.Lungh > 0 Then
            For i As Integer = 0 To mSolDx.materiali.Count - 1
                If mSolDx.materiali(i).Lambda = 0 And mSolDx.materiali(i).Spess > 0 Then
                    ico = 0
                    For ip = 0 To i - 1
                        If mSolDx.materiali(ip).Lambda > 0 And mSolDx.materiali(ip).Spess > 0 Then
                            ico = 1 : Exit For
                        End If
                    Next

                    If ico = 0 Then

                        ' For the right slab, the first side is nAmb(2) and the other side
                        ' nAmb(1).
                        mSolDx.materiali(i).Lambda = -nAmb(2)

                    Else

                        ico = 0
                        For ip = i + 1 To mSolDx.materiali.Count - 1
                            If mSolDx.materiali(ip).Lambda > 0 And mSolDx.materiali(ip).Spess > 0 Then
                                ico = 1 : Exit For
                            End If
                        Next

                        If ico = 0 Then
                            mSolDx.materiali(i).Lambda = -nAmb(1)
                        End If

                    End If
                End If

            Next i
        Else
            For ip = 0 To mSolDx.materiali.Count - 1
                mSolDx.materiali(ip).Lambda = -nAmb(1)
            Next ip
        End If

        'parete superiore
        If mParSup.Lungh > 0 Then

            For i As Integer = 0 To mParSup.materiali.Count - 1
                If mParSup.materiali(i).Lambda = 0 And mParSup.materiali(i).Spess > 0 Then
                    ico = 0
                    For ip = 0 To i - 1
                        If mParSup.materiali(ip).Lambda > 0 And mParSup.materiali(ip).Spess > 0 Then
                            ico = 1 : Exit For
                        End If
                    Next

                    If ico = 0 Then

                        ' For the upper wall, the first side is nAmb(3) and the other side
                        ' nAmb(2).
                        mParSup.materiali(i).Lambda = -nAmb(3)

                    Else

                        ico = 0
                        For ip = i + 1 To mParSup.materiali.Count - 1
                            If mParSup.materiali(ip).Lambda > 0 And mParSup.materiali(ip).Spess > 0 Then
                                ico = 1 : Exit For
                            End If
                        Next

                        If ico = 0 Then
                            mParSup.materiali(i).Lambda = -nAmb(2)
                        End If

                    End If
                End If

            Next i
        Else
            For ip = 0 To mParSup.materiali.Count - 1
                mParSup.materiali(ip).Lambda = 0
            Next ip
        End If

        'solaio sinistro
        If mSolSx.Lungh > 0 Then

            For i As Integer = 0 To mSolSx.materiali.Count - 1
                If mSolSx.materiali(i).Lambda = 0 And mSolSx.materiali(i).Spess > 0 Then
                    ico = 0
                    For ip = 0 To i - 1
                        If mSolSx.materiali(ip).Lambda > 0 And mSolSx.materiali(ip).Spess > 0 Then
                            ico = 1 : Exit For
                        End If
                    Next ip

                    If ico = 0 Then

                        ' For the left slab, the first side is nAmb(3) and the other side nAmb(0).
                        mSolSx.materiali(i).Lambda = -nAmb(3)

                    Else

                        ico = 0
                        For ip = i + 1 To mSolSx.materiali.Count - 1
                            If mSolSx.materiali(ip).Lambda > 0 And mSolSx.materiali(ip).Spess > 0 Then
                                ico = 1 : Exit For
                            End If
                        Next ip

                        If ico = 0 Then
                            mSolSx.materiali(i).Lambda = -nAmb(0)
                        End If

                    End If
                End If
            Next i
        Else

            For ip = 0 To mSolSx.materiali.Count - 1
                mSolSx.materiali(ip).Lambda = -nAmb(0)
            Next ip

        End If

        ' DefCavita runs between the marking and the Mu copy, so the copy sees whatever it leaves
        ' in Lambda.
        DefCavita()

        ' Copying the code into Mu keeps the marker alive through DefLambda's 1/Mu. This loop
        ' assumes both walls have N layers and the loop below assumes both slabs have M layers.
        For ip = 0 To nodo.N - 1
            If mParSup.materiali(ip).Lambda < 0 Then mParSup.materiali(ip).Mu = mParSup.materiali(ip).Lambda
            If mParInf.materiali(ip).Lambda < 0 Then mParInf.materiali(ip).Mu = mParInf.materiali(ip).Lambda
        Next ip

        For ip = 0 To nodo.M - 1
            If mSolSx.materiali(ip).Lambda < 0 Then mSolSx.materiali(ip).Mu = mSolSx.materiali(ip).Lambda
            If mSolDx.materiali(ip).Lambda < 0 Then mSolDx.materiali(ip).Mu = mSolDx.materiali(ip).Lambda
        Next ip

        For i = 0 To nodo.M - 1
            For j = 0 To nodo.N - 1
                If nodo.mat(i)(j).Lambda < 0 Then nodo.mat(i)(j).Mu = nodo.mat(i)(j).Lambda
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' Decides how many cells each layer gets and sets the grid totals Ntot (columns) and Mtot
    ''' (rows). Every component's nX and nY is cleared first; then only mParInf layers get nX and
    ''' only mSolDx layers get nY, the split that DefDeltaElFin and DefLambda use for all columns
    ''' and rows. Slabs add one column when of zero length, else mNfix; walls add mNfix rows only
    ''' when of nonzero length.
    ''' </summary>
    Protected Overrides Sub CalcDelta(ByRef iter As Integer)

        Dim elF As ClsElFin2D
        Dim dx As Integer

        'reset discretizzazione
        For ip = 0 To mParInf.materiali.Count - 1
            mParInf.materiali(ip).nX = 0 : mParInf.materiali(ip).nY = 0
        Next

        For ip = 0 To mParSup.materiali.Count - 1
            mParSup.materiali(ip).nX = 0 : mParSup.materiali(ip).nY = 0
        Next

        For ip = 0 To mSolDx.materiali.Count - 1
            mSolDx.materiali(ip).nX = 0 : mSolDx.materiali(ip).nY = 0
        Next

        For ip = 0 To mSolSx.materiali.Count - 1
            mSolSx.materiali(ip).nX = 0 : mSolSx.materiali(ip).nY = 0
        Next

        For i As Integer = 0 To nodo.mat.Count - 1
            For j As Integer = 0 To nodo.mat(0).Count - 1
                nodo.mat(i)(j).nX = 0 : nodo.mat(i)(j).nY = 0
            Next j
        Next i

        If iter = 0 Then
            elF = elFin0
        Else
            elF = elFin
        End If

        elF.Ntot = 0 : elF.Mtot = 0

        If mSolSx.Lungh = 0 Then
            elF.Ntot += 1
        Else
            elF.Ntot += mNfix
        End If

        If mSolDx.Lungh = 0 Then
            elF.Ntot += 1
        Else
            elF.Ntot += mNfix
        End If

        If mParInf.Lungh <> 0 Then elF.Mtot += mNfix
        If mParSup.Lungh <> 0 Then elF.Mtot += mNfix

        ' Cells are proportional to thickness, at least 1, and at least 2 for layers thicker than
        ' 0.01; zero-thickness layers get none. Example: mNfix 20 and layers 0.02, 0.2, 0.02
        ' (total 0.24) give 1.67→2, 16.67→17 and 2 cells, with widths 0.01, about 0.0118, and
        ' 0.01.
        For i As Integer = 0 To mParInf.materiali.Count - 1
            If mParInf.materiali(i).Spess > 0 Then
                dx = CInt(mNfix * mParInf.materiali(i).Spess / mParInf.Spess)
                If dx < 1 Then dx = 1
                If mParInf.materiali(i).Spess > 0.01 Then
                    If dx < 2 Then dx = 2
                End If
                mParInf.materiali(i).nX = dx
                mParInf.materiali(i).deltaX = mParInf.materiali(i).Spess / dx
                elF.Ntot += dx
            End If
        Next

        For i As Integer = 0 To mSolDx.materiali.Count - 1
            If mSolDx.materiali(i).Spess > 0 Then
                'dy
                dx = CInt(mNfix * mSolDx.materiali(i).Spess / mSolDx.Spess)
                If dx < 1 Then dx = 1
                If mSolDx.materiali(i).Spess > 0.01 Then
                    If dx < 2 Then dx = 2
                End If
                mSolDx.materiali(i).nY = dx
                mSolDx.materiali(i).deltaY = mSolDx.materiali(i).Spess / dx
                elF.Mtot += dx
            End If
        Next

    End Sub

    ''' <summary>
    ''' Back-solves the centre cell's conductivity as wall layer 1's thickness / (1/Um - Rse -
    ''' RsiV). Example: Um 2, Rse 0.04, RsiV 0.13 and thickness 0.05 give 0.05 / 0.33, about 0.152.
    ''' The guard compares Um with 1 over mParInf's Rse plus Rsi; outside 0 &lt; Um &lt; that limit,
    ''' Lambda becomes 0.
    ''' </summary>
    Sub CalcLambdaSb()

        If mUm > 0 And mUm < 1 / (mParInf.Rse + mParInf.Rsi) Then
            nodo.mat(1)(1).Lambda = mParInf.materiali(1).Spess / (1 / mUm - Rse - RsiV)
            nodo.mat(1)(1).Mu = 1
        Else
            nodo.mat(1)(1).Lambda = 0
        End If

    End Sub

    ''' <summary>
    ''' Sums the thicknesses of wall layers whose bottom-row grid cell conducts (Lambda above 0).
    ''' Example: layers 0.02, 0.1, 0.02 with only the middle one conducting give 0.1.
    ''' </summary>
    Function SpessTel() As Double
        Dim ValoreDiRitorno As Double = 0
        'calcolo spessore Telaio
        For j As Integer = 0 To nodo.N - 1
            If nodo.mat(nodo.M - 1)(j).Lambda > 0 Then ValoreDiRitorno += mParInf.materiali(j).Spess
        Next

        Return ValoreDiRitorno
    End Function

    ''' <summary>
    ''' Both walls take their outer resistance from boundary 0 and their inner resistance from
    ''' boundary 1. Code 0 gives elFin.Rse and any other code gives elFin.RsiV. Only the slabs' U
    ''' values are recomputed afterwards.
    ''' </summary>
    Public Overrides Sub DefRs()

        If cli.Bint(0) = 0 Then
            mParInf.Rse = elFin.Rse
            mParSup.Rse = elFin.Rse
        Else
            mParInf.Rse = elFin.RsiV
            mParSup.Rse = elFin.RsiV
        End If
        If cli.Bint(1) = 0 Then
            mParInf.Rsi = elFin.Rse
            mParSup.Rsi = elFin.Rse
        Else
            mParInf.Rsi = elFin.RsiV
            mParSup.Rsi = elFin.RsiV
        End If

        mSolSx.CalcU()
        mSolDx.CalcU()

    End Sub

    'init
    Sub New(ByVal ct As String, ByVal bs As Byte)

        MyBase.New("SB")

        ' Any mBsb other than 2 sets layers 0 and 2 of every component to 0.02, appends a 0.01
        ' layer to each slab, and raises the grid's row count to 4.
        mBsb = bs

        If mBsb <> 2 Then 'ponte scatolato

            'aggiunto riempimento intercapedine
            mParInf.materiali(0).Spess = 0.02
            mParSup.materiali(0).Spess = 0.02
            mParInf.materiali(2).Spess = 0.02
            mParSup.materiali(2).Spess = 0.02

            mSolSx.materiali(0).Spess = 0.02
            mSolDx.materiali(0).Spess = 0.02
            mSolSx.materiali(2).Spess = 0.02
            mSolDx.materiali(2).Spess = 0.02

            ' aggiunta lastra 1 cm
            Dim ElMatFin As New ClsMateriale
            ElMatFin.Spess = 0.01
            mSolDx.materiali.Add(ElMatFin.Clone)
            mSolSx.materiali.Add(ElMatFin.Clone)
            nodo.M = 4

        Else ' parete semplice

            ' With mBsb 2, the centre cell becomes category CAS with Mu 1, and the area is the
            ' right slab's layer-1 thickness; its Lambda comes later from the Um setter.
            nodo.mat(1)(1).cat = "CAS" : nodo.mat(1)(1).Mu = 1
            mArea = mSolDx.materiali(1).Spess

        End If

        ' All lengths start at 0, so by default CalcDelta gives each slab one column and each wall
        ' no rows.
        mSolDx.Lungh = 0
        mSolSx.Lungh = 0
        mParInf.Lungh = 0
        mParSup.Lungh = 0

        ' Environment numbers per slot: slots 0 and 3 use 1, slots 1 and 2 use 2. They index
        ' cli.Bint as number minus 1 and, negated, serve as void markers.
        nAmb(0) = 1
        nAmb(1) = 2
        nAmb(2) = 2
        nAmb(3) = 1

    End Sub

    ''' <summary>
    ''' Builds the internal and external flux objects from the solver results and derives the mean
    ''' transmittance. With boundary code 2 on side 0, the difference is Temper(0) - Temper(1) and
    ''' the internal fluxes read elFin(0). Otherwise the difference is Temper(1) - Temper(0) and the
    ''' internal fluxes read elFin(1); external fluxes take the negated other value.
    ''' </summary>
    Protected Overrides Sub CalcPsi()

        CalcPxy()

        ' The area is the slab band height above the bottom layer, and the second area is 0.
        ' Example: breakpoints 0.01 and 0.25 give 0.24.
        mAi1 = mSpessY(1) - mSpessY(0) : mAi2 = 0
        mAe1 = mAi1 : mAe2 = mAi2

        If cli.Bint(0) = 2 Then
            mFlEst1 = New ClsFlusso(cli.Temper(0) - cli.Temper(1), -elFin(1), mAe1, mParInf.U, 1, 0, 0, 0, 0)
            mFlEst2 = New ClsFlusso(cli.Temper(0) - cli.Temper(1), -elFin.FlSol(1), mAe2, mParSup.U, 1, 0, 0, 0, 0)
            mFlInt1 = New ClsFlusso(cli.Temper(0) - cli.Temper(1), elFin(0), mAi1, mParInf.U, 1, 0, 0, 0, 0)
            mFlInt2 = New ClsFlusso(cli.Temper(0) - cli.Temper(1), elFin.FlSol(0), mAi2, mParSup.U, 1, 0, 0, 0, 0)

        Else
            mFlInt1 = New ClsFlusso(cli.Temper(1) - cli.Temper(0), elFin(1), mAe1, mParInf.U, 1, 0, 0, 0, 0)
            mFlInt2 = New ClsFlusso(cli.Temper(1) - cli.Temper(0), elFin.FlSol(1), mAe2, mParSup.U, 1, 0, 0, 0, 0)
            mFlEst1 = New ClsFlusso(cli.Temper(1) - cli.Temper(0), -elFin(0), mAi1, mParInf.U, 1, 0, 0, 0, 0)
            mFlEst2 = New ClsFlusso(cli.Temper(1) - cli.Temper(0), -elFin.FlSol(0), mAi2, mParSup.U, 1, 0, 0, 0, 0)

        End If

        ' mUm is half the sum of both internal L2D values over the area, or 0 for zero area.
        ' Writing the field directly skips the Um setter.
        mArea = mAi1 + mAi2
        If mArea = 0 Then
            mUm = 0
        Else
            mUm = 0.5 * (mFlInt1.L2D + mFlInt2.L2D) / mArea
        End If

    End Sub


    ''' <summary>
    ''' Chooses heat transfer coefficients for the two boundaries: code 0 gets the external value
    ''' and any other code the internal one. btipo 1 uses hPe and hPiV, any other value he and hiV,
    ''' and hv and ho always receive the same value.
    ''' </summary>
    Protected Overrides Sub ScriviH(ByVal btipo As Byte)

        If btipo = 1 Then '1 temperatura mobile

            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.hPe : elFin.ho(0) = elFin.hPe
            Else
                elFin.hv(0) = elFin.hPiV : elFin.ho(0) = elFin.hPiV
            End If
            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.hPe : elFin.ho(1) = elFin.hPe
            Else
                elFin.hv(1) = elFin.hPiV : elFin.ho(1) = elFin.hPiV
            End If

        Else '0 resistenze colonne 1,posizioni 0,8

            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.he : elFin.ho(0) = elFin.he
            Else
                elFin.hv(0) = elFin.hiV : elFin.ho(0) = elFin.hiV
            End If
            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.he : elFin.ho(1) = elFin.he
            Else
                elFin.hv(1) = elFin.hiV : elFin.ho(1) = elFin.hiV
            End If

        End If

    End Sub

    ''' <summary>
    ''' Finds a starting cell in elFin.mappa and stores it in iBordoIni and jBordoIni. Index 0 scans
    ''' row Mtot rightward from column 0. Index 1 starts at row 0, column Ntot, and moves left while
    ''' mappa is zero and the cell one row up is not -5, the mark DefLambda puts on horizontal
    ''' cavities. It then raises the row while mappa stays zero. Other index values store 0, 0.
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(ByVal index As Integer)

        Dim i2, j2 As Integer

        Select Case index

            Case 0

                j2 = 0 : i2 = elFin.Mtot
                ' Row Mtot must contain a nonzero mappa cell, since this scan has no column limit.
                Do While elFin.mappa(i2, j2) = 0
                    j2 += 1
                Loop

            Case 1

                j2 = elFin.Ntot : i2 = 0
                Do While j2 > 0 AndAlso (elFin.mappa(i2, j2) = 0 And elFin.lambda(i2 + 1, j2) <> -5)
                    j2 -= 1
                Loop

                Do While i2 < elFin.mappa.GetLength(0) - 1 AndAlso elFin.mappa(i2, j2) = 0
                    i2 += 1
                Loop

        End Select

        elFin.iBordoIni(index) = i2
        elFin.jBordoIni(index) = j2

    End Sub

    ''' <summary>
    ''' Writes one grid row: the header shows the index plus 1, followed by description, mean
    ''' transmittance and area, and the row's first cell becomes current.
    ''' </summary>
    Overrides Sub ScriviRiga(ByRef grd As DataGridView, ByVal index As Integer)

        With grd.Rows(index)
            .HeaderCell.Value = (index + 1).ToString
            .Cells(0).Value = Descr
            .Cells(1).Value = Um
            .Cells(2).Value = Area
            grd.CurrentCell = .Cells(0)
        End With

    End Sub

    ''' <summary>
    ''' Two instances are equal when their grids have the same shape and cell conductivities and
    ''' their drawings match byte for byte. Both are drawn at 1000 by 1000 in mode 1, saved as BMP
    ''' in memory, and compared.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean

        If Object.ReferenceEquals(Me, obj) Then Return True
        Dim pass As ClsPonteSB = TryCast(obj, ClsPonteSB)
        If pass Is Nothing Then Return False

        If nodo.mat.Count <> pass.nodo.mat.Count Then Return False

        For i As Integer = 0 To nodo.mat.Count - 1
            Dim vg = nodo.mat(i)
            Dim vh = pass.nodo.mat(i)
            If vg.Count <> vh.Count Then Return False

            For j As Integer = 0 To vg.Count - 1
                If vg(j).Lambda <> vh(j).Lambda Then Return False
            Next
        Next

        'Se arriva qui allora i confronti delle grandezze geometriche sono tutti positivi
        Dim g1, g2 As ClsGrafSB

        g1 = New ClsGrafSB(Me)
        g1.DisegnaPonteMat(1000, 1000, 1, Nothing)
        g2 = New ClsGrafSB(pass)
        g2.DisegnaPonteMat(1000, 1000, 1, Nothing)

        ' The Using blocks dispose both rendered images once the comparison is done.
        Using ImgOra As Image = g1.img
            Using ImgOld As Image = g2.img
                Using xMsOra As New IO.MemoryStream
                    Using xMsOld As New IO.MemoryStream
                        ImgOra.Save(xMsOra, Imaging.ImageFormat.Bmp)
                        ImgOld.Save(xMsOld, Imaging.ImageFormat.Bmp)

                        Dim xBuffOra As Byte() = xMsOra.GetBuffer
                        Dim xBuffOld As Byte() = xMsOld.GetBuffer

                        Return xBuffOra.SequenceEqual(xBuffOld)
                    End Using
                End Using
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Hashes only the grid's row count and the first cell's Lambda, both of which Equals compares,
    ''' so equal objects hash alike. Example: 4 rows give 17 * 23 + 4 = 395 before the Lambda hash
    ''' is folded in.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer

        Dim hasch As Integer = 17
        hasch = hasch * 23 + nodo.mat.Count.GetHashCode

        If nodo.mat.Count > 0 Then
            If nodo.mat(0).Count > 0 Then hasch = hasch * 23 + nodo.mat(0)(0).Lambda.GetHashCode
        End If

        Return hasch

    End Function

    ''' <summary>
    ''' No component list applies to this bridge, so the grid is hidden.
    ''' </summary>
    Public Overrides Sub CaricaComp(ByRef GrdComp As System.Windows.Forms.DataGridView)
        GrdComp.Visible = False
    End Sub

    ''' <summary>
    ''' Appends a report section with four parts: a two-picture table (drawing modes 2 and 1 at 325
    ''' by 200), the boundary conditions, the main results, and the hygrothermal checks.
    ''' </summary>
    Public Overrides Sub ScriviDettaglioPon(ByRef sec As MigraDocCore.DocumentObjectModel.Section)

        Dim tb As MigraDocCore.DocumentObjectModel.Tables.Table
        Dim c As MigraDocCore.DocumentObjectModel.Color
        Dim itb As Integer
        Dim rw As MigraDocCore.DocumentObjectModel.Tables.Row
        Dim grS As ClsGrafSB
        Dim tr As Tuple(Of Char, System.Drawing.Color, System.Drawing.Font)

        tb = sec.AddTable : tb.Borders.Width = 0
        tb.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        tb.AddColumn("8.5cm") : tb.AddColumn("8.5cm")
        rw = tb.AddRow

        grS = New ClsGrafSB(Me)
        ' The same ClsGrafSB draws twice, and each image is added to its cell before the next
        ' draw.
        grS.DisegnaPonteMat(325, 200, 2, Nothing)
        ZenvozoRtfRep.AddImageToParagraph(grS.img, rw.Cells(0).AddParagraph, 0, MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center)

        grS.DisegnaPonteMat(325, 200, 1, Nothing)
        ZenvozoRtfRep.AddImageToParagraph(grS.img, rw.Cells(1).AddParagraph, 0, MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center)

        '**
        sec.AddParagraph() : sec.AddParagraph("Condizioni al contorno").Format.Font.Italic = True
        tb = sec.AddTable : tb.Borders.Width = 1
        tb.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        tb.AddColumn("1cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
        tb.AddColumn("10cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left
        tb.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
        tb.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right

        tb.AddRow()
        tb.Rows.Item(0).Shading.Color = ZenvozoRtfRep.lightGray
        tb.Rows.Item(0).Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center

        tb(0, 1).AddParagraph("Tipologia")

        With tb(0, 2).AddParagraph
            .AddFormattedText("q", "sym")
            .AddText($"{vbCrLf}[°C]")
        End With

        tb(0, 3).AddParagraph($"UR{vbCrLf}[%]")

        itb = 0
        ' Only boundaries with non-negative codes are listed. The number shown is the boundary
        ' index plus 1, and humidity stored as a fraction prints as a percentage, so 0.65 shows
        ' 65.0.
        For i As Integer = 0 To cli.Bint.Length - 1

            If cli.Bint(i) < 0 Then Continue For
            tb.AddRow() : itb += 1
            tb(itb, 0).AddParagraph((i + 1).ToString)
            tb(itb, 2).AddParagraph((cli.Temper(i)).ToString("0.0"))
            tb(itb, 3).AddParagraph((100 * cli.UR(i)).ToString("0.0"))

            ' Codes 0, 1 and 2 choose the colour and label; any other code leaves the type cell
            ' empty.
            Select Case cli.Bint(i)
                Case 0
                    c = MigraDocCore.DocumentObjectModel.Colors.Blue
                    tb(itb, 0).Format.Font.Color = c : tb(itb, 1).Format.Font.Color = c
                    tb(itb, 1).AddParagraph("Ambiente esterno")
                Case 1
                    c = MigraDocCore.DocumentObjectModel.Colors.Green
                    tb(itb, 0).Format.Font.Color = c : tb(itb, 1).Format.Font.Color = c
                    tb(itb, 1).AddParagraph("Ambiente interno non riscaldato")
                Case 2
                    c = MigraDocCore.DocumentObjectModel.Colors.Red
                    tb(itb, 0).Format.Font.Color = c : tb(itb, 1).Format.Font.Color = c
                    tb(itb, 1).AddParagraph("Ambiente interno riscaldato")

            End Select

        Next

        '******************
        sec.AddParagraph() : sec.AddParagraph("Principali risultati del calcolo").Format.Font.Italic = True
        tb = sec.AddTable : tb.Borders.Width = 1
        tb.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        tb.AddColumn("12cm").Shading.Color = ZenvozoRtfRep.lightGray
        tb.AddColumn("5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center

        rw = tb.AddRow
        rw(0).AddParagraph("Trasmittanza media [W/m²K]") : rw(1).AddParagraph(Um.ToString("0.000"))

        rw = tb.AddRow
        rw(0).AddParagraph("Resistenza media [m²K/W]") : rw(1).AddParagraph(Rm.ToString("0.000"))

        rw = tb.AddRow
        rw(0).AddParagraph("Area [m²]") : rw(1).AddParagraph(Area.ToString("0.000"))

        rw = tb.AddRow
        rw(0).AddParagraph("Flusso interno [W]") : rw(1).AddParagraph(FlussoInt.ToString("0.000"))

        rw = tb.AddRow
        rw(0).AddParagraph("Flusso esterno [W]") : rw(1).AddParagraph(FlussoEst.ToString("0.000"))


        '******************
        sec.AddParagraph() : sec.AddParagraph("Verifiche igrotermiche").Format.Font.Italic = True
        tb = sec.AddTable : tb.Borders.Width = 1
        tb.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center

        tb.AddColumn("12cm").Shading.Color = ZenvozoRtfRep.lightGray
        tb.AddColumn("5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center

        rw = tb.AddRow
        rw(0).AddParagraph("Temperatura superficiale minima di progetto [°C]") : rw(1).AddParagraph(TempSupIntMin.ToString("0.0"))

        rw = tb.AddRow
        rw(0).AddParagraph("Temperatura superficiale minima per evitare il rischio di muffa [°C]") : rw(1).AddParagraph(cli.TemperSupMin80.ToString("0.0"))

        rw = tb.AddRow
        rw(0).AddParagraph("Temperatura superficiale minima per evitare condensa superficiale [°C]") : rw(1).AddParagraph(cli.TemperSupMin100.ToString("0.0"))

        rw = tb.AddRow
        rw(0).AddParagraph("Esito della verifica del rischio di formazione di muffa")
        ' The check passes when Bmuffa is 0, and True converts to byte 1. The character, colour
        ' and font returned by SetComparisonResult are written as formatted text; the condensation
        ' check below works the same way with Bcond.
        tr = ZenvozoRif.SetComparisonResult(Convert.ToByte(Bmuffa = 0))
        With rw(1).AddParagraph
            .AddFormattedText(tr.Item1, New MigraDocCore.DocumentObjectModel.Font(tr.Item3.OriginalFontName) With {.Color = New MigraDocCore.DocumentObjectModel.Color(tr.Item2.R, tr.Item2.G, tr.Item2.B)})
        End With

        rw = tb.AddRow
        rw(0).AddParagraph("Esito della verifica del rischio di condensa superficiale")
        tr = ZenvozoRif.SetComparisonResult(Convert.ToByte(Bcond = 0))
        With rw(1).AddParagraph
            .AddFormattedText(tr.Item1, New MigraDocCore.DocumentObjectModel.Font(tr.Item3.OriginalFontName) With {.Color = New MigraDocCore.DocumentObjectModel.Color(tr.Item2.R, tr.Item2.G, tr.Item2.B)})
        End With
    End Sub

    ''' <summary>
    ''' Lists each distinct conducting grid material once, keyed by description and scanned row by
    ''' row from row 0. The first cell with a given description supplies the colour swatch and
    ''' Lambda. A note section follows only when Nota is not empty.
    ''' </summary>
    Public Overrides Sub ScriviDescrMat(ByRef sec As MigraDocCore.DocumentObjectModel.Section)

        Dim tb As MigraDocCore.DocumentObjectModel.Tables.Table
        Dim itb As Integer
        Dim r As MigraDocCore.DocumentObjectModel.Tables.Row

        sec.AddParagraph() : sec.AddParagraph("Descrizione materiali - nel nodo").Format.Font.Italic = True
        tb = sec.AddTable : tb.Borders.Width = 1 : tb.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        tb.AddColumn("1cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
        tb.AddColumn("13cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left
        tb.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
        r = tb.AddRow() : r.Shading.Color = ZenvozoRtfRep.lightGray : r.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
        r(1).AddParagraph("Materiale")
        With r(2).AddParagraph
            .AddFormattedText("l", "sym")
            .AddText($"{vbCrLf}[W/mK]")
        End With

        Dim vd = New System.Collections.ObjectModel.Collection(Of String)
        itb = 0
        For i As Integer = 0 To nodo.mat.Count - 1
            ' Columns use row 0's count, so every row is taken to have that many cells.
            For j As Integer = 0 To nodo.mat(0).Count - 1
                If nodo.mat(i)(j).Lambda > 0 AndAlso Not vd.Contains(nodo.mat(i)(j).Descr) Then
                    vd.Add(nodo.mat(i)(j).Descr)
                    itb += 1 : r = tb.AddRow()
                    r(0).AddParagraph(itb.ToString)
                    With nodo.mat(i)(j)
                        r(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(.Colore.A, .Colore.R, .Colore.G, .Colore.B)
                        r(1).AddParagraph(.Descr)
                        r(2).AddParagraph(.Lambda.ToString("0.000"))
                    End With
                End If
            Next
        Next

        If Not String.IsNullOrEmpty(Nota) Then
            '******************
            sec.AddParagraph() : sec.AddParagraph("Nota").Format.Font.Italic = True
            tb = sec.AddTable : tb.Borders.Width = 1 : tb.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
            tb.AddColumn("17cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left

            r = tb.AddRow()
            r(0).AddParagraph(Nota)
        End If

    End Sub


End Class

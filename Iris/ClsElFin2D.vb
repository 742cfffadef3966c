' Computes a two-dimensional field on a rectangular grid of cells with bilinear finite elements: a
' temperature run (bTipo 0) weighted by lambda and a vapour run (bTipo 1) weighted by |mu1|. Ntot,
' Mtot and Nvuoto have to be set, and the arrays sized by Ridim and filled, before Calcola numbers
' the nodes in mappa, assembles the symmetric matrix mat and the load tn through ScriviMat and
' ElementoMatrice, and solves in place with Risolvi. Cells with positive lambda are material; a
' negative lambda marks an environment cell, and Namb turns it into the index that picks the
' ambient value in te and the film coefficient. After a temperature run, CalcTempSup follows a
' material/environment contour with StepBordo, storing surface temperatures and path lengths and
' adding the exchanged flux into the FlPar, FlSol, FlFinV and FlFinH totals.
Imports System.Math
Imports it.zenvozo.base

Public Class ClsElFin2D
    ''' <summary>
    ''' Surface resistances. Each setter below keeps the matching coefficient (mhe, mhiV, mhiOa,
    ''' mhiOb) at the reciprocal of its resistance when the new value is positive.
    ''' </summary>
    Protected mRse As Double = 0.04
    Protected mRsiV As Double = 0.13
    Protected mRsiOa As Double = 0.1
    Protected mRsiOb As Double = 0.17

    ''' <summary>
    ''' Defaults are the reciprocals of the resistance defaults above, e.g. mhiOa = 1/0.1 = 10 and
    ''' mhe = 1/0.04 = 25.
    ''' </summary>
    Protected mhiV As Double = 1 / 0.13
    Protected mhiOa As Double = 10
    Protected mhiOb As Double = 1 / 0.17
    Protected mhe As Double = 25
    ''' <summary>
    ''' Of these, only mhPiOb is used in assembly, by ScriviMat for the top-edge exchange in a
    ''' vapour run; the rest are only returned by their properties.
    ''' </summary>
    Protected mhPe As Double = 427
    Protected mhPiV As Double = 125
    Protected mhPiOa As Double = 250
    Protected mhPiOb As Double = 1 / 0.03
    ''' <summary>
    ''' Film coefficients per environment index from Namb (0..3 at first): mhv for vertical edges,
    ''' whose lengths come from deltaY, and mho for horizontal edges, whose lengths come from
    ''' deltaX. The hv/ho setters grow them.
    ''' </summary>
    Protected mhv(3) As Double
    Protected mho(3) As Double
    ''' <summary>
    ''' Cell sizes from index 1: deltaX(j) is the width of column j and deltaY(i) the height of row
    ''' i, so node column j lies at deltaX(1)+...+deltaX(j).
    ''' </summary>
    Public deltaX() As Double
    Public deltaY() As Double
    ''' <summary>
    ''' Per-cell values indexed (row, column) from 1, so row 0 and column 0 are not read as cells.
    ''' lambda &gt; 0 is material with that conductivity and lambda &lt; 0 is an environment cell.
    ''' mu1 is used as |mu1| in a vapour run, and its sign sets the flag that StepBordo returns.
    ''' </summary>
    Public lambda(,) As Double
    Public mu1(,) As Double
    ''' <summary>
    ''' Node number (1-based, row by row) for each grid point (row 0..mMtot, column 0..mNtot); 0
    ''' where no adjacent cell is material.
    ''' </summary>
    Public mappa(,) As Integer
    ''' <summary>
    ''' Load vector during assembly; Risolvi overwrites it with the solution in tn(1..mNmat).
    ''' </summary>
    Protected tn() As Double
    ''' <summary>
    ''' System matrix: only its lower triangle is assembled, it is mirrored before solving, and
    ''' Risolvi replaces it in place with its Cholesky factor.
    ''' </summary>
    Protected mat(,) As Double
    ''' <summary>
    ''' Node results copied from tn by Calcola, indexed by node number: temp after a temperature
    ''' run, press after a vapour run.
    ''' </summary>
    Public temp() As Double = New Double(1) {}
    Public press() As Double
    ''' <summary>
    ''' Per contour Index (0..3): the temperature at each visited node and the cumulative path
    ''' length up to it, both written by CalcTempSup.
    ''' </summary>
    Protected mTempSup(,) As Double
    ''' <summary>
    ''' The lowest surface temperature seen on flag-0 steps while Bint is set, and the nodes that
    ''' match it within 0.0001. Each temperature run resets the value to 1000, and it carries across
    ''' CalcTempSup calls.
    ''' </summary>
    Protected mTempSupIntMin As Double
    Protected mXsup(,) As Double
    Protected mIndTempSupMin As New List(Of Integer)
    Public dimN, dimM As Integer
    Protected mNtot, mMtot As Integer
    ''' <summary>
    ''' mNvuoto is the caller's count of grid points without a node and serves only to size mat and
    ''' tn. ScriviMat then sets mNmat to the real node count.
    ''' </summary>
    Protected mNmat, mNvuoto As Integer
    ''' <summary>
    ''' Flux totals per contour Index, zeroed and accumulated by CalcTempSup.
    ''' </summary>
    Private mFlPar(3) As Double
    Private mFlSol(3) As Double
    Private mFlFinH(3) As Double
    Private mFlFinV(3) As Double
    Public annulla As Byte
    ''' <summary>
    ''' Start and end node (row, column) of each contour. CalcTempSup starts at the Ini pair and
    ''' compares rows with the Fin row to decide where flux goes.
    ''' </summary>
    Public iBordoIni(3) As Integer
    Public jBordoIni(3) As Integer
    Public iBordoFin(3) As Integer
    Public jBordoFin(3) As Integer

    ''' <summary>
    ''' Returns the physical {x, y} of a node number by scanning mappa for it and summing the sizes
    ''' up to its column and row. E.g. a node at row 2, column 3 gives x =
    ''' deltaX(1)+deltaX(2)+deltaX(3) and y = deltaY(1)+deltaY(2). A number that is zero, negative
    ''' or absent gives {0, 0}.
    ''' </summary>
    Public Function IndToCoord(ByVal indice As Integer) As Double()
        Dim i, j As Integer, Dx As Double, Dy As Double
        If indice > 0 Then
            For i1 As Integer = 0 To mMtot
                For j1 As Integer = 0 To mNtot
                    If mappa(i1, j1) = indice Then
                        i = i1
                        j = j1
                        ' Exit For leaves only the column loop; the check below then stops the row
                        ' loop once a match away from the origin is found. A match at (0,0) keeps
                        ' scanning but finds nothing more, because ScriviMat gives each number
                        ' once.
                        Exit For
                    End If
                Next
                If i + j > 0 Then Exit For
            Next
        End If
        Dx = 0
        For e As Integer = 1 To j
            Dx += deltaX(e)
        Next
        Dy = 0
        For e As Integer = 1 To i
            Dy += deltaY(e)
        Next
        Return {Dx, Dy}
    End Function
    ''' <summary>
    ''' Tells whether two node numbers lie in the same row one column apart or less, or in the same
    ''' column one row apart or less; diagonal neighbours give False. A number that is not found, or
    ''' a product k1*k2 that is not positive, leaves that position at (0,0), and equal numbers give
    ''' True.
    ''' </summary>
    Public Function Adiac(ByVal k1 As Integer, ByVal k2 As Integer) As Boolean
        Dim i1, j1, i2, j2 As Integer, t1, t2, r As Boolean
        t1 = False
        t2 = False
        If k1 * k2 > 0 Then
            For i As Integer = 0 To mMtot
                For j As Integer = 0 To mNtot
                    If mappa(i, j) = k1 Then
                        i1 = i
                        j1 = j
                        t1 = True
                        If t2 Then Exit For
                    End If
                    If mappa(i, j) = k2 Then
                        i2 = i
                        j2 = j
                        t2 = True
                        If t1 Then Exit For
                    End If
                Next
                If t1 And t2 Then Exit For
            Next
        End If
        r = False
        If i1 = i2 Then
            If Abs(j1 - j2) <= 1 Then r = True
        ElseIf j1 = j2 Then
            If Abs(i1 - i2) <= 1 Then r = True
        End If
        Return r
    End Function
    ''' <summary>
    ''' Moves (i, j) one grid step along the line between a material cell and an environment cell,
    ''' keeping the material on the same side of the direction of travel. It returns {temperature at
    ''' the new node, signed Dx, signed Dy, environment index, flag}. The four cases are tried in
    ''' order and the first match wins. The flag is 0 unless mu1 of the material cell is negative;
    ''' then it is 1 when the node row (column for horizontal steps) is 1 or one less than the last,
    ''' and 2 otherwise.
    ''' </summary>
    Public Function StepBordo(ByRef i As Integer, ByRef j As Integer) As Double()
        Dim Te, Dx, Dy As Double, k, c As Integer, t As Byte = 0

        ' Negative coordinates give environment index 4 and only four elements, with no flag.
        If i < 0 Or j < 0 Then Return {0, 0, 0, 4}
        If j < mNtot And i < mMtot Then
            ' Material to the left and environment to the right of column line j below the node:
            ' step down. Dy is read after the increment, so it is the height of the row just
            ' crossed.
            If lambda(i + 1, j) > 0 And lambda(i + 1, j + 1) < 0 Then
                k = Namb(lambda(i + 1, j + 1))
                If mu1(i + 1, j) < 0 Then If i = 1 Or i = mMtot - 1 Then t = 1 Else t = 2
                i += 1
                Dx = 0
                Dy = deltaY(i)
                ' If the new position falls outside mappa, c stays 0 and the temperature is read
                ' from temp(0).
                Try
                    c = mappa(i, j)
                Catch ex As Exception

                End Try
                Te = temp(c)
                Return {Te, Dx, Dy, k, t}
            End If
        End If
        If j < mNtot Then
            ' Environment to the left and material to the right of column line j above the node:
            ' step up. Dy is negative and uses the row height before the decrement.
            If lambda(i, j) < 0 And lambda(i, j + 1) > 0 Then
                k = Namb(lambda(i, j))
                If mu1(i, j + 1) < 0 Then If i = 1 Or i = mMtot - 1 Then t = 1 Else t = 2
                Dx = 0
                Dy = -deltaY(i)
                i -= 1
                Try
                    c = mappa(i, j)
                Catch ex As Exception

                End Try
                Te = temp(c)
                Return {Te, Dx, Dy, k, t}
            End If
        End If
        If i < mMtot Then
            ' Material above and environment below row line i, to the left of the node: step left
            ' by deltaX(j), read before the decrement.
            If lambda(i, j) > 0 And lambda(i + 1, j) < 0 Then
                k = Namb(lambda(i + 1, j))
                If mu1(i, j) < 0 Then If j = 1 Or j = mNtot - 1 Then t = 1 Else t = 2
                Dx = -deltaX(j)
                Dy = 0
                j -= 1
                Try
                    c = mappa(i, j)
                Catch ex As Exception

                End Try
                Te = temp(c)
                Return {Te, Dx, Dy, k, t}
            End If
        End If
        If j < mNtot And i < mMtot Then
            ' Environment above and material below row line i, to the right of the node: step
            ' right by the width of the column entered.
            If lambda(i, j + 1) < 0 And lambda(i + 1, j + 1) > 0 Then
                k = Namb(lambda(i, j + 1))
                If mu1(i + 1, j + 1) < 0 Then If j = 1 Or j = mNtot - 1 Then t = 1 Else t = 2
                j += 1
                Dx = deltaX(j)
                Dy = 0
                Try
                    c = mappa(i, j)
                Catch ex As Exception

                End Try
                Te = temp(c)
                Return {Te, Dx, Dy, k, t}
            End If
        End If
        ' No matching edge: environment index 4, which ends the walk in CalcTempSup.
        Return {0, 0, 0, 4, 0}
    End Function
    ''' <summary>
    ''' Allocates the geometry arrays for the current Ntot and Mtot and discards their earlier
    ''' contents. mappa is created only when missing; Calcola reallocates it before each assembly.
    ''' </summary>
    Public Sub Ridim()
        deltaX = New Double(mNtot) {}
        deltaY = New Double(mMtot) {}
        lambda = New Double(mMtot, mNtot) {}
        mu1 = New Double(mMtot, mNtot) {}
        If mappa Is Nothing Then mappa = New Integer(mMtot, mNtot) {}
    End Sub
    ''' <summary>
    ''' Decodes a negative lambda into an environment index. -1 to -4 give 0 to 3 (e.g. -3 gives 2).
    ''' -5 gives 4, which assembly treats as no exchange and StepBordo as the end of a contour.
    ''' Values at or below -10 give 4 plus the tens, e.g. -20 gives 6; such indexes need mhv/mho
    ''' grown through the hv/ho setters. CInt rounds halves to even.
    ''' </summary>
    Public Function Namb(ByVal la As Double) As Integer
        If la <= -10 Then
            Return 4 + CInt(-la / 10)
        Else
            Return CInt(-la - 1)
        End If
    End Function
    ''' <summary>
    ''' Numbers the nodes row by row in mappa. For each node it adds element and edge-exchange terms
    ''' to mat through ElementoMatrice, and ambient loads te(j)*h*L/2 to tn; at the end it mirrors
    ''' the lower triangle into the upper one. A grid point gets a node only if at least one of its
    ''' up to four surrounding cells is material. Exchange applies only on an edge between one
    ''' material and one environment cell, so the outer grid border and the four corners add nothing
    ''' except the vapour-run top edge.
    ''' </summary>
    Protected Sub ScriviMat(ByVal bTipo As Byte, ByVal te() As Double)
        Dim k As Integer = 0, indX, indY As Integer
        ' Material flags of the four cells around the current node: first index 0 for the row
        ' above and 1 below, second index 0 for the column to the left and 1 to the right.
        ' Overwritten for every node.
        Dim ind(,) As Byte = {{0, 0}, {0, 0}}
        Dim i, di1, di0, dj1, dj0, hY0, hY1, hX0, hX1 As Double
        Dim j As Integer
        ' Top-left corner: only cell (1,1) touches it.
        If lambda(1, 1) > 0 Then
            k += 1
            mappa(0, 0) = k
            ind(0, 0) = 0
            ind(0, 1) = 0
            ind(1, 0) = 0
            ind(1, 1) = 1
            ElementoMatrice(k, 0, 0, ind, 0, 0, 0, 0, bTipo)
        End If
        ' Top row: the two cells below decide whether the node exists, and the vertical edge under
        ' the node (length deltaY(1)) takes the mhv coefficient of whichever of them is
        ' environment.
        For indX = 1 To mNtot - 1
            If lambda(1, indX) > 0 Or lambda(1, indX + 1) > 0 Then
                k += 1
                mappa(0, indX) = k
                ind(0, 0) = 0
                ind(0, 1) = 0
                If lambda(1, indX) > 0 Then ind(1, 0) = 1 Else ind(1, 0) = 0
                If lambda(1, indX + 1) > 0 Then ind(1, 1) = 1 Else ind(1, 1) = 0
                hX0 = 0
                hX1 = 0
                hY1 = 0
                If ind(1, 0) = 0 Then
                    j = Namb(lambda(1, indX))
                    If j <> 4 Then hX0 = mhv(j)
                End If
                If ind(1, 1) = 0 Then
                    j = Namb(lambda(1, indX + 1))
                    If j <> 4 Then hX0 = mhv(j)
                End If
                If hX0 > 0 Then tn(k) = te(j) * hX0 * deltaY(1) / 2
                ' In a vapour run with te(0) or te(1) below zero, the top edge also exchanges with
                ' ZenvozoUtil.PressSat at the node's temperature. temp(k) must come from a
                ' temperature run on the same lambda, so that node number k matches.
                If bTipo = 1 And (te(0) < 0 Or te(1) < 0) Then
                    If ind(1, 0) = 1 Then
                        hX1 = mhPiOb
                        tn(k) += ZenvozoUtil.PressSat(temp(k), 0) * hX1 * deltaX(indX) / 2
                    End If
                    If ind(1, 1) = 1 Then
                        hY1 = mhPiOb
                        tn(k) += ZenvozoUtil.PressSat(temp(k), 0) * hY1 * deltaX(indX + 1) / 2
                    End If
                End If
                ' Local names differ from the parameter slots here: hX1 goes in as the left
                ' horizontal edge, hY1 as the right one, and hX0 as the lower vertical edge.
                ElementoMatrice(k, indX, 0, ind, hX1, hY1, 0, hX0, bTipo)
            End If
        Next
        ' Top-right corner: only cell (1, mNtot) touches it.
        If lambda(1, mNtot) > 0 Then
            k += 1
            mappa(0, mNtot) = k
            ind(0, 0) = 0
            ind(0, 1) = 0
            ind(1, 0) = 1
            ind(1, 1) = 0
            ElementoMatrice(k, mNtot, 0, ind, 0, 0, 0, 0, bTipo)
        End If
        ' Left column: the horizontal edge to the right of the node (length deltaX(1)) exchanges
        ' with whichever cell above or below is environment, and it enters ElementoMatrice as the
        ' right horizontal edge.
        For indY = 1 To mMtot - 1
            If lambda(indY, 1) > 0 Or lambda(indY + 1, 1) > 0 Then
                k += 1
                mappa(indY, 0) = k
                ind(0, 0) = 0
                If lambda(indY, 1) > 0 Then ind(0, 1) = 1 Else ind(0, 1) = 0
                ind(1, 0) = 0
                If lambda(indY + 1, 1) > 0 Then ind(1, 1) = 1 Else ind(1, 1) = 0
                hY1 = 0
                If ind(0, 1) = 0 Then
                    j = Namb(lambda(indY, 1))
                    hY1 = mho(j)
                End If
                If ind(1, 1) = 0 Then
                    j = Namb(lambda(indY + 1, 1))
                    hY1 = mho(j)
                End If
                ElementoMatrice(k, 0, indY, ind, 0, hY1, 0, 0, bTipo)
                If hY1 > 0 Then tn(k) = te(j) * hY1 * deltaX(1) / 2
            End If
            ' Interior node: any of its four cells may be material or environment.
            For indX = 1 To mNtot - 1
                If lambda(indY, indX) > 0 Or
                    lambda(indY, indX + 1) > 0 Or
                    lambda(indY + 1, indX) > 0 Or
                    lambda(indY + 1, indX + 1) > 0 Then
                    k += 1
                    mappa(indY, indX) = k
                    If lambda(indY, indX) > 0 Then
                        ind(0, 0) = 1
                    Else
                        ind(0, 0) = 0
                    End If
                    If lambda(indY, indX + 1) > 0 Then
                        ind(0, 1) = 1
                    Else
                        ind(0, 1) = 0
                    End If
                    If lambda(indY + 1, indX) > 0 Then
                        ind(1, 0) = 1
                    Else
                        ind(1, 0) = 0
                    End If
                    If lambda(indY + 1, indX + 1) > 0 Then
                        ind(1, 1) = 1
                    Else
                        ind(1, 1) = 0
                    End If
                    di1 = 0
                    di0 = 0
                    dj1 = 0
                    dj0 = 0
                    ' Each environment cell, unless its index is 4, gives its coefficient to the
                    ' edges it shares with material neighbours: mhv to the vertical edge (deltaY
                    ' of its row) through dj0 or dj1, and mho to the horizontal edge (deltaX of
                    ' its column) through di0 or di1, each with a load te(j)*h*L/2. E.g. if only
                    ' the upper-left cell is environment with lambda -1, tn(k) gains
                    ' te(0)*(mhv(0)*deltaY(indY) + mho(0)*deltaX(indX))/2.
                    If ind(0, 0) = 0 Then
                        j = Namb(lambda(indY, indX))
                        If j <> 4 Then
                            If ind(0, 1) > 0 Then
                                dj0 = mhv(j)
                                tn(k) += te(j) * dj0 * deltaY(indY) / 2
                            End If
                            If ind(1, 0) > 0 Then
                                di0 = mho(j)
                                tn(k) += te(j) * di0 * deltaX(indX) / 2
                            End If
                        End If
                    End If
                    If ind(0, 1) = 0 Then
                        j = Namb(lambda(indY, indX + 1))
                        If j <> 4 Then
                            If ind(0, 0) > 0 Then
                                dj0 = mhv(j)
                                tn(k) += te(j) * dj0 * deltaY(indY) / 2
                            End If
                            If ind(1, 1) > 0 Then
                                di1 = mho(j)
                                tn(k) += te(j) * di1 * deltaX(indX + 1) / 2
                            End If
                        End If
                    End If
                    If ind(1, 0) = 0 Then
                        j = Namb(lambda(indY + 1, indX))
                        If j <> 4 Then
                            If ind(1, 1) > 0 Then
                                dj1 = mhv(j)
                                tn(k) += te(j) * dj1 * deltaY(indY + 1) / 2
                            End If
                            If ind(0, 0) > 0 Then
                                di0 = mho(j)
                                tn(k) += te(j) * di0 * deltaX(indX) / 2
                            End If
                        End If
                    End If
                    If ind(1, 1) = 0 Then
                        j = Namb(lambda(indY + 1, indX + 1))
                        If j <> 4 Then
                            If ind(1, 0) > 0 Then
                                dj1 = mhv(j)
                                tn(k) += te(j) * dj1 * deltaY(indY + 1) / 2
                            End If
                            If ind(0, 1) > 0 Then
                                di1 = mho(j)
                                tn(k) += te(j) * di1 * deltaX(indX + 1) / 2
                            End If
                        End If
                    End If
                    ElementoMatrice(k, indX, indY, ind, di0, di1, dj0, dj1, bTipo)
                End If
            Next
            ' Right column: the horizontal edge to the left of the node (length deltaX(mNtot))
            ' exchanges with whichever cell above or below is environment.
            If lambda(indY, mNtot) > 0 Or lambda(indY + 1, mNtot) > 0 Then
                k += 1
                mappa(indY, mNtot) = k
                If lambda(indY, mNtot) > 0 Then ind(0, 0) = 1 Else ind(0, 0) = 0
                ind(0, 1) = 0
                If lambda(indY + 1, mNtot) > 0 Then ind(1, 0) = 1 Else ind(1, 0) = 0
                ind(1, 1) = 0
                di0 = 0
                If ind(0, 0) = 0 Then
                    j = Namb(lambda(indY, mNtot))
                    If ind(1, 0) > 0 Then di0 = mho(j)
                End If
                If ind(1, 0) = 0 Then
                    j = Namb(lambda(indY + 1, mNtot))
                    If ind(0, 0) > 0 Then di0 = mho(j)
                End If
                If di0 > 0 Then tn(k) = te(j) * di0 * deltaX(mNtot) / 2
                ElementoMatrice(k, mNtot, indY, ind, di0, 0, 0, 0, bTipo)
            End If
        Next
        ' Bottom-left corner: only cell (mMtot, 1) touches it.
        If lambda(mMtot, 1) > 0 Then
            k += 1
            mappa(mMtot, 0) = k
            ind(0, 0) = 0
            If lambda(mMtot, 1) > 0 Then ind(0, 1) = 1 Else ind(0, 1) = 0
            ind(1, 0) = 0
            ind(1, 1) = 0
            ElementoMatrice(k, 0, mMtot, ind, 0, 0, 0, 0, bTipo)
        End If
        ' Bottom row: the vertical edge above the node (length deltaY(mMtot)) exchanges, and it is
        ' passed as the upper vertical edge.
        For indX = 1 To mNtot - 1
            If lambda(mMtot, indX) > 0 Or lambda(mMtot, indX + 1) > 0 Then
                k += 1
                mappa(mMtot, indX) = k
                If lambda(mMtot, indX) > 0 Then ind(0, 0) = 1 Else ind(0, 0) = 0
                If lambda(mMtot, indX + 1) > 0 Then ind(0, 1) = 1 Else ind(0, 1) = 0
                ind(1, 0) = 0
                ind(1, 1) = 0
                dj1 = 0
                If ind(0, 0) = 0 Then
                    j = Namb(lambda(mMtot, indX))
                    If ind(0, 1) > 0 Then dj1 = mhv(j)
                End If
                If ind(0, 1) = 0 Then
                    j = Namb(lambda(mMtot, indX + 1))
                    If ind(0, 0) > 0 Then dj1 = mhv(j)
                End If
                ElementoMatrice(k, indX, mMtot, ind, 0, 0, dj1, 0, bTipo)
                If dj1 > 0 Then tn(k) = te(j) * dj1 * deltaY(mMtot) / 2
            End If
        Next
        ' Bottom-right corner: only cell (mMtot, mNtot) touches it.
        If lambda(mMtot, mNtot) > 0 Then
            k += 1
            mappa(mMtot, mNtot) = k
            If lambda(mMtot, mNtot) > 0 Then ind(0, 0) = 1 Else ind(0, 0) = 0
            ind(0, 1) = 0
            ind(1, 0) = 0
            ind(1, 1) = 0
            ElementoMatrice(k, mNtot, mMtot, ind, 0, 0, 0, 0, bTipo)
        End If
        ' The real node count replaces the estimate Calcola used for sizing.
        mNmat = k
        ' ElementoMatrice writes only toward lower numbers (left, above, above-left, above-right),
        ' so copying each mat(i2, i1) into mat(i1, i2) completes the symmetric matrix.
        For i1 As Integer = 1 To mNmat
            For i2 As Integer = i1 + 1 To mNmat
                mat(i1, i2) = mat(i2, i1)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Walks contour Index from (iBordoIni, jBordoIni) with StepBordo. At each node it records the
    ''' temperature in mTempSup and the cumulative length in mXsup, and it adds h*(te -
    ''' Tmean)*length for every step to the totals, Tmean being the mean of the step's end
    ''' temperatures. Lengths weighted by hv sit in Xp/LVert and those weighted by ho in Yp/LOriz.
    ''' Flagged steps fill the PotVert/PotOriz pair, whose share goes to the FlFin totals or to Ds.
    ''' It needs temp, mappa and the surface arrays from a temperature run of Calcola.
    ''' </summary>
    Public Sub CalcTempSup(ByVal Index As Integer, ByVal Bint As Boolean, ByVal nPW As Integer, ByVal te() As Double)

        Dim i, j As Integer, S() As Double, Ds As Double, h As Integer, c As Integer, te1 As Double, hh As Integer
        Dim Dx, Dy, DTe, teVert, teOriz, PotVert, PotOriz, LVert, LOriz As Double, Xp As Double, Yp As Double, Fin As Boolean
        Ds = 0
        h = 0
        mFlPar(Index) = 0
        mFlSol(Index) = 0
        mFlFinV(Index) = 0
        mFlFinH(Index) = 0
        i = iBordoIni(Index)
        j = jBordoIni(Index)
        ' The first entry is the start node itself, at path length 0.
        c = mappa(i, j)
        mTempSup(Index, h) = temp(c)
        mXsup(Index, h) = 0
        h += 1
        ' i1, j1 hold the previous node: the walk stops on returning to the start, and the minimum
        ' search uses them for the node at the start of a step.
        Dim i1 As Integer = i, j1 As Integer = j
        S = StepBordo(i, j)
        hh = S(3)
        ' The start node enters the minimum search only when the first step has flag 0: a tie
        ' within 0.0001 adds it, and a lower value resets the list to it.
        If Bint Then
            If S(4) = 0 Then
                If Abs(mTempSupIntMin - mTempSup(Index, 0)) < 0.0001 Then
                    mIndTempSupMin.Add(c)
                ElseIf mTempSupIntMin > mTempSup(Index, 0) Then
                    mTempSupIntMin = mTempSup(Index, 0)
                    mIndTempSupMin.Clear()
                    mIndTempSupMin.Add(c)
                End If
            End If
        End If

        ' The walk also stops after 10000 steps, at an edge with environment index 4, or for nPW
        ' -1 without Bint on reaching row 1.
        Do Until (i = i1 And j = j1) Or h > 10000
            ' A write out of range grows both arrays by ten slots in the last dimension and
            ' retries; Calcola sized them up to index Ntot+Mtot.
            Try
                mTempSup(Index, h) = S(0)
                ' Path length adds |Dx| + |Dy|; for every StepBordo step one of them is zero.
                mXsup(Index, h) = mXsup(Index, h - 1) + Abs(S(1)) + Abs(S(2))
            Catch ex As Exception
                ReDim Preserve mTempSup(3, h + 10)
                ReDim Preserve mXsup(3, h + 10)
                mTempSup(Index, h) = S(0)
                mXsup(Index, h) = mXsup(Index, h - 1) + Abs(S(1)) + Abs(S(2))
            End Try
            Dx = 0
            Dy = 0
            Xp = 0
            Yp = 0
            PotVert = 0
            PotOriz = 0
            LVert = 0
            LOriz = 0
            ' Each product is the trapezoid integral of temperature over the step, e.g. end
            ' temperatures 10 and 14 over a 0.2 step give Dx = 12*0.2 = 2.4 with Xp = 0.2. In case
            ' 0, vertical lengths go to the hv pair and horizontal lengths to the ho pair.
            Select Case nPW
                Case 0
                    If S(4) = 1 Then
                        PotVert = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(2))
                        LVert = Abs(S(2))
                        PotOriz = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(1))
                        LOriz = Abs(S(1))
                    Else
                        Dx = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(2))
                        Xp = Abs(S(2))
                        Dy = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(1))
                        Yp = Abs(S(1))
                    End If
                ' For nPW 1 or -1 with start and end on the same row, the column half decides
                ' which pair gets the step: left-half steps use the hv pair and right-half steps
                ' the ho pair. Flagged steps move their horizontal length into the Pot pair. j <=
                ' mNtot/2 compares with a real half, e.g. mNtot 7 gives 3.5, so columns up to 3
                ' count as left.
                Case 1, -1
                    If iBordoIni(Index) = iBordoFin(Index) Then
                        If j <= mNtot / 2 Then
                            If S(4) = 1 Then
                                PotVert = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(1))
                                LVert = Abs(S(1))
                                Dx = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(2))
                                Xp = Abs(S(2))
                            Else
                                Dx = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * (Abs(S(1)) + Abs(S(2)))
                                Xp = Abs(S(1)) + Abs(S(2))
                            End If

                        Else
                            If S(4) = 1 Then
                                PotOriz = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(1))
                                LOriz = Abs(S(1))
                                Dy = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(2))
                                Yp = Abs(S(2))
                            Else
                                Dy = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * (Abs(S(1)) + Abs(S(2)))
                                Yp = Abs(S(1)) + Abs(S(2))
                            End If
                        End If
                    Else
                        If S(4) = 1 Then
                            PotVert = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(2))
                            LVert = Abs(S(2))
                            PotOriz = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(1))
                            LOriz = Abs(S(1))
                        Else
                            Dx = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(2))
                            Xp = Abs(S(2))
                            Dy = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(1))
                            Yp = Abs(S(1))
                        End If
                    End If
                ' nPW 2 splits by row instead: the upper half (i <= mMtot/2) uses the Dx/Xp pair
                ' and the lower half the Dy/Yp pair, and flagged steps move their vertical length
                ' into the Pot pair.
                Case 2
                    If i <= mMtot / 2 Then
                        If S(4) = 1 Then
                            PotVert = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(2))
                            LVert = Abs(S(2))
                            Dx = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(1))
                            Xp = Abs(S(1))
                        Else
                            Dx = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * (Abs(S(1)) + Abs(S(2)))
                            Xp = Abs(S(1)) + Abs(S(2))
                        End If
                    Else
                        If S(4) = 1 Then
                            PotOriz = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(2))
                            LOriz = Abs(S(2))
                            Dy = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * Abs(S(1))
                            Yp = Abs(S(1))
                        Else
                            Dy = (mTempSup(Index, h - 1) + mTempSup(Index, h)) / 2 * (Abs(S(1)) + Abs(S(2)))
                            Yp = Abs(S(1)) + Abs(S(2))
                        End If
                    End If
            End Select

            ' Each term such as (te(hh)*Xp - Dx)*hv(hh) equals hv(hh)*(te - Tmean)*Xp, where
            ' te(hh) is the ambient value of this step's environment; it is positive when the
            ' ambient is warmer than the surface mean.
            If nPW = 1 Or nPW = -1 Then
                ' Same start and end row: left-half columns feed FlPar and FlFinV, right-half
                ' columns FlSol and FlFinH.
                If iBordoIni(Index) = iBordoFin(Index) Then
                    If j <= mNtot / 2 Then
                        mFlPar(Index) += (te(hh) * Xp - Dx) * hv(hh)
                        mFlPar(Index) += (te(hh) * Yp - Dy) * ho(hh)
                        If LVert + LOriz > 0 Then
                            mFlFinV(Index) += (te(hh) * LVert - PotVert) * hv(hh)
                            mFlFinV(Index) += (te(hh) * LOriz - PotOriz) * ho(hh)
                        End If
                    Else
                        mFlSol(Index) += (te(hh) * Xp - Dx) * hv(hh)
                        mFlSol(Index) += (te(hh) * Yp - Dy) * ho(hh)
                        If LVert + LOriz > 0 Then
                            mFlFinH(Index) += (te(hh) * LVert - PotVert) * hv(hh)
                            mFlFinH(Index) += (te(hh) * LOriz - PotOriz) * ho(hh)
                        End If
                    End If
                Else
                    If i = iBordoIni(Index) Then
                        Ds += (te(hh) * Xp - Dx) * hv(hh)
                        mFlPar(Index) += (te(hh) * Yp - Dy) * ho(hh)
                        If LVert + LOriz > 0 Then
                            Ds += (te(hh) * LVert - PotVert) * hv(hh)
                            mFlFinV(Index) += (te(hh) * LOriz - PotOriz) * ho(hh)
                        End If
                    ElseIf i = iBordoFin(Index) Then
                        Ds += (te(hh) * Xp - Dx) * hv(hh)
                        mFlSol(Index) += (te(hh) * Yp - Dy) * ho(hh)
                        If LVert + LOriz > 0 Then
                            Ds += (te(hh) * LVert - PotVert) * hv(hh)
                            mFlFinH(Index) += (te(hh) * LOriz - PotOriz) * ho(hh)
                        End If
                    Else
                        Ds += (te(hh) * Xp - Dx) * hv(hh)
                        Ds += (te(hh) * Yp - Dy) * ho(hh)
                        If LVert + LOriz > 0 Then
                            Ds += (te(hh) * LVert - PotVert) * hv(hh)
                            Ds += (te(hh) * LOriz - PotOriz) * ho(hh)
                        End If
                    End If
                End If
            Else
                mFlPar(Index) += (te(hh) * Xp - Dx) * hv(hh)
                mFlSol(Index) += (te(hh) * Yp - Dy) * ho(hh)
                If LVert + LOriz > 0 Then
                    mFlFinV(Index) += (te(hh) * LVert - PotVert) * hv(hh)
                    mFlFinH(Index) += (te(hh) * LOriz - PotOriz) * ho(hh)
                End If
            End If
            ' Minimum search on flag-0 steps. The new node is checked first, then the previous
            ' one: a tie within 0.0001 adds the node and a lower value replaces the list. The
            ' Contains check keeps the previous node from being added twice.
            If Bint And S(4) = 0 Then
                c = mappa(i, j)
                If Abs(mTempSupIntMin - mTempSup(Index, h)) < 0.0001 Then
                    mIndTempSupMin.Add(c)
                    If Abs(mTempSupIntMin - mTempSup(Index, h - 1)) < 0.0001 Then
                        c = mappa(i1, j1)
                        If Not mIndTempSupMin.Contains(c) Then mIndTempSupMin.Add(c)
                    ElseIf mTempSupIntMin > mTempSup(Index, h - 1) Then
                        c = mappa(i1, j1)
                        mTempSupIntMin = mTempSup(Index, h - 1)
                        mIndTempSupMin.Clear()
                        mIndTempSupMin.Add(c)
                    End If
                ElseIf mTempSupIntMin > mTempSup(Index, h) Then
                    mTempSupIntMin = mTempSup(Index, h)
                    mIndTempSupMin.Clear()
                    mIndTempSupMin.Add(c)
                    If Abs(mTempSupIntMin - mTempSup(Index, h - 1)) < 0.0001 Then
                        c = mappa(i1, j1)
                        mIndTempSupMin.Add(c)
                    ElseIf mTempSupIntMin > mTempSup(Index, h - 1) Then
                        c = mappa(i1, j1)
                        mTempSupIntMin = mTempSup(Index, h - 1)
                        mIndTempSupMin.Clear()
                        mIndTempSupMin.Add(c)
                    End If
                End If
            End If
            ' For nPW -1 outside a Bint pass, the walk ends at row 1 after this step's flux has
            ' been counted.
            If nPW = -1 And i = 1 And Not Bint Then Exit Do
            h += 1
            i1 = i
            j1 = j
            S = StepBordo(i, j)
            hh = S(3)
            ' Index 4 means StepBordo found no further edge, or the edge has no exchange.
            If hh = 4 Then Exit Do
        Loop
        ' Ds belongs to neither end row and is shared equally between FlPar and FlSol.
        If Ds <> 0 Then
            mFlPar(Index) += +Ds / 2
            mFlSol(Index) += +Ds / 2
        End If
    End Sub
    ''' <summary>
    ''' Default property, so obj(Index) returns the FlPar total of contour Index.
    ''' </summary>
    Default Public ReadOnly Property FlPar(ByVal Index As Integer) As Double
        Get
            Return mFlPar(Index)
        End Get
    End Property
    Public ReadOnly Property FlSol(ByVal Index As Integer) As Double
        Get
            Return mFlSol(Index)
        End Get
    End Property

    Public ReadOnly Property FlFinH(ByVal Index As Integer) As Double
        Get
            Return mFlFinH(Index)
        End Get
    End Property
    Public ReadOnly Property FlFinV(ByVal Index As Integer) As Double
        Get
            Return mFlFinV(Index)
        End Get
    End Property


    ''' <summary>
    ''' Setting an index past the end grows the array with ReDim Preserve, e.g. hv(5) makes room for
    ''' environment index 5 from Namb.
    ''' </summary>
    Public Property hv(ByVal Index As Integer) As Double
        Get
            Return mhv(Index)
        End Get
        Set(ByVal value As Double)
            If Index >= mhv.Length Then ReDim Preserve mhv(Index)
            mhv(Index) = value
        End Set
    End Property
    Public Property ho(ByVal Index As Integer) As Double
        Get
            Return mho(Index)
        End Get
        Set(ByVal value As Double)
            If Index >= mho.Length Then ReDim Preserve mho(Index)
            mho(Index) = value
        End Set
    End Property
    ReadOnly Property hPe As Double
        Get
            Return mhPe
        End Get
    End Property
    ReadOnly Property hPiV As Double
        Get
            Return mhPiV
        End Get

    End Property
    ReadOnly Property hPiOa As Double
        Get
            Return mhPiOa
        End Get
    End Property
    ReadOnly Property hPiOb As Double
        Get
            Return mhPiOb
        End Get
    End Property
    ReadOnly Property hiV As Double
        Get
            Return mhiV
        End Get
    End Property
    ReadOnly Property hiOa As Double
        Get
            Return mhiOa
        End Get
    End Property
    ReadOnly Property hiOb As Double
        Get
            Return mhiOb
        End Get
    End Property
    ReadOnly Property he As Double
        Get
            Return mhe
        End Get
    End Property
    ''' <summary>
    ''' Runs one solve. It sizes mat and tn from the estimate (Ntot+1)*(Mtot+1) - Nvuoto, assembles
    ''' with ScriviMat, solves with Risolvi, then copies tn into temp (btipo 0) or press (btipo 1).
    ''' Returns 1 when the allocation throws, otherwise 0.
    ''' </summary>
    Public Function Calcola(ByVal te() As Double, ByVal btipo As Byte) As Byte
        Dim Ris As Byte = 0

        ' mappa is cleared so that ScriviMat assigns every number again.
        ReDim mappa(mMtot, mNtot)
        mNmat = (mNtot + 1) * (mMtot + 1) - mNvuoto
        Try
            ReDim mat(mNmat, mNmat)
            ReDim tn(mNmat)
        Catch ex As Exception
            Ris = 1
            Return Ris
        End Try
        ScriviMat(btipo, te)
        Risolvi()
        ' A temperature run also resizes the surface arrays to indexes up to Ntot+Mtot for each
        ' contour, sets mTempSupIntMin to 1000 so that any lower temperature becomes the first
        ' minimum, and zeroes FlPar and FlSol.
        If btipo = 0 Then
            ReDim temp(mNmat)
            For i As Integer = 0 To mNmat
                temp(i) = tn(i)
            Next
            ReDim mTempSup(3, mNtot + mMtot)
            ReDim mXsup(3, mNtot + mMtot)
            mTempSupIntMin = 1000
            For i As Integer = 0 To 3
                mFlPar(i) = 0
                mFlPar(i) = 0
                mFlSol(i) = 0
                mFlSol(i) = 0

            Next


        Else
            ReDim press(mNmat)
            For i As Integer = 0 To mNmat
                press(i) = tn(i)
            Next
        End If
        Return Ris
    End Function
    ''' <summary>
    ''' Fills N sizes of delta, from index st+1 forward, or from st+N backward when bInv. The sizes
    ''' form an arithmetic series that sums to L with last/first ratio r: Dmin = L/(N*(1+(r-1)/2))
    ''' and step Dmin*(r-1)/(N-1). E.g. L = 1, N = 4, r = 3 gives 0.125, 0.2083, 0.2917, 0.375,
    ''' summing to 1. N = 1 gives one size L, and r = 1 gives equal sizes.
    ''' </summary>
    Public Sub MeshGeom(ByVal r As Integer, ByVal N As Integer, ByVal L As Double, ByVal delta() As Double, ByVal st As Integer, ByVal bInv As Boolean)
        Dim Dmin, i As Double
        If N = 1 Then
            Dmin = L
            i = 0
        Else
            Dmin = L / (N * (1 + (r - 1) / 2))
            i = Dmin * (r - 1) / (N - 1)
        End If
        For j As Integer = 0 To N - 1
            If bInv Then
                delta(st + N - j) = Dmin + j * i
            Else
                delta(st + 1 + j) = Dmin + j * i
            End If
        Next

    End Sub
    ''' <summary>
    ''' Finds the cell containing coordinate x by adding delta(j+sX) from xIni until the sum reaches
    ''' x or j reaches jFin, and returns {j, start coordinate of that cell, its size}. E.g. xIni 0,
    ''' sizes 0.1, 0.2, 0.3 and x 0.25 give {2, 0.1, 0.2}. j is kept at least 1 and within delta,
    ''' and a negative start becomes 0. A null delta gives {0, 0, 0}.
    ''' </summary>
    Protected Function XtoJ(ByVal x As Double, ByVal xIni As Double, ByVal jFin As Integer, ByVal sX As Integer, ByVal delta() As Double) As Double()
        Dim i As Double, j As Integer, d As Double, r() As Double

        If delta Is Nothing Then Return New Double(2) {}
        i = xIni
        j = 0
        Do While i < x And j < jFin
            j += 1
            Try
                i += delta(j + sX)
            Catch ex As Exception
                Exit Do
            End Try
        Loop
        If j = 0 Then j = 1
        If j + sX >= delta.Length Then j = delta.Length - sX - 1
        d = delta(j + sX)
        i -= d
        If i < 0 Then i = 0
        r = {j, i, d}
        Return r
    End Function

    ''' <summary>
    ''' For each of the four cells around a node, gives the unit-conductivity stiffness entries of a
    ''' bilinear rectangle seen from that node: index 0 the node itself, 1 its horizontal neighbour,
    ''' 2 its vertical neighbour, 3 the diagonal one. Unflagged cells give zeros. For a square cell
    ''' the values are 2/3, -1/6, -1/6 and -1/3, which sum to 0 as a constant field requires.
    ''' </summary>
    Protected Function IntegrFzBase(ByVal indX As Integer, ByVal indY As Integer, ByVal ind(,) As Byte) As Double(,,)
        Dim a(2, 2), b(2, 2), c(2, 2), d(2, 2) As Double, rCoeff(3, 1, 1) As Double
        If ind(0, 0) = 0 Then
            a(0, 0) = 0
            b(0, 0) = 0
            c(0, 0) = 0
            d(0, 0) = 0
        Else
            a(0, 0) = (deltaY(indY) / deltaX(indX) + deltaX(indX) / deltaY(indY)) / 3
            b(0, 0) = (-deltaY(indY) / deltaX(indX) + deltaX(indX) / deltaY(indY) / 2) / 3
            c(0, 0) = (deltaY(indY) / deltaX(indX) / 2 - deltaX(indX) / deltaY(indY)) / 3
            d(0, 0) = -(deltaY(indY) / deltaX(indX) + deltaX(indX) / deltaY(indY)) / 6
        End If
        If ind(0, 1) = 0 Then
            a(0, 1) = 0
            b(0, 1) = 0
            c(0, 1) = 0
            d(0, 1) = 0
        Else
            a(0, 1) = (deltaY(indY) / deltaX(indX + 1) + deltaX(indX + 1) / deltaY(indY)) / 3
            b(0, 1) = (-deltaY(indY) / deltaX(indX + 1) + deltaX(indX + 1) / deltaY(indY) / 2) / 3
            c(0, 1) = (deltaY(indY) / deltaX(indX + 1) / 2 - deltaX(indX + 1) / deltaY(indY)) / 3
            d(0, 1) = -(deltaY(indY) / deltaX(indX + 1) + deltaX(indX + 1) / deltaY(indY)) / 6
        End If
        If ind(1, 0) = 0 Then
            a(1, 0) = 0
            b(1, 0) = 0
            c(1, 0) = 0
            d(1, 0) = 0
        Else
            a(1, 0) = (deltaY(indY + 1) / deltaX(indX) + deltaX(indX) / deltaY(indY + 1)) / 3
            b(1, 0) = (-deltaY(indY + 1) / deltaX(indX) + deltaX(indX) / deltaY(indY + 1) / 2) / 3
            c(1, 0) = (deltaY(indY + 1) / deltaX(indX) / 2 - deltaX(indX) / deltaY(indY + 1)) / 3
            d(1, 0) = -(deltaY(indY + 1) / deltaX(indX) + deltaX(indX) / deltaY(indY + 1)) / 6
        End If
        If ind(1, 1) = 0 Then
            a(1, 1) = 0
            b(1, 1) = 0
            c(1, 1) = 0
            d(1, 1) = 0
        Else
            a(1, 1) = (deltaY(indY + 1) / deltaX(indX + 1) + deltaX(indX + 1) / deltaY(indY + 1)) / 3
            b(1, 1) = (-deltaY(indY + 1) / deltaX(indX + 1) + deltaX(indX + 1) / deltaY(indY + 1) / 2) / 3
            c(1, 1) = (deltaY(indY + 1) / deltaX(indX + 1) / 2 - deltaX(indX + 1) / deltaY(indY + 1)) / 3
            d(1, 1) = -(deltaY(indY + 1) / deltaX(indX + 1) + deltaX(indX + 1) / deltaY(indY + 1)) / 6
        End If
        For i1 As Integer = 0 To 1
            For i2 As Integer = 0 To 1
                rCoeff(0, i1, i2) = a(i1, i2)
                rCoeff(1, i1, i2) = b(i1, i2)
                rCoeff(2, i1, i2) = c(i1, i2)
                rCoeff(3, i1, i2) = d(i1, i2)
            Next
        Next

        Return rCoeff
    End Function
    ''' <summary>
    ''' Writes row k of mat toward lower numbers: the diagonal, the left node k-1, the node above
    ''' mappa(indY-1, indX) and its neighbours indz-1 and indz+1. Each entry is weighted by the
    ''' cell's lambda, or by |mu1| when bTipo is 1. These numbers hold because nodes are numbered
    ''' consecutively along rows and every corner of a material cell has a node. Edge exchange adds
    ''' h*L/3 to the diagonal and h*L/6 toward the neighbour on that edge, the linear-edge terms
    ''' that go with the te*h*L/2 loads.
    ''' </summary>
    Protected Sub ElementoMatrice(ByVal k As Integer, ByVal indX As Integer, ByVal indY As Integer, ByVal ind(,) As Byte, ByVal hX0 As Double, ByVal hX1 As Double, ByVal hY0 As Double, ByVal hY1 As Double, ByVal bTipo As Byte)
        ' integro fz(x,y)*fz(x,y)*dx*dy , tra (x-dx0,x+dx1) e (y-dy0,y+dy1)
        ' nella funzione plus considero k=(indY,indX),h=(indy+1,indX+1), indi=(indy+1,indX) ed indj=(indy,indX+1); indz=(indY,indX-1) ed indt=(indY-1,indj)
        Dim pf(,,), i, j, m(,), a(,), b(,), c(,), d(,), md(,) As Double, h1, h2, h3, h4, indz, indt As Integer

        If k > mNmat Then ReDim Preserve mat(k, k)
        pf = IntegrFzBase(indX, indY, ind)
        ReDim a(1, 1), b(1, 1), c(1, 1), d(1, 1)
        For i1 As Integer = 0 To 1
            For i2 As Integer = 0 To 1
                a(i1, i2) = pf(0, i1, i2)
                b(i1, i2) = pf(1, i1, i2)
                c(i1, i2) = pf(2, i1, i2)
                d(i1, i2) = pf(3, i1, i2)
            Next
        Next
        ReDim m(1, 1)
        If bTipo = 1 Then
            If ind(0, 0) = 1 Then m(0, 0) = CDbl(Abs(mu1(indY, indX)))
            If ind(0, 1) = 1 Then m(0, 1) = CDbl(Abs(mu1(indY, indX + 1)))
            If ind(1, 0) = 1 Then m(1, 0) = CDbl(Abs(mu1(indY + 1, indX)))
            If ind(1, 1) = 1 Then m(1, 1) = CDbl(Abs(mu1(indY + 1, indX + 1)))
        Else
            If ind(0, 0) = 1 Then m(0, 0) = lambda(indY, indX)
            If ind(0, 1) = 1 Then m(0, 1) = lambda(indY, indX + 1)
            If ind(1, 0) = 1 Then m(1, 0) = lambda(indY + 1, indX)
            If ind(1, 1) = 1 Then m(1, 1) = lambda(indY + 1, indX + 1)
        End If

        mat(k, k) = 0
        If ind(0, 0) = 1 Then mat(k, k) += m(0, 0) * a(0, 0)
        If ind(0, 1) = 1 Then mat(k, k) += m(0, 1) * a(0, 1)
        If ind(1, 0) = 1 Then mat(k, k) += m(1, 0) * a(1, 0)
        If ind(1, 1) = 1 Then mat(k, k) += m(1, 1) * a(1, 1)

        ' An edge exchanges only when exactly one of the two cells beside it is material: the left
        ' horizontal edge lies between cells (0,0) and (1,0), the upper vertical edge between
        ' (0,0) and (0,1).
        If ind(0, 0) + ind(1, 0) = 1 Then mat(k, k) += hX0 * deltaX(indX) / 3
        If ind(0, 1) + ind(1, 1) = 1 Then mat(k, k) += hX1 * deltaX(indX + 1) / 3
        If ind(0, 0) + ind(0, 1) = 1 Then mat(k, k) += hY0 * deltaY(indY) / 3
        If ind(1, 0) + ind(1, 1) = 1 Then mat(k, k) += hY1 * deltaY(indY + 1) / 3

        If ind(0, 0) + ind(1, 0) > 0 Then ' sinistra
            mat(k, k - 1) = 0
            If ind(0, 0) = 1 Then mat(k, k - 1) += m(0, 0) * b(0, 0)
            If ind(1, 0) = 1 Then mat(k, k - 1) += m(1, 0) * b(1, 0)
            If ind(0, 0) + ind(1, 0) = 1 Then mat(k, k - 1) += hX0 * deltaX(indX) / 6
        End If
        ' indz stays 0 on row 0, where no upper cell is flagged, so it is not used there.
        If indY > 0 Then indz = mappa(indY - 1, indX)
        If ind(0, 0) + ind(0, 1) > 0 Then 'sopra
            mat(k, indz) = 0
            If ind(0, 0) = 1 Then mat(k, indz) += m(0, 0) * c(0, 0)
            If ind(0, 1) = 1 Then mat(k, indz) += m(0, 1) * c(0, 1)
            If ind(0, 0) + ind(0, 1) = 1 Then mat(k, indz) += hY0 * deltaY(indY) / 6
        End If
        ' Diagonal couplings come only from the upper cells; the lower ones are written when the
        ' nodes below build their own rows.
        If ind(0, 0) = 1 Then mat(k, indz - 1) = m(0, 0) * d(0, 0)
        If ind(0, 1) = 1 Then mat(k, indz + 1) = m(0, 1) * d(0, 1)

    End Sub
    ''' <summary>
    ''' Prints to the console each index pair whose mirrored entries differ, as a symmetry check
    ''' before factoring.
    ''' </summary>
    Private Sub VerMat()
        For i As Integer = 0 To mNmat
            For j As Integer = 1 To i - 1
                If mat(i, j) <> mat(j, i) Then Console.WriteLine(i & "," & j)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Solves mat·x = tn in place by Cholesky. The lower triangle of mat becomes L with mat = L·Lᵀ,
    ''' a forward pass solves L·y = tn, and a backward pass solves Lᵀ·x = y, leaving x in
    ''' tn(1..mNmat). This needs mat to be symmetric and positive definite. A zero pivot or a
    ''' negative value under the root shows a message box, and Cancel leaves mat and tn partly
    ''' processed.
    ''' </summary>
    Protected Sub Risolvi()

        Dim i, j, s As Double
        VerMat()
        FrmMainIris.prbCalc.Maximum = 6 * mNmat
        FrmMainIris.prbCalc.Value = 0
        ' Row k of L: each off-diagonal entry subtracts the dot product of earlier entries of rows
        ' k and i1 and divides by L(i1,i1), and the diagonal is the root of what remains. E.g.
        ' [[4,2],[2,5]] gives L11 = 2, L21 = 2/2 = 1 and L22 = sqrt(5 - 1) = 2.
        For k As Integer = 1 To mNmat
            For i1 As Integer = 1 To k - 1
                s = 0
                For r As Integer = 1 To i1 - 1
                    s += mat(k, r) * mat(i1, r)
                Next
                If mat(i1, i1) = 0 Then
                    Dim rMsg As DialogResult = MessageBox.Show(i1 & " - " & s, "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Hand)
                    If rMsg = DialogResult.Cancel Then Exit Sub
                End If
                mat(k, i1) = (mat(k, i1) - s) / mat(i1, i1)
            Next
            s = 0
            For r As Integer = 1 To k - 1
                s += mat(k, r) * mat(k, r)
            Next
            If mat(k, k) - s < 0 Then
                Dim rMsg As DialogResult = MessageBox.Show(k & "-" & s, "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Hand)
                If rMsg = DialogResult.Cancel Then Exit Sub
            End If
            mat(k, k) = CDbl(Math.Sqrt(mat(k, k) - s))
            ' Keeps the form responsive during long solves.
            ' Every 32 rows: under Mono a DoEvents after a repaint of prbCalc waits 15 ms (the bar's
            ' paint leaves an X event that gives no message), which once per row made the solve
            ' take minutes.
            If k Mod 32 = 0 Then
                My.Application.DoEvents()
            End If

            ' The progress bar advances once per row in each of the three passes; errors it raises
            ' are ignored.
            Try
                FrmMainIris.prbCalc.Value += 1
            Catch ex As Exception

            End Try

        Next
        ' Forward substitution with L.
        For k As Integer = 1 To mNmat
            s = 0
            For i1 As Integer = 1 To k - 1
                s += mat(k, i1) * tn(i1)
            Next
            If mat(k, k) = 0 Then
                Dim rMsg As DialogResult = MessageBox.Show(k & "-" & s, "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Hand)
                If rMsg = DialogResult.Cancel Then Exit Sub
            End If
            tn(k) = CDbl((tn(k) - s) / mat(k, k))
            If k Mod 32 = 0 Then
                My.Application.DoEvents()
            End If
            Try

                FrmMainIris.prbCalc.Value += 1
            Catch ex As Exception

            End Try
        Next
        ' Back substitution with Lᵀ, reading column k of L from the lower triangle as mat(i1, k).
        For k As Integer = mNmat To 1 Step -1
            s = 0
            For i1 As Integer = k + 1 To mNmat
                s += mat(i1, k) * tn(i1)
            Next
            If mat(k, k) = 0 Then
                Dim rmsg As DialogResult = MessageBox.Show(k & "-" & s, "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Hand)
                If rmsg = DialogResult.Cancel Then Exit Sub
            End If
            tn(k) = CDbl((tn(k) - s) / mat(k, k))
            If k Mod 32 = 0 Then
                My.Application.DoEvents()
            End If
            Try
                FrmMainIris.prbCalc.Value += 1
            Catch ex As Exception

            End Try
        Next
    End Sub
    ReadOnly Property Nmat As Integer
        Get
            Return mNmat
        End Get
    End Property
    Property Nvuoto As Integer
        Get
            Return mNvuoto
        End Get
        Set(ByVal value As Integer)
            mNvuoto = value
        End Set
    End Property
    Property Ntot As Integer
        Get
            Return mNtot
        End Get
        Set(ByVal value As Integer)
            mNtot = value
        End Set
    End Property
    Property Mtot As Integer
        Get
            Return mMtot
        End Get
        Set(ByVal value As Integer)
            mMtot = value
        End Set
    End Property
    ''' <summary>
    ''' A value of zero or below is stored but leaves mhe unchanged; the same holds for the setters
    ''' below.
    ''' </summary>
    Property Rse As Double
        Get
            Return mRse
        End Get
        Set(ByVal value As Double)
            mRse = value
            If mRse > 0 Then mhe = 1 / mRse
        End Set
    End Property
    Property RsiV As Double
        Get
            Return mRsiV
        End Get
        Set(ByVal value As Double)
            mRsiV = value
            If mRsiV > 0 Then mhiV = 1 / mRsiV
        End Set
    End Property
    Property RsiOa As Double
        Get
            Return mRsiOa
        End Get
        Set(ByVal value As Double)
            mRsiOa = value
            If mRsiOa > 0 Then mhiOa = 1 / mRsiOa
        End Set
    End Property
    Property RsiOb As Double
        Get
            Return mRsiOb
        End Get
        Set(ByVal value As Double)
            mRsiOb = value
            If mRsiOb > 0 Then mhiOb = 1 / mRsiOb
        End Set
    End Property
    ''' <summary>
    ''' Copies the temperatures of contour Index up to the first slot whose path length is not
    ''' positive (unwritten slots are 0) or the end of the array; slot 0 is always included. Xsup
    ''' applies the same test, so both arrays have the same length.
    ''' </summary>
    Public ReadOnly Property TempSup(ByVal Index As Integer) As Double()
        Get
            Dim c() As Double = {mTempSup(Index, 0)}
            Dim i As Integer = 1
            Do While mXsup(Index, i) > 0
                ReDim Preserve c(i)
                c(i) = mTempSup(Index, i)
                i += 1
                If i >= mXsup.GetLength(1) Then Exit Do
            Loop
            Return c
        End Get
    End Property
    Public ReadOnly Property Xsup(ByVal Index As Integer) As Double()
        Get
            Dim c() As Double = {mXsup(Index, 0)}
            Dim i As Integer = 1
            Do While mXsup(Index, i) > 0
                ReDim Preserve c(i)
                c(i) = mXsup(Index, i)
                i += 1
                If i >= mXsup.GetLength(1) Then Exit Do
            Loop
            Return c
        End Get
    End Property
    ReadOnly Property TempSupIntMin() As Double
        Get
            Return mTempSupIntMin
        End Get
    End Property
    ReadOnly Property IndTempSupMin As List(Of Integer)
        Get
            Return mIndTempSupMin
        End Get
    End Property
End Class

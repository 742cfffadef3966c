' Builds the thermal-bridge model and solves it iteratively. SetMatNulli gives zero-conductivity
' layers on the four boundary sides negative labels in Lambda. DefCavita then spreads these labels
' into the node grid through repeated SetLamNodo passes and makes cavities for enclosed nodes;
' Lambda is the shared label store, where a positive value is a solid, 0 is unlabelled, a value
' down to -10 is an environment, and a value below -10 is a cavity code. CalcDelta sets the mesh
' divisions from the side layers. Calcola repeats CalcPonte until the flux converges, and
' CalcolaErrore then compares two ValXY evaluations at each node.
Partial Public MustInherit Class ClsPonte
    Inherits it.zenvozo.base.ClsInvolucro

    ''' <summary>
    ''' Labels the null layers of each side and then the grid through DefCavita. It then copies
    ''' every negative Lambda into Mu on the sides and on the nodes, so both fields carry the same
    ''' label.
    ''' </summary>
    Public Overridable Sub SetMatNulli()
        ResetMatNulli()
        Dim i, i0, j As Integer
        Dim flag As Byte
        flag = 0
        ' A layer with Lambda 0 and some thickness gets -nAmb(0) if no solid layer (positive
        ' Lambda and thickness) comes before it. It gets -nAmb(1) if none comes after it, and it
        ' stays 0 when it lies between solids. Example: layers with Lambda 0, 0.8, 0 become
        ' -nAmb(0), 0.8, -nAmb(1).
        If mParInf.Lungh > 0 Then
            For i0 = 0 To mParInf.materiali.Count - 1
                If mParInf.materiali(i0).Lambda = 0 And mParInf.materiali(i0).Spess > 0 Then
                    flag = 0
                    For j = 0 To i0 - 1
                        If mParInf.materiali(j).Lambda > 0 And mParInf.materiali(j).Spess > 0 Then
                            flag = 1
                            Exit For
                        End If
                    Next
                    If flag = 0 Then
                        mParInf.materiali(i0).Lambda = -nAmb(0)
                    Else
                        flag = 0
                        For j = i0 + 1 To mParInf.materiali.Count - 1
                            If mParInf.materiali(j).Lambda > 0 And mParInf.materiali(j).Spess > 0 Then
                                flag = 1
                                Exit For
                            End If
                        Next
                        If flag = 0 Then mParInf.materiali(i0).Lambda = -nAmb(1)
                    End If
                End If
            Next
        Else
            ' A zero-length side puts one environment label on all its layers, overwriting the
            ' Lambda of any solid layer too.
            For i0 = 0 To mParInf.materiali.Count - 1
                mParInf.materiali(i0).Lambda = -nAmb(0)
            Next
        End If
        ' The right side follows the same rule, with nAmb(2) before its first solid and nAmb(1)
        ' after its last. Each nAmb index is shared by two neighbouring sides: the lower and right
        ' sides both end on nAmb(1).
        If mSolDx.Lungh > 0 Then
            For i0 = 0 To mSolDx.materiali.Count - 1
                If mSolDx.materiali(i0).Lambda = 0 And mSolDx.materiali(i0).Spess > 0 Then
                    flag = 0
                    For j = 0 To i0 - 1
                        If mSolDx.materiali(j).Lambda > 0 And mSolDx.materiali(j).Spess > 0 Then
                            flag = 1
                            Exit For
                        End If
                    Next
                    If flag = 0 Then
                        mSolDx.materiali(i0).Lambda = -nAmb(2)
                    Else
                        flag = 0
                        For j = i0 + 1 To mSolDx.materiali.Count - 1
                            If mSolDx.materiali(j).Lambda > 0 And mSolDx.materiali(j).Spess > 0 Then
                                flag = 1
                                Exit For
                            End If
                        Next
                        If flag = 0 Then mSolDx.materiali(i0).Lambda = -nAmb(1)
                    End If
                End If
            Next
        Else
            For i0 = 0 To mSolDx.materiali.Count - 1
                mSolDx.materiali(i0).Lambda = -nAmb(1)
            Next
        End If
        ' On the upper side, nAmb(3) goes before the first solid and nAmb(2) after the last; a
        ' zero-length side uses nAmb(2).
        If mParSup.Lungh > 0 Then
            For i0 = 0 To mParSup.materiali.Count - 1
                If mParSup.materiali(i0).Lambda = 0 And mParSup.materiali(i0).Spess > 0 Then
                    flag = 0
                    For j = 0 To i0 - 1
                        If mParSup.materiali(j).Lambda > 0 And mParSup.materiali(j).Spess > 0 Then
                            flag = 1
                            Exit For
                        End If
                    Next
                    If flag = 0 Then
                        mParSup.materiali(i0).Lambda = -nAmb(3)
                    Else
                        flag = 0
                        For j = i0 + 1 To mParSup.materiali.Count - 1
                            If mParSup.materiali(j).Lambda > 0 And mParSup.materiali(j).Spess > 0 Then
                                flag = 1
                                Exit For
                            End If
                        Next
                        If flag = 0 Then mParSup.materiali(i0).Lambda = -nAmb(2)
                    End If
                End If
            Next
        Else
            For i0 = 0 To mParSup.materiali.Count - 1
                mParSup.materiali(i0).Lambda = -nAmb(2)
            Next
        End If
        ' On the left side, nAmb(3) goes before the first solid and nAmb(0) after the last,
        ' closing the ring back to the lower side's nAmb(0).
        If mSolSx.Lungh > 0 Then
            For i0 = 0 To mSolSx.materiali.Count - 1
                If mSolSx.materiali(i0).Lambda = 0 And mSolSx.materiali(i0).Spess > 0 Then
                    flag = 0
                    For j = 0 To i0 - 1
                        If mSolSx.materiali(j).Lambda > 0 And mSolSx.materiali(j).Spess > 0 Then
                            flag = 1
                            Exit For
                        End If
                    Next
                    If flag = 0 Then
                        mSolSx.materiali(i0).Lambda = -nAmb(3)
                    Else
                        flag = 0
                        For j = i0 + 1 To mSolSx.materiali.Count - 1
                            If mSolSx.materiali(j).Lambda > 0 And mSolSx.materiali(j).Spess > 0 Then
                                flag = 1
                                Exit For
                            End If
                        Next
                        If flag = 0 Then mSolSx.materiali(i0).Lambda = -nAmb(0)
                    End If
                End If
            Next
        Else
            For i0 = 0 To mSolSx.materiali.Count - 1
                mSolSx.materiali(i0).Lambda = -nAmb(0)
            Next
        End If
        ' The side labels must be set before this call, because SetLamNodo reads them whenever a
        ' scan reaches the grid edge without meeting a solid.
        DefCavita()
        ' These loops index the upper and lower sides by nodo.N and the left and right sides by
        ' nodo.M, so each side must hold at least that many layers.
        For i0 = 0 To nodo.N - 1
            If mParSup.materiali(i0).Lambda < 0 Then mParSup.materiali(i0).Mu = mParSup.materiali(i0).Lambda
            If mParInf.materiali(i0).Lambda < 0 Then mParInf.materiali(i0).Mu = mParInf.materiali(i0).Lambda
        Next
        For i0 = 0 To nodo.M - 1
            If mSolSx.materiali(i0).Lambda < 0 Then mSolSx.materiali(i0).Mu = mSolSx.materiali(i0).Lambda
            If mSolDx.materiali(i0).Lambda < 0 Then mSolDx.materiali(i0).Mu = mSolDx.materiali(i0).Lambda
        Next
        For i = 0 To nodo.M - 1
            For j = 0 To nodo.N - 1
                If nodo.mat(i)(j).Lambda < 0 Then nodo.mat(i)(j).Mu = nodo.mat(i)(j).Lambda
            Next
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the node labels and the cavity list from scratch. Propagation passes run until they
    ''' settle, and the cavities that no node refers to are then removed.
    ''' </summary>
    Public Overridable Sub DefCavita()
        Dim nNulli As Integer
        Dim iret As Integer
        ' nNulli limits the passes: each pass subtracts its corrections. While treats any nonzero
        ' integer as True, so a count that drops below zero keeps the loop running until a pass
        ' makes no change.
        nNulli = ResetMatNodoNulli()
        ' The Rs, T and P of the old cavities are kept by position. With no cavities the array has
        ' zero rows, and the restore loop below runs no iteration.
        Dim cVecchia(Cavita.Count - 1, 2) As Double
        For iret = 0 To Cavita.Count - 1
            cVecchia(iret, 0) = Cavita(iret).Rs
            cVecchia(iret, 1) = Cavita(iret).T
            cVecchia(iret, 2) = Cavita(iret).P
        Next
        Cavita.Clear()
        While nNulli
            iret = SetLamNodo()
            ' A pass with no change means the labels are stable; the loop ends and the steps below
            ' drop unused cavities and restore the old values.
            If iret = 0 Then
                Exit While
            Else
                nNulli -= iret
            End If
        End While
        If Cavita.Any Then ElimCavNulle()
        ' The restore is matched by index only, so the new cavity i takes the old cavity i's
        ' values even if it now covers a different region.
        For i = 0 To Math.Min(Cavita.Count - 1, cVecchia.GetLength(0) - 1)
            Cavita(i).Rs = cVecchia(i, 0)
            Cavita(i).T = cVecchia(i, 1)
            Cavita(i).P = cVecchia(i, 2)
        Next

    End Sub


    ''' <summary>
    ''' Cavity k (counting from 1) appears on nodes as -(10*k + Namb); for example, the third cavity
    ''' on environment 2 is -32. Cavities are checked from last to first. One that no node carries
    ''' is removed, and every label below its code is raised by 10, so later cavities keep codes
    ''' that match their new index. Going backwards means renumbering never touches a cavity that
    ''' has not been checked yet.
    ''' </summary>
    Protected Sub ElimCavNulle()
        Dim i, j As Integer
        Dim flag As Boolean
        Dim n As Integer
        n = Cavita.Count
        For i = n To 1 Step -1
            flag = False
            For j = 0 To nodo.M - 1
                For k = 0 To nodo.N - 1
                    If nodo.mat(j)(k).Lambda = -10 * i - Cavita(i - 1).Namb Then
                        flag = True
                        Exit For
                    End If
                Next
                If flag Then Exit For
            Next
            If Not flag Then
                For j = 0 To nodo.M - 1
                    For k = 0 To nodo.N - 1
                        If nodo.mat(j)(k).Lambda < -10 * i - Cavita(i - 1).Namb Then nodo.mat(j)(k).Lambda += 10
                    Next
                Next
                Cavita.RemoveAt(i - 1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs one propagation pass over the nodes that lie in a row whose right-side layer has
    ''' thickness and a column whose lower-side layer has thickness. It returns the number of label
    ''' changes, which DefCavita uses to stop.
    ''' </summary>
    Protected Function SetLamNodo() As Integer
        Dim nCorrezioni As Integer
        nCorrezioni = 0
        Dim npar As Integer
        Dim stato As Boolean
        Dim iretto As Integer
        Dim i, j As Integer
        For j = 0 To nodo.M - 1
            If mSolDx.materiali(j).Spess > 0 Then
                For i = 0 To nodo.N - 1
                    ' Solid nodes (positive Lambda) are skipped; only unlabelled or already
                    ' labelled nodes are updated.
                    If nodo.mat(j)(i).Lambda <= 0 And mParInf.materiali(i).Spess > 0 Then
                        npar = 0
                        stato = False
                        ' The scan goes left past non-solid nodes until it hits the first solid,
                        ' which counts as one wall in npar. A cavity code along the way replaces
                        ' an unlabelled node or a lower code, so the least negative code wins: -32
                        ' becomes -21, but -2 stays, since -2 is not below -21. An environment
                        ' label only fills an unlabelled node.
                        For iretto = i - 1 To 0 Step -1
                            If nodo.mat(j)(iretto).Lambda > 0 Then
                                npar += 1
                                stato = True
                                Exit For
                            ElseIf nodo.mat(j)(iretto).Lambda < -10 Then
                                If nodo.mat(j)(i).Lambda = 0 OrElse nodo.mat(j)(i).Lambda < nodo.mat(j)(iretto).Lambda Then
                                    nodo.mat(j)(i).Lambda = nodo.mat(j)(iretto).Lambda
                                    nCorrezioni += 1
                                End If
                            ElseIf nodo.mat(j)(iretto).Lambda < 0 Then
                                If nodo.mat(j)(i).Lambda = 0 Then
                                    nodo.mat(j)(i).Lambda = nodo.mat(j)(iretto).Lambda
                                    nCorrezioni += 1
                                End If
                            End If
                        Next
                        ' If no solid lies to the left, left-side layer j decides. On a side with
                        ' length, a solid layer counts as a wall and a negative one fills an
                        ' unlabelled node. On a zero-length side the layer holds -nAmb(0) from
                        ' SetMatNulli, and it is copied but never counted as a wall.
                        If Not stato Then
                            If mSolSx.Lungh > 0 Then
                                If mSolSx.materiali(j).Lambda > 0 Then
                                    npar += 1
                                ElseIf mSolSx.materiali(j).Lambda < 0 Then
                                    If nodo.mat(j)(i).Lambda = 0 Then
                                        nodo.mat(j)(i).Lambda = mSolSx.materiali(j).Lambda
                                        nCorrezioni += 1
                                    End If
                                End If
                            Else
                                If nodo.mat(j)(i).Lambda = 0 Then
                                    If mSolSx.materiali(j).Lambda <> 0 Then
                                        nodo.mat(j)(i).Lambda = mSolSx.materiali(j).Lambda
                                        nCorrezioni += 1
                                    End If
                                End If
                            End If
                        End If

                        ' The same scan runs to the right, with right-side layer j as the fallback
                        ' at the grid edge.
                        stato = False
                        For iretto = i + 1 To nodo.N - 1
                            If nodo.mat(j)(iretto).Lambda > 0 Then
                                npar += 1
                                stato = True
                                Exit For
                            ElseIf nodo.mat(j)(iretto).Lambda < -10 Then
                                If nodo.mat(j)(i).Lambda = 0 OrElse nodo.mat(j)(i).Lambda < nodo.mat(j)(iretto).Lambda Then
                                    nodo.mat(j)(i).Lambda = nodo.mat(j)(iretto).Lambda
                                    nCorrezioni += 1
                                End If
                            ElseIf nodo.mat(j)(iretto).Lambda < 0 Then
                                If nodo.mat(j)(i).Lambda = 0 Then
                                    nodo.mat(j)(i).Lambda = nodo.mat(j)(iretto).Lambda
                                    nCorrezioni += 1
                                End If
                            End If
                        Next
                        If Not stato Then
                            If mSolDx.Lungh > 0 Then
                                If mSolDx.materiali(j).Lambda > 0 Then
                                    npar += 1
                                ElseIf mSolDx.materiali(j).Lambda < 0 Then
                                    If nodo.mat(j)(i).Lambda = 0 Then
                                        nodo.mat(j)(i).Lambda = mSolDx.materiali(j).Lambda
                                        nCorrezioni += 1
                                    End If
                                End If
                            Else
                                If nodo.mat(j)(i).Lambda = 0 Then
                                    If mSolDx.materiali(j).Lambda <> 0 Then
                                        nodo.mat(j)(i).Lambda = mSolDx.materiali(j).Lambda
                                        nCorrezioni += 1
                                    End If
                                End If
                            End If
                        End If

                        ' An upward scan along column i falls back to upper-side layer i.
                        stato = False
                        For iretto = j - 1 To 0 Step -1
                            If nodo.mat(iretto)(i).Lambda > 0 Then
                                npar += 1
                                stato = True
                                Exit For
                            ElseIf nodo.mat(iretto)(i).Lambda < -10 Then
                                If nodo.mat(j)(i).Lambda = 0 OrElse nodo.mat(j)(i).Lambda < nodo.mat(iretto)(i).Lambda Then
                                    nodo.mat(j)(i).Lambda = nodo.mat(iretto)(i).Lambda
                                    nCorrezioni += 1
                                End If
                            ElseIf nodo.mat(iretto)(i).Lambda < 0 Then
                                If nodo.mat(j)(i).Lambda = 0 Then
                                    nodo.mat(j)(i).Lambda = nodo.mat(iretto)(i).Lambda
                                    nCorrezioni += 1
                                End If
                            End If
                        Next
                        If Not stato Then
                            If mParSup.Lungh > 0 Then
                                If mParSup.materiali(i).Lambda > 0 Then
                                    npar += 1
                                ElseIf mParSup.materiali(i).Lambda < 0 Then
                                    If nodo.mat(j)(i).Lambda = 0 Then
                                        nodo.mat(j)(i).Lambda = mParSup.materiali(i).Lambda
                                        nCorrezioni += 1
                                    End If
                                End If
                            Else
                                If nodo.mat(j)(i).Lambda = 0 Then
                                    If mParSup.materiali(i).Lambda <> 0 Then
                                        nodo.mat(j)(i).Lambda = mParSup.materiali(i).Lambda
                                        nCorrezioni += 1
                                    End If
                                End If
                            End If
                        End If

                        ' A downward scan along column i falls back to lower-side layer i.
                        stato = False
                        For iretto = j + 1 To nodo.M - 1
                            If nodo.mat(iretto)(i).Lambda > 0 Then
                                npar += 1
                                stato = True
                                Exit For
                            ElseIf nodo.mat(iretto)(i).Lambda < -10 Then
                                If nodo.mat(j)(i).Lambda = 0 OrElse nodo.mat(j)(i).Lambda < nodo.mat(iretto)(i).Lambda Then
                                    nodo.mat(j)(i).Lambda = nodo.mat(iretto)(i).Lambda
                                    nCorrezioni += 1
                                End If
                            ElseIf nodo.mat(iretto)(i).Lambda < 0 Then
                                If nodo.mat(j)(i).Lambda = 0 Then
                                    nodo.mat(j)(i).Lambda = nodo.mat(iretto)(i).Lambda
                                    nCorrezioni += 1
                                End If
                            End If
                        Next
                        If Not stato Then
                            If mParInf.Lungh > 0 Then
                                If mParInf.materiali(i).Lambda > 0 Then
                                    npar += 1
                                ElseIf mParInf.materiali(i).Lambda < 0 Then
                                    If nodo.mat(j)(i).Lambda = 0 Then
                                        nodo.mat(j)(i).Lambda = mParInf.materiali(i).Lambda
                                        nCorrezioni += 1
                                    End If
                                End If
                            Else
                                If nodo.mat(j)(i).Lambda = 0 Then
                                    If mParInf.materiali(i).Lambda <> 0 Then
                                        nodo.mat(j)(i).Lambda = mParInf.materiali(i).Lambda
                                        nCorrezioni += 1
                                    End If
                                End If
                            End If
                        End If

                        ' npar counts walls in the four directions, at most 4. A node enclosed on
                        ' three or four sides that holds an environment label starts a new cavity.
                        ' Namb is that environment, used 1-based for cli.Temper and cli.Press. The
                        ' label becomes a cavity code: -2 with two cavities already present gives
                        ' the third cavity, -32. A node still at 0 gets no cavity in this pass.
                        If npar > 2 Then
                            If nodo.mat(j)(i).Lambda < 0 And nodo.mat(j)(i).Lambda > -10 Then
                                Cavita.Add(New ClsCavita)
                                Cavita(Cavita.Count - 1).Rs = 0.13
                                Cavita(Cavita.Count - 1).Namb = -nodo.mat(j)(i).Lambda
                                Cavita(Cavita.Count - 1).T = cli.Temper(Cavita(Cavita.Count - 1).Namb - 1)
                                Cavita(Cavita.Count - 1).P = cli.Press(Cavita(Cavita.Count - 1).Namb - 1)

                                nodo.mat(j)(i).Lambda -= Cavita.Count * 10

                            End If
                        Else
                            ' A node with two walls or fewer is open, so any cavity code is
                            ' removed in steps of 10 (-32, -22, -12, -2) back to its environment
                            ' label. This step is not counted as a correction.
                            While nodo.mat(j)(i).Lambda < -10
                                nodo.mat(j)(i).Lambda += 10
                            End While
                        End If
                    End If
                Next
            End If
        Next
        Return nCorrezioni

    End Function
    ''' <summary>
    ''' Fills each unlabelled node in a solid row and column from the negative labels of its four
    ''' adjacent nodes. The order is left, right, up, down, and a later one overwrites an earlier
    ''' one. Because the grid is scanned in row order, a label set here is seen by the next node in
    ''' the same pass.
    ''' </summary>
    Protected Sub SetCavChiuse()
        Dim i, j As Integer
        For i = 0 To nodo.M - 1
            If mSolDx.materiali(i).Spess > 0 Then
                For j = 0 To nodo.N - 1
                    If nodo.mat(i)(j).Lambda = 0 And mParInf.materiali(j).Spess > 0 Then
                        If j > 0 Then
                            If nodo.mat(i)(j - 1).Lambda < 0 Then
                                nodo.mat(i)(j).Lambda = nodo.mat(i)(j - 1).Lambda
                            End If
                        End If
                        If j < nodo.N - 1 Then
                            If nodo.mat(i)(j + 1).Lambda < 0 Then
                                nodo.mat(i)(j).Lambda = nodo.mat(i)(j + 1).Lambda
                            End If
                        End If
                        If i > 0 Then
                            If nodo.mat(i - 1)(j).Lambda < 0 Then
                                nodo.mat(i)(j).Lambda = nodo.mat(i - 1)(j).Lambda
                            End If
                        End If
                        If i < nodo.M - 1 Then
                            If nodo.mat(i + 1)(j).Lambda < 0 Then
                                nodo.mat(i)(j).Lambda = nodo.mat(i + 1)(j).Lambda
                            End If
                        End If


                        ' A node with no labelled neighbour starts a cavity with only Rs set,
                        ' coded -10*Count (for example, -10 for the first); Namb, T and P are not
                        ' assigned.
                        If nodo.mat(i)(j).Lambda = 0 Then
                            Cavita.Add(New ClsCavita)
                            Cavita(Cavita.Count - 1).Rs = 0.13
                            nodo.mat(i)(j).Lambda -= Cavita.Count * 10

                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Both methods delegate to the current mesh elFin.
    ''' </summary>
    Public Function IndToCoord(indice As Integer) As Double()
        Return elFin.IndToCoord(indice)
    End Function

    Public Function Adiac(k1 As Integer, k2 As Integer) As Boolean
        Return elFin.Adiac(k1, k2)
    End Function

    ''' <summary>
    ''' Clears the nX and nY division counts on the side layers and nodes, then rebuilds the column
    ''' total Ntot and row total Mtot of the chosen mesh. That mesh is elFin0 when iter is 0,
    ''' otherwise elFin.
    ''' </summary>
    Protected Overridable Sub CalcDelta(ByRef iter As Integer)
        Dim nX As Double
        Dim i, j As Integer
        Dim nDiv As Integer

        For g = 0 To mParInf.materiali.Count - 1
            mParInf.materiali(g).nX = 0
            mParInf.materiali(g).nY = 0
        Next
        For g = 0 To mParSup.materiali.Count - 1
            mParSup.materiali(g).nX = 0
            mParSup.materiali(g).nY = 0
        Next
        For g = 0 To mSolDx.materiali.Count - 1
            mSolDx.materiali(g).nX = 0
            mSolDx.materiali(g).nY = 0
        Next
        For g = 0 To mSolSx.materiali.Count - 1
            mSolSx.materiali(g).nX = 0
            mSolSx.materiali(g).nY = 0
        Next

        For i = 0 To nodo.mat.Count - 1
            For j = 0 To nodo.mat(0).Count - 1
                nodo.mat(i)(j).nX = 0
                nodo.mat(i)(j).nY = 0
            Next
        Next

        Dim eLocal As ClsElFin2D
        eLocal = If(iter = 0, elFin0, elFin)

        eLocal.Ntot = 0
        eLocal.Mtot = 0

        If mSolSx.Lungh = 0 Then ' Vincolo di simmetria
            ' Each side adds one division when it has zero length, or mNfix divisions otherwise.
            eLocal.Ntot += 1
        Else
            eLocal.Ntot += mNfix
        End If

        If mSolDx.Lungh = 0 Then
            eLocal.Ntot += 1
        Else
            eLocal.Ntot += mNfix
        End If

        If mParInf.Lungh = 0 Then
            eLocal.Mtot += 1
        Else
            eLocal.Mtot += mNfix
        End If

        If mParSup.Lungh = 0 Then
            eLocal.Mtot += 1
        Else
            eLocal.Mtot += mNfix
        End If

        ' Columns follow the lower-side layers, each taking a share of mNfix proportional to its
        ' thickness. Math.Round rounds halves to even, the minimum is 1, and a layer over 0.01
        ' thick gets at least 2. Example: mNfix 10 and a layer of 0.02 out of 0.30 give 0.667,
        ' rounded to 1, raised to 2, so deltaX is 0.01.
        For i = 0 To mParInf.materiali.Count - 1
            If mParInf.materiali(i).Spess > 0 Then
                nX = mNfix * mParInf.materiali(i).Spess / mParInf.Spess
                nDiv = Math.Round(nX)
                If nDiv < 1 Then nDiv = 1
                If mParInf.materiali(i).Spess > 0.01 Then If nDiv < 2 Then nDiv = 2
                mParInf.materiali(i).nX = nDiv
                mParInf.materiali(i).deltaX = mParInf.materiali(i).Spess / nDiv
                eLocal.Ntot += nDiv
            End If
        Next

        ' Rows follow the right-side layers in the same way, filling nY, deltaY and Mtot.
        For i = 0 To mSolDx.materiali.Count - 1
            If mSolDx.materiali(i).Spess > 0 Then
                nX = mNfix * mSolDx.materiali(i).Spess / mSolDx.Spess
                nDiv = Math.Round(nX)
                If nDiv < 1 Then nDiv = 1
                If mSolDx.materiali(i).Spess > 0.01 Then If nDiv < 2 Then nDiv = 2
                mSolDx.materiali(i).nY = nDiv
                mSolDx.materiali(i).deltaY = mSolDx.materiali(i).Spess / nDiv
                eLocal.Mtot += nDiv
            End If
        Next

    End Sub


    ''' <summary>
    ''' Repeats CalcPonte until the relative change in total flux is at most 0.01 and elFin.Nmat
    ''' reaches at least 1000; because of Or, both conditions are needed to stop. After the loop it
    ''' fills the error map, calls CalcSpess and clears the progress label.
    ''' </summary>
    Public Sub Calcola()
        Dim iter As Integer
        Dim diffes As Double
        Dim flusso As Double
        Dim FlussoPr As Double

        iter = 0
        diffes = 1
        risIter.Clear()


        While diffes > 0.01 Or elFin.Nmat < 1000
            ' elFin0 holds the mesh from before this iteration, so it can be put back if CalcPonte
            ' returns 1.
            elFin0 = elFin
            iter += 1
            FrmMainIris.lblIter.Text = $"Iterazione {iter}"
            FrmMainIris.lblIter.Refresh()

            ' On the first pass FlussoPr is 0, so diffes is 1 for any nonzero flux and the
            ' tolerance cannot be met. Example: a flux of 100 followed by 100.5 gives 0.005, which
            ' is below 0.01.
            FlussoPr = flusso
            Dim riconver As Byte
            Dim diffFl As Double
            riconver = CalcPonte(iter)
            flusso = FlussoEst + FlussoInt
            diffFl = Math.Abs(FlussoEst - FlussoInt)
            diffes = Math.Abs((flusso - FlussoPr) / flusso)
            ' Each row stores Nmat, the total flux, the imbalance between external and internal
            ' flux, L2D and the relative change.
            Dim vals As Double() = {elFin.Nmat, flusso, diffFl, L2D, diffes}

            risIter.Add(vals)
            ' A return of 1 rolls the run back: this iteration's row is removed (only when risIter
            ' holds exactly iter rows), the count drops by one, the earlier mesh is restored and
            ' the loop ends.
            If riconver = 1 Then
                If risIter.Count = iter Then risIter.Remove(vals)
                iter -= 1
                FrmMainIris.lblIter.Text = $"Ripristino iterazione {iter}"
                FrmMainIris.lblIter.Refresh()
                elFin = elFin0
                Exit While
            End If
            ' When bVal is set and Descr is "Caso 1", the loop stops after the fifth iteration
            ' whether or not it has converged.
            If bVal And Descr = "Caso 1" Then
                If iter = 5 Then Exit While
            End If
        End While
        CalcolaErrore()
        CalcSpess()
        FrmMainIris.lblIter.Text = ""
        FrmMainIris.lblIter.Refresh()
    End Sub
    ''' <summary>
    ''' For each mapped node, stores the absolute difference between ValXY(x, y, 1, 1) and ValXY(x,
    ''' y, 1, 0) in Errore at that node's index. Errore is sized from elFin.temp.
    ''' </summary>
    Private Sub CalcolaErrore()
        Dim tempi, tempiaus As Double
        Dim x, y As Double
        ReDim Errore(elFin.temp.Length - 1)
        Dim i, j As Integer
        For i = 0 To elFin.Mtot
            x = 0
            ' y adds up deltaY through row i, while x restarts on each row and adds up deltaX
            ' through column j. Each point is therefore the far corner of its cell: deltaX values
            ' 0.01 and 0.02 give x = 0.03 at j = 1. Both loops include Mtot and Ntot.
            y += elFin.deltaY(i)
            For j = 0 To elFin.Ntot
                x += elFin.deltaX(j)
                ' Map entries of 0 or less are skipped, so Errore(0) is never written by this
                ' loop.
                If elFin.mappa(i, j) > 0 Then
                    tempi = ValXY(x, y, 1, 1)
                    tempiaus = ValXY(x, y, 1, 0)
                    ' If either value is -1000 or lower, the entry keeps the 0 left by ReDim.
                    If tempi > -1000 And tempiaus > -1000 Then
                        Errore(elFin.mappa(i, j)) = Math.Abs(tempi - tempiaus)
                    End If
                End If
            Next
        Next

    End Sub


End Class

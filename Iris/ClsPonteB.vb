''' <summary>
''' Models a three-structure variant of ClsPonte, with mSolSx set to zero length and the three
''' structures indexed 0 to 2 in cli.Bint and cli.Temper. DefRs and ScriviH turn each side's Bint
''' value into surface resistances and coefficients, and CalcPsi uses the Bint pattern to pick one
''' case for temperatures, areas, U values and split fluxes, ending in four ClsFlusso objects. The
''' two Apri overloads load a record, call DefRs, apply materials and finally call CalcPonte(0).
''' DefRs has to run before CalcPsi, because CalcPsi reads the U values that DefRs recomputes.
''' </summary>
Public Class ClsPonteB
    Inherits ClsPonte

    ''' <summary>
    ''' Overloads gives callers a ClsPonteB-typed copy built by CreaCopia in place of the base-typed
    ''' one.
    ''' </summary>
    Public Overloads Function Clone() As ClsPonteB
        Return CreaCopia()
    End Function
    ''' <summary>
    ''' Maps Bint patterns to a structure pair, where 2 marks a structure and anything below 2 does
    ''' not. For Bint {2,1,0} or {1,2,2} the result is {1,3}. For {0,1,2} or {2,2,0} it is {2,3}.
    ''' Every other pattern, including {1,2,0}, {2,0,2} and any value above 2, falls through to the
    ''' base class.
    ''' </summary>
    Public Overrides ReadOnly Property Strutt() As Integer()
        Get
            If (cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2) _
            Or (cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2) Then
                Strutt = {1, 3}
            ElseIf (cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2) _
            Or (cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2) Then
                Strutt = {2, 3}
            Else
                Strutt = MyBase.Strutt
            End If
            Return Strutt
        End Get
    End Property

    ''' <summary>
    ''' A Bint value of 0 or below makes that side use the exterior resistance elFin.Rse, and a
    ''' positive value makes it use an interior one. Side 0 feeds both Rse values of the walls, and
    ''' sides 1 and 2 each feed the inner side of one wall and one face of mSolDx.
    ''' </summary>
    Public Overrides Sub DefRs()
        'RESISTENZE
        'DEFINIZIONE RSE A PARTIRE DA AMBIENTE
        If cli.Bint(0) <= 0 Then
            mParSup.Rse = elFin.Rse
            mParInf.Rse = elFin.Rse
        Else
            mParSup.Rse = elFin.RsiV
            mParInf.Rse = elFin.RsiV
        End If
        If cli.Bint(1) <= 0 Then
            mSolDx.Rsi = elFin.Rse
            mParInf.Rsi = elFin.Rse
        Else
            ' When mBpianta is 1 the vertical value RsiV is used. Otherwise the choice between
            ' RsiOb and RsiOa depends on which of Temper(1) and Temper(2) is higher.
            If mBpianta = 1 Then
                mSolDx.Rsi = elFin.RsiV
            Else
                ' Side 1 uses a strict comparison and side 2 uses >=, so equal temperatures give
                ' RsiOa here and RsiOb on side 2. With the NF defaults (Temper(1)=20,
                ' Temper(2)=10) both sides get RsiOa, and with the SF defaults both get RsiOb.
                If cli.Temper(2) > cli.Temper(1) Then
                    mSolDx.Rsi = elFin.RsiOb
                Else
                    mSolDx.Rsi = elFin.RsiOa
                End If
            End If
            mParInf.Rsi = elFin.RsiV
        End If
        If cli.Bint(2) <= 0 Then
            mSolDx.Rse = elFin.Rse
            mParSup.Rsi = elFin.Rse
        Else
            If mBpianta = 1 Then
                mSolDx.Rse = elFin.RsiV
            Else
                If cli.Temper(2) >= cli.Temper(1) Then
                    mSolDx.Rse = elFin.RsiOb
                Else
                    mSolDx.Rse = elFin.RsiOa
                End If
            End If
            mParSup.Rsi = elFin.RsiV
        End If
        ' U is recomputed only after all resistances are assigned, so CalcPsi reads U values that
        ' match the current boundary codes.
        mParSup.CalcU()
        mParInf.CalcU()
        mSolDx.CalcU()
    End Sub

    ''' <summary>
    ''' Only three structures are used, so mSolSx gets zero length. Sides 1 and 2 default to code 2,
    ''' and categories NF and SF then make one of them 1 and set mirrored temperatures of 20 and 10.
    ''' </summary>
    Public Sub New(ct As String)
        MyBase.New(ct)
        mSolSx.Lungh = 0
        cli.Bint(1) = 2
        cli.Bint(2) = 2
        ' mCat is read after MyBase.New has run, so it holds whatever the base constructor left
        ' there. Categories other than NF and SF keep both sides at 2 and leave the temperatures
        ' untouched.
        Select Case mCat
            Case "NF"
                cli.Bint(1) = 2
                cli.Bint(2) = 1
                cli.Temper(1) = 20
                cli.Temper(2) = 10
            Case "SF"
                cli.Bint(1) = 1
                cli.Bint(2) = 2
                cli.Temper(1) = 10
                cli.Temper(2) = 20
        End Select
        ' nAmb ends up as {1, 2, 3, 1}.
        For i = 0 To 2
            nAmb(i) = i + 1
        Next
        nAmb(3) = 1
    End Sub

    ''' <summary>
    ''' btipo = 1 fills elFin.hv and ho from the hP* set and chooses the orientation from cli.Press.
    ''' Any other btipo uses the h* set and chooses it from cli.Temper. Here only a Bint of exactly
    ''' 0 counts as exterior, so a code of -2 takes the interior branch, unlike in DefRs.
    ''' </summary>
    Protected Overrides Sub ScriviH(btipo As Byte)
        If btipo = 1 Then
            For i = 0 To 2
                If cli.Bint(i) = 0 Then
                    elFin.hv(i) = elFin.hPe
                    elFin.ho(i) = elFin.hPe
                Else
                    elFin.hv(i) = elFin.hPiV
                    Select Case i
                        Case 0 'Parete superiore
                            elFin.ho(i) = elFin.hPiV
                        Case 1 'parte destra
                            If mBpianta = 1 Then
                                elFin.ho(i) = elFin.hPiV
                            Else
                                ' Sides 1 and 2 use mirrored comparisons. With Press(1)=5 and
                                ' Press(2)=3, side 1 gets hPiOb and side 2 also gets hPiOb. With
                                ' equal pressures, side 1 gets hPiOa and side 2 gets hPiOb.
                                If cli.Press(1) > cli.Press(2) Then
                                    elFin.ho(i) = elFin.hPiOb
                                Else
                                    elFin.ho(i) = elFin.hPiOa
                                End If
                            End If
                        Case 2 'parte sinistra
                            If mBpianta = 1 Then
                                elFin.ho(i) = elFin.hPiV
                            Else
                                If cli.Press(1) < cli.Press(2) Then
                                    elFin.ho(i) = elFin.hPiOa
                                Else
                                    elFin.ho(i) = elFin.hPiOb
                                End If
                            End If
                    End Select
                End If
            Next
        Else
            For i = 0 To 2
                If cli.Bint(i) = 0 Then
                    elFin.hv(i) = elFin.he
                    elFin.ho(i) = elFin.he
                Else
                    elFin.hv(i) = elFin.hiV
                    Select Case i
                        Case 0 'Parete superiore
                            elFin.ho(i) = elFin.hiV
                        Case 1 'parte destra
                            If mBpianta = 1 Then
                                elFin.ho(i) = elFin.hiV
                            Else
                                If cli.Temper(1) > cli.Temper(2) Then
                                    elFin.ho(i) = elFin.hiOb
                                Else
                                    elFin.ho(i) = elFin.hiOa
                                End If
                            End If
                        Case 2 'parte sinistra
                            If mBpianta = 1 Then
                                elFin.ho(i) = elFin.hiV
                            Else
                                If cli.Temper(1) < cli.Temper(2) Then
                                    elFin.ho(i) = elFin.hiOa
                                Else
                                    elFin.ho(i) = elFin.hiOb
                                End If
                            End If
                    End Select
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The six If blocks below test mutually exclusive Bint patterns, so at most one of them runs.
    ''' When all codes are below 2, all equal 2, or any code is above 2, none runs, and Te, Ti, the
    ''' areas and the fluxes keep whatever they already held. The btr and fin values are reset here
    ''' so that each run starts from neutral factors.
    ''' </summary>
    Protected Overrides Sub CalcPsi()
        CalcPxy()
        btr1 = 1
        btr2 = 1
        Ufin1 = 0
        Ufin2 = 0
        AiFin1 = 0
        AeFin1 = 0
        AiFin2 = 0
        AeFin2 = 0

        'ad esempio struttura 2 e 3 (libere) per struttura vincolata di tipo 3
        If cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Then
            Te = Math.Min(cli.Temper(0), cli.Temper(1))
            Ti = cli.Temper(2)
            btr2 = (Ti - cli.Temper(0)) / (Ti - Te)
            btr1 = (Ti - cli.Temper(1)) / (Ti - Te)

            mAi1 = mPxIni(2) - mPxFin(2)
            mAi2 = mPyFin(2) - mPyIni(2)

            mAe1 = mPxFin(1) - mPxIni(3)
            mAe2 = mPyIni(3) - mPyFin(1)

            U2 = mParSup.U
            U1 = mSolDx.U
            ' A code of -2 swaps in a ground U from Terreno, takes Te from the remaining side, and
            ' resets both factors to 1, which drops the temperature weighting.
            If cli.Bint(0) = -2 Then
                U2 = Terreno.Muri(1).Ub
                Te = cli.Temper(1)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(1) = -2 Then
                If mBpianta = 1 Then
                    U1 = Terreno.Muri(0).Ub
                Else
                    U1 = Terreno.Ubf
                End If
                Te = cli.Temper(0)
                btr1 = 1
                btr2 = 1
            End If
            ' Interior fluxes come from structure 2's own terms. Exterior fluxes are the negated
            ' totals of structures 1 and 0.
            flI1 = elFin.FlSol(2) + elFin.FlFinH(2)
            flI2 = elFin.FlPar(2) + elFin.FlFinV(2)
            flE1 = -elFin.FlPar(1) - elFin.FlSol(1) - elFin.FlFinH(1) - elFin.FlFinV(1)
            flE2 = -elFin.FlPar(0) - elFin.FlSol(0) - elFin.FlFinH(0) - elFin.FlFinV(0)
            ' When only the vertical fin flux of structure 2 is nonzero, ModFluFin gets index 2
            ' with the upper wall length. When the horizontal one is nonzero, with or without the
            ' vertical one, it gets index 1 with the mSolDx length.
            If elFin.FlFinV(2) <> 0 And elFin.FlFinH(2) = 0 Then
                ModFluFin(2, mParSup.Lungh, mParInf.U)
            ElseIf elFin.FlFinH(2) <> 0 Then
                ModFluFin(1, mSolDx.Lungh, 0)
            End If
        End If
        ' This is the mirror of the previous case, with only structure 1 marked and Te the colder
        ' of structures 0 and 2.
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Then
            Te = Math.Min(cli.Temper(0), cli.Temper(2))
            Ti = cli.Temper(1)
            btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(2)) / (Ti - Te)

            mAi1 = mPyFin(1) - mPyIni(1)
            mAi2 = mPxFin(1) - mPxIni(1)

            mAe1 = mPyIni(2) - mPyFin(0)
            mAe2 = mPxIni(2) - mPxFin(0)

            U1 = mParInf.U
            U2 = mSolDx.U
            If cli.Bint(0) = -2 Then
                U1 = Terreno.Muri(0).Ub
                Te = cli.Temper(2)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(2) = -2 Then
                If mBpianta = 1 Then
                    U2 = Terreno.Muri(0).Ub
                Else
                    U2 = Terreno.Ubf
                End If
                Te = cli.Temper(0)
                btr1 = 1
                btr2 = 1
            End If
            flI1 = elFin.FlPar(1) + elFin.FlFinV(1)
            flI2 = elFin.FlSol(1) + elFin.FlFinH(1)
            flE1 = -elFin.FlPar(0) - elFin.FlSol(0) - elFin.FlFinH(0) - elFin.FlFinV(0)
            flE2 = -elFin.FlPar(2) - elFin.FlSol(2) - elFin.FlFinH(2) - elFin.FlFinV(2)
            ' The sum being nonzero and the product zero means exactly one of the two fin fluxes
            ' is nonzero. For example, V=4 with H=0 passes, while V=4 with H=2 skips ModFluFin.
            If elFin.FlFinV(1) + elFin.FlFinH(1) <> 0 And elFin.FlFinV(1) * elFin.FlFinH(1) = 0 Then
                If elFin.FlFinV(1) <> 0 And elFin.FlFinH(1) = 0 Then
                    ModFluFin(1, mParInf.Lungh, mParSup.U)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, 0)
                End If
            End If

        End If

        ' Structures 1 and 2 are both marked, so Ti is their mean and btr stays 1. The gap
        ' mPyIni(2) - mPyFin(1) between them is split in half between the two exterior areas.
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 Then
            Te = cli.Temper(0)
            Ti = (cli.Temper(2) + cli.Temper(1)) / 2
            mAi1 = mPyFin(1) - mPyIni(1)
            mAi2 = mPyFin(2) - mPyIni(2)
            mAe1 = (mPyFin(1) - mPyFin(0)) + (mPyIni(2) - mPyFin(1)) / 2
            mAe2 = (mPyIni(3) - mPyIni(2)) + (mPyIni(2) - mPyFin(1)) / 2
            U1 = mParInf.U
            U2 = mParSup.U
            flI1 = elFin.FlPar(1) + elFin.FlSol(1) + elFin.FlFinV(1) + elFin.FlFinH(1)
            flI2 = elFin.FlPar(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)
            ' The outer flow of structure 0 is shared between structures 1 and 2 in proportion to
            ' FlPar + FlFinV. A total of 30 with weights 4 and 6 gives flE1 = 12 and flE2 = 18.
            ' Weights that are both zero leave a zero divisor.
            flE1 = (-elFin.FlPar(0) - elFin.FlSol(0) - elFin.FlFinV(0) - elFin.FlFinH(0)) * (elFin.FlPar(1) + elFin.FlFinV(1)) / (elFin.FlPar(1) + elFin.FlPar(2) + elFin.FlFinV(1) + elFin.FlFinV(2))
            flE2 = (-elFin.FlPar(0) - elFin.FlSol(0) - elFin.FlFinV(0) - elFin.FlFinH(0)) * (elFin.FlPar(2) + elFin.FlFinV(2)) / (elFin.FlPar(1) + elFin.FlPar(2) + elFin.FlFinV(1) + elFin.FlFinV(2))
            If elFin.FlFinV(1) + elFin.FlFinV(2) <> 0 And elFin.FlFinV(1) * elFin.FlFinV(2) = 0 Then
                If elFin.FlFinV(1) <> 0 And elFin.FlFinV(2) = 0 Then
                    ModFluFin(1, mParInf.Lungh, 0)
                ElseIf elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, 0)
                End If
            End If

        End If
        ' Only structure 0 is marked, and its interior flux is later shared between pairs 1 and 2.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 Then
            Te = Math.Min(cli.Temper(1), cli.Temper(2))
            Ti = cli.Temper(0)
            btr1 = (Ti - cli.Temper(1)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(2)) / (Ti - Te)

            mAe1 = mPyFin(1) - mPyIni(1)
            mAe2 = mPyFin(2) - mPyIni(2)
            mAi1 = (mPyFin(1) - mPyFin(0)) + (mPyIni(2) - mPyFin(1)) / 2
            mAi2 = (mPyIni(3) - mPyIni(2)) + (mPyIni(2) - mPyFin(1)) / 2
            U1 = mParInf.U
            U2 = mParSup.U
            If cli.Bint(1) = -2 Then
                U1 = Terreno.Muri(0).Ub
                Te = cli.Temper(2)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(2) = -2 Then
                U2 = Terreno.Muri(1).Ub
                Te = cli.Temper(1)
                btr1 = 1
                btr2 = 1
            End If
            flE1 = -elFin.FlPar(1) - elFin.FlSol(1) - elFin.FlFinV(1) - elFin.FlFinH(1)
            flE2 = -elFin.FlPar(2) - elFin.FlSol(2) - elFin.FlFinV(2) - elFin.FlFinH(2)
            ' When the two exterior fluxes have opposite signs, a floor flux is moved from one to
            ' the other, and the second test sees the updated flE2. With flE1=-3, flE2=5 and
            ' FlSol(2)=2, the result is flE1=-5 and flE2=7.
            If flE1 * flE2 < 0 Then 'allontanamento fra nodi parete sinistra
                If flE1 < 0 Then
                    flE1 -= elFin.FlSol(2)
                    flE2 += elFin.FlSol(2)
                End If
                If flE2 < 0 Then
                    flE1 += elFin.FlSol(1)
                    flE2 -= elFin.FlSol(1)
                End If
            End If
            ' The interior total is split in proportion to FlPar + FlFinV of structures 1 and 2,
            ' just as in the case above that splits the exterior flux.
            flI1 = (elFin.FlPar(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)) * (elFin.FlPar(1) + elFin.FlFinV(1)) / (elFin.FlPar(1) + elFin.FlPar(2) + elFin.FlFinV(1) + elFin.FlFinV(2))
            flI2 = (elFin.FlPar(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)) * (elFin.FlPar(2) + elFin.FlFinV(2)) / (elFin.FlPar(1) + elFin.FlPar(2) + elFin.FlFinV(1) + elFin.FlFinV(2))
            ' If either share comes out zero, the total is split evenly instead. A total of 10
            ' gives 5 and 5.
            If flI1 * flI2 = 0 Then
                flI1 = (elFin.FlPar(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)) / 2
                flI2 = (elFin.FlPar(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)) / 2
            End If
            ' The outer test already ensures exactly one vertical fin flux is nonzero, so the
            ' inner branches need no second check.
            If elFin.FlFinV(1) + elFin.FlFinV(2) <> 0 And elFin.FlFinV(1) * elFin.FlFinV(2) = 0 Then
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(1, mParInf.Lungh, 0)
                ElseIf elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, 0)
                End If
            End If
        End If
        ' Structures 0 and 2 are marked, so Ti is their mean and btr stays 1. Structure 1's
        ' exterior flux is split into a wall part (FlPar + FlFinV) for pair 1 and a floor part
        ' (FlSol + FlFinH) for pair 2.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Then
            Ti = (cli.Temper(0) + cli.Temper(2)) / 2
            Te = cli.Temper(1)
            U1 = mParInf.U
            U2 = mSolDx.U
            mAe1 = mPyFin(1) - mPyIni(1)
            mAe2 = mPxFin(1) - mPxIni(1)
            mAi1 = mPyIni(2) - mPyFin(0)
            mAi2 = mPxIni(2) - mPxIni(3)

            flI1 = elFin.FlPar(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)
            flI2 = elFin.FlPar(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)
            flE1 = -elFin.FlPar(1) - elFin.FlFinV(1)
            flE2 = -elFin.FlSol(1) - elFin.FlFinH(1)
            If elFin.FlFinV(1) + elFin.FlFinH(1) <> 0 And elFin.FlFinV(1) * elFin.FlFinH(1) = 0 Then
                If elFin.FlFinV(1) <> 0 And elFin.FlFinH(1) = 0 Then
                    ModFluFin(1, mParInf.Lungh, mParSup.U)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, 0)
                End If
            End If
        End If
        ' Structures 0 and 1 are marked. Structure 2's floor part goes to exterior pair 1 and its
        ' wall part to pair 2, with U taken from mSolDx and the upper wall.
        If cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Then
            Te = cli.Temper(2)
            Ti = (cli.Temper(0) + cli.Temper(1)) / 2
            U2 = mParSup.U
            U1 = mSolDx.U
            mAe1 = mPxIni(2) - mPxFin(2)
            mAe2 = mPyFin(2) - mPyIni(2)
            mAi1 = mPxFin(1) - mPxIni(3)
            mAi2 = mPyIni(3) - mPyFin(1)

            flI1 = elFin.FlPar(1) + elFin.FlSol(1) + elFin.FlFinV(1) + elFin.FlFinH(1)
            flI2 = elFin.FlPar(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)
            flE1 = -elFin.FlSol(2) - elFin.FlFinH(2)
            flE2 = -elFin.FlPar(2) - elFin.FlFinV(2)
            If elFin.FlFinV(2) + elFin.FlFinH(2) <> 0 And elFin.FlFinV(2) * elFin.FlFinH(2) = 0 Then
                If elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, mParInf.U)
                ElseIf elFin.FlFinH(2) <> 0 Then
                    ModFluFin(1, mSolDx.Lungh, 0)
                End If
            End If
        End If
        ' All four flows share one temperature difference. Each interior/exterior pair shares its
        ' U, btr and fin U, and differs only in flux and areas.
        Dim deltaT = Ti - Te
        mFlInt1 = New ClsFlusso(deltaT, flI1, mAi1, U1, btr1, 0, 0, AiFin1, Ufin1)
        mFlInt2 = New ClsFlusso(deltaT, flI2, mAi2, U2, btr2, 0, 0, AiFin2, Ufin2)
        mFlEst1 = New ClsFlusso(deltaT, flE1, mAe1, U1, btr1, 0, 0, AeFin1, Ufin1)
        mFlEst2 = New ClsFlusso(deltaT, flE2, mAe2, U2, btr2, 0, 0, AeFin2, Ufin2)
        ' With mBsb of 1 or more, and one of the first two structures marked (And binds before
        ' Or), mAreaSB and mUsb go to pair 2 when only FlFinV(1) is nonzero, and to pair 1
        ' otherwise.
        If mBsb >= 1 Then
            If cli.Bint(0) = 2 And cli.Bint(1) < 2 Or cli.Bint(0) < 2 And cli.Bint(1) = 2 Then
                If elFin.FlFinV(1) <> 0 And elFin.FlFinV(2) = 0 Then
                    ' If the pair has no fin U, mAreaSB comes out of the main area. Otherwise it
                    ' comes out of the fin area. With mAi2=3 and mAreaSB=0.5, the main area passed
                    ' is 2.5.
                    If Ufin2 = 0 Then
                        mFlInt2 = New ClsFlusso(deltaT, flI2, mAi2 - mAreaSB, U2, btr2, mAreaSB, mUsb, AiFin2, Ufin2)
                        mFlEst2 = New ClsFlusso(deltaT, flE2, mAe2 - mAreaSB, U2, btr2, mAreaSB, mUsb, AeFin2, Ufin2)
                    Else
                        mFlInt2 = New ClsFlusso(deltaT, flI2, mAi2, U2, btr2, mAreaSB, mUsb, AiFin2 - mAreaSB, Ufin2)
                        mFlEst2 = New ClsFlusso(deltaT, flE2, mAe2, U2, btr2, mAreaSB, mUsb, AeFin2 - mAreaSB, Ufin2)
                    End If
                Else
                    If Ufin1 = 0 Then
                        mFlInt1 = New ClsFlusso(deltaT, flI1, mAi1 - mAreaSB, U1, btr1, mAreaSB, mUsb, AiFin1, Ufin1)
                        mFlEst1 = New ClsFlusso(deltaT, flE1, mAe1 - mAreaSB, U1, btr1, mAreaSB, mUsb, AeFin1, Ufin1)
                    Else
                        mFlInt1 = New ClsFlusso(deltaT, flI1, mAi1, U1, btr1, mAreaSB, mUsb, AiFin1 - mAreaSB, Ufin1)
                        mFlEst1 = New ClsFlusso(deltaT, flE1, mAe1, U1, btr1, mAreaSB, mUsb, AeFin1 - mAreaSB, Ufin1)
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Finds the first nonzero cell of elFin.mappa for a side. Index 0 scans row Mtot rightward
    ''' from column 0, index 1 scans row 0 leftward from column Ntot, and index 2 scans column Ntot
    ''' upward from row Mtot. A nonzero cell must exist on that line for the loop to stop inside the
    ''' array. Any other index stores (0, 0).
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(index As Integer)
        Dim i, j As Integer
        With elFin
            Select Case index
                Case 0 'parte superiore verso destra
                    j = 0
                    i = .Mtot
                    Do While .mappa(i, j) = 0
                        j += 1
                    Loop
                Case 1 'Parte destra verso il basso
                    j = .Ntot
                    i = 0
                    Do While .mappa(i, j) = 0
                        j -= 1
                    Loop
                Case 2 'Parte inferiore verso sinistra
                    j = .Ntot
                    i = .Mtot
                    Do While .mappa(i, j) = 0
                        i -= 1
                    Loop
            End Select
            .iBordoIni(index) = i
            .jBordoIni(index) = j
        End With

    End Sub

    ''' <summary>
    ''' Grid rows 0, 1 and 2 receive ParInf, SolDx and ParSup in that order. Clearing CurrentCell
    ''' leaves no cell selected.
    ''' </summary>
    Public Overrides Sub ScriviComp(ByRef GrdComp As DataGridView, ByRef GrdRT As DataGridView)
        GrdComp.Rows(2).HeaderCell.Value = "Struttura 3"
        ScriviRigaComp(GrdComp, 0, ParInf)
        ScriviRigaComp(GrdComp, 1, SolDx)
        ScriviRigaComp(GrdComp, 2, ParSup)
        GrdComp.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Shows the three rows that ScriviComp fills and hides row 3, the one a fourth structure would
    ''' use.
    ''' </summary>
    Public Overrides Sub CaricaComp(ByRef GrdComp As DataGridView)
        GrdComp.Visible = True
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = True
        GrdComp.Rows(2).Visible = True
        GrdComp.Rows(3).Visible = False
    End Sub

    ''' <summary>
    ''' If the query throws, the method returns with nothing changed. Only the first row is read.
    ''' Boundary conditions and DefRs come before the materials, so DefRs works on the structures as
    ''' the base load left them.
    ''' </summary>
    Public Overrides Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim cmd As New OleDbCommand("SELECT * FROM ponti WHERE ID=" & String.Format("{0}", ID), cnn)
        Dim RS As OleDbDataReader
        Try
            RS = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        If RS.HasRows Then
            'prima riga --> record numero 1
            RS.Read()
            MyBase.Apri(RS)
        End If
        RS.Close()
        cli.ApriCondCont(cnn, ID)
        DefRs()
        'Applica materiale
        'Parte destra
        If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then ApriMat(cnn, "par", ID)
        If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then ApriMat(cnn, "sol", ID)
        If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then ApriMat(cnn, "par2", ID) Else mParSup = mParInf.CloneSpess
        If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then ApriMat(cnn, "sol2", ID) Else mSolSx = mSolDx.CloneSpess
        If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then mParInf = mParSup.CloneSpess
        If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then mSolDx = mSolSx.CloneSpess
        ' Comparison operators run left to right, so this reads as mCat Like "*F" Or ((mCat = "B")
        ' = True). That matches NF, SF and B. In those categories the upper wall takes the lower
        ' wall's thicknesses layer by layer, or becomes a full clone if the layer counts differ.
        If mCat Like "*F" Or mCat = "B" = True Then
            If mParSup.materiali.Count <> mParInf.materiali.Count Then
                mParSup = mParInf.Clone
            Else
                For i = 0 To mParInf.materiali.Count - 1
                    mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
                Next
            End If
        End If
        ApriMat(cnn, "nodo", ID)
        Terreno.Apri(cnn, ID, 0)
        ApriCav(cnn, ID)
        ' Here any failure of CalcPonte is discarded, whereas the SQLite overload lets it
        ' propagate to the caller.
        Try
            CalcPonte(0)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the OLE DB overload, except for three differences. Records with
    ''' added rows or columns are delegated to ApriV5. Copied parts are full clones set to zero
    ''' length. Material lists are padded to the node size.
    ''' </summary>
    Public Overrides Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM ponti WHERE ID=" & String.Format("{0}", ID), cnn)
        Dim RS As SQLite.SQLiteDataReader
        Try
            RS = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        If RS.HasRows Then
            'prima riga --> record numero 1
            RS.Read()
            Try
                ' If any of the four added counts is positive, the reader is closed and ApriV5
                ' loads the record instead. If a column is missing or not numeric, the exception
                ' is discarded and the normal load continues.
                Dim mJ As Integer = CInt(RS("nAdd")) + CInt(RS("mAdd")) + CInt(RS("nAdd1")) + CInt(RS("mAdd1"))
                If mJ > 0 Then
                    RS.Close()
                    ApriV5(cnn, ID)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
            MyBase.Apri(RS)
        End If
        RS.Close()
        cli.ApriCondCont(cnn, ID)
        DefRs()
        'Applica materiale
        'Parte destra
        If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then ApriMat(cnn, "par", ID)
        If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then ApriMat(cnn, "sol", ID)
        If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then
            ApriMat(cnn, "par2", ID)
        Else
            mParSup = mParInf.Clone
            mParSup.Lungh = 0
        End If
        If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then
            ApriMat(cnn, "sol2", ID)
        Else
            mSolSx = mSolDx.Clone
            mSolSx.Lungh = 0
        End If
        If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then
            mParInf = mParSup.Clone
            mParInf.Lungh = 0
        End If
        If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then
            mSolDx = mSolSx.Clone
            mSolDx.Lungh = 0
        End If
        If mCat Like "*F" Or mCat = "B" = True Then
            If mParSup.materiali.Count <> mParInf.materiali.Count Then
                mParSup = mParInf.Clone
            Else
                For i = 0 To mParInf.materiali.Count - 1
                    mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
                Next
            End If
        End If
        ApriMat(cnn, "nodo", ID)
        ' When the lower wall has fewer layers than nodo.N, the same number of new empty materials
        ' is added to both walls. mSolDx against nodo.M is handled the same way. The upper wall
        ' and mSolSx grow by that count whatever their own lengths are.
        If mParInf.materiali.Count < nodo.N Then
            Dim newN = mParInf.materiali.Count
            Dim deltaN = nodo.N - newN
            For i As Integer = 1 To deltaN
                mParInf.materiali.Add(New iT.ZENVOZO.BASE.ClsMateriale)
                mParSup.materiali.Add(New iT.ZENVOZO.BASE.ClsMateriale)
            Next
        End If
        If mSolDx.materiali.Count < nodo.M Then
            Dim newM = mSolDx.materiali.Count
            Dim deltaM = nodo.M - newM
            For i As Integer = 1 To deltaM
                mSolDx.materiali.Add(New iT.ZENVOZO.BASE.ClsMateriale)
                mSolSx.materiali.Add(New iT.ZENVOZO.BASE.ClsMateriale)
            Next
        End If
        ' Terreno.Apri is called here without the third argument used in the OLE DB overload.
        Terreno.Apri(cnn, ID)
        ApriCav(cnn, ID)
        CalcPonte(0)

    End Sub

End Class

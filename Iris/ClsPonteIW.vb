' Computes surface resistances, convection coefficients, boundary start cells and the split of
' heat flows for a construction with three sides, built from the mParInf, mSolSx and mSolDx
' components and driven by the side flags in cli.Bint and the temperatures and pressures in cli.
' The constructor sets default flags, which the IWb and GWb category codes adjust. Either Apri
' overload loads a record, then calls DefRs, loads or copies the layer sets, aligns mSolSx with
' mSolDx and ends with CalcPonte(0). CalcPsi picks one of six flag patterns and derives Ti, Te,
' areas, U values and flows for two sides, then packs them into four ClsFlusso objects. Strutt
' reports the pair of structure numbers that CalcPsi's mBsb step tests.
Imports it.zenvozo.base

''' <summary>
''' Declares no fields of its own; cli, elFin, Terreno, mBpianta and the four components are
''' inherited and are read or rewritten by the overrides below.
''' </summary>
Public Class ClsPonteIW
    Inherits ClsPonte

    ''' <summary>
    ''' Shadows rather than overriding, so this typed version is used only when Clone is called
    ''' through a ClsPonteIW reference; the copy itself comes from CreaCopia.
    ''' </summary>
    Public Shadows Function Clone() As ClsPonteIW
        Clone = CreaCopia()
    End Function
    ''' <summary>
    ''' Each flag in cli.Bint chooses between interior values (RsiV, or RsiOa/RsiOb from that side's
    ''' temperature against side 2's) and elFin.Rse; a flag of zero or below counts as exterior.
    ''' Side 0 sets mParInf.Rse and mSolSx.Rsi, side 1 sets mParInf.Rsi and mSolDx.Rsi, and side 2
    ''' sets both Rse of the mSol components. cli must therefore be loaded before this runs.
    ''' </summary>
    Public Overrides Sub DefRs()
        'determina le resistenze superficiali

        'PARETE INFERIORE
        If cli.Bint(0) > 0 Then
            mParInf.Rse = elFin.RsiV
            If mBpianta = 1 Then
                mSolSx.Rsi = elFin.RsiV
            Else
                ' Example: Temper(0) = 20 and Temper(2) = 18 give RsiOa, and equal temperatures
                ' also give RsiOa because the test is >=.
                If cli.Temper(0) >= cli.Temper(2) Then
                    mSolSx.Rsi = elFin.RsiOa
                Else
                    mSolSx.Rsi = elFin.RsiOb
                End If
            End If
        Else
            mSolSx.Rsi = elFin.Rse
            mParInf.Rse = elFin.Rse
        End If

        'SOLETTA destra
        If cli.Bint(1) > 0 Then
            mParInf.Rsi = elFin.RsiV
            If mBpianta = 1 Then
                mSolDx.Rsi = elFin.RsiV

            Else
                If cli.Temper(1) >= cli.Temper(2) Then
                    mSolDx.Rsi = elFin.RsiOa
                Else
                    mSolDx.Rsi = elFin.RsiOb
                End If
            End If
        Else
            mSolDx.Rsi = elFin.Rse
            mParInf.Rsi = elFin.Rse
        End If


        'PARETE SUPER
        If cli.Bint(2) > 0 Then
            ' With mBpianta = 1 both Rse values are RsiV whatever the temperatures; otherwise each
            ' side is compared with side 2 on its own, so left and right may differ.
            If mBpianta = 1 Then
                mSolSx.Rse = elFin.RsiV
                mSolDx.Rse = elFin.RsiV
            Else
                If cli.Temper(0) >= cli.Temper(2) Then
                    mSolSx.Rse = elFin.RsiOa
                Else
                    mSolSx.Rse = elFin.RsiOb
                End If
                If cli.Temper(1) >= cli.Temper(2) Then
                    mSolDx.Rse = elFin.RsiOa
                Else
                    mSolDx.Rse = elFin.RsiOb
                End If
            End If
        Else
            mSolSx.Rse = elFin.Rse
            mSolDx.Rse = elFin.Rse
        End If

        ' U is recomputed because CalcPsi reads mParInf.U, mSolSx.U and mSolDx.U; mParSup is not
        ' touched here.
        mParInf.CalcU()
        mSolDx.CalcU()
        mSolSx.CalcU()
    End Sub
    ''' <summary>
    ''' Defaults: sides 0 and 1 are flagged 2, side 2 is flagged 0 and mParSup has zero length. For
    ''' IWb and GWb, which are tested after the base constructor has run, mBpianta becomes 1, RsiOa
    ''' and RsiOb both take RsiV, and both mSol components get Orient 1. GWb also changes the flags
    ''' to 0, -2, 2.
    ''' </summary>
    Public Sub New(ByVal ct As String)
        MyBase.New(ct)
        mParSup.Lungh = 0
        cli.Bint(0) = 2
        cli.Bint(1) = 2
        cli.Bint(2) = 0
        If mCat = "IWb" Or mCat = "GWb" Then
            mBpianta = 1
            RsiOa = RsiV
            RsiOb = RsiV
            mSolDx.Orient = 1
            mSolSx.Orient = 1
            If mCat = "GWb" Then
                cli.Bint(0) = 0
                cli.Bint(1) = -2
                cli.Bint(2) = 2
            End If
        End If
        ' The last two nAmb entries both map to 3.
        nAmb(0) = 1
        nAmb(1) = 2
        nAmb(2) = 3
        nAmb(3) = 3
    End Sub

    ''' <summary>
    ''' VB's And binds tighter than Or, so each test is two full three-flag patterns. Patterns 130
    ''' and 630 give {1, 3}, patterns 230 and 530 give {2, 3}, and anything else, including 330 and
    ''' 430, falls back to the base class. Example: the defaults 2, 2, 0 give {1, 3}, and the GWb
    ''' flags 0, -2, 2 give {1, 3} as well.
    ''' </summary>
    Public Overrides ReadOnly Property Strutt() As Integer()
        Get
            If cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Or cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Then
                Return New Integer() {1, 3}
            ElseIf cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Or cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Then
                Return New Integer() {2, 3}
            Else
                Return MyBase.Strutt
            End If
        End Get
    End Property

    ''' <summary>
    ''' After CalcPxy and a reset, at most one of six blocks runs, chosen by which of cli.Bint(0..2)
    ''' equal 2; the comments number them 130 to 630. Each block sets Ti, Te, btr1/btr2, the inner
    ''' and outer areas, U1/U2 and the four flows. The mBsb step may then take mAreaSB out of one
    ''' side, and ClsFlusso receives the shared difference a = Ti - Te. Flags that are all below 2
    ''' or all equal to 2 match no block.
    ''' </summary>
    Protected Overrides Sub CalcPsi()
        ' Locals start at zero, so when the mBsb step changes nothing ClsFlusso receives 0 for b,
        ' c, bta1 and bta2.
        Dim a, b, c, bta1, bta2 As Double

        ' CalcPxy runs before any mPx or mPy coordinate is read below.
        CalcPxy()

        'determina Asib, Ti,Te, flussi interni ed esterni
        btr1 = 1
        btr2 = 1
        ' The fin terms are zeroed on every call, so the Ufin > 0 tests and the values passed to
        ' ClsFlusso start from zero each time. btr1/btr2 start at 1, and patterns 330, 530 and 630
        ' keep that value.
        Ufin1 = 0
        Ufin2 = 0
        AiFin1 = 0
        AeFin1 = 0
        AiFin2 = 0
        AeFin2 = 0

        ' Pattern 130: only side 2 is flagged 2, so it supplies Ti, and the colder of sides 0 and
        ' 1 supplies Te. Example: Temper = 0, 5, 20 gives Te = 0, btr1 = 20/20 = 1 and btr2 =
        ' 15/20 = 0.75.
        If cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Then
            ' STRUTTURE 130 E 131
            Te = Math.Min(cli.Temper(0), cli.Temper(1))
            Ti = cli.Temper(2)
            btr1 = (cli.Temper(2) - cli.Temper(0)) / (cli.Temper(2) - Te)
            btr2 = (cli.Temper(2) - cli.Temper(1)) / (cli.Temper(2) - Te)
            ' Inner areas add half the gap between mPxFin(0) and mPxIni(1) to each side's own
            ' extent, while outer areas use the extent alone. Example: side 0 spans 0 to 4 and
            ' side 1 spans 6 to 10, giving mAi1 = 4 + 1 = 5, mAi2 = 5 and mAe1 = 4.
            mAi1 = (mPxFin(0) - mPxIni(0)) + (mPxIni(1) - mPxFin(0)) / 2
            mAi2 = (mPxFin(1) - mPxIni(1)) + (mPxIni(1) - mPxFin(0)) / 2
            mAe1 = mPxFin(0) - mPxIni(0)
            mAe2 = mPxFin(1) - mPxIni(1)
            U1 = mSolSx.U
            U2 = mSolDx.U

            ' A side flagged -2 takes its U from Terreno (Muri(0).Ub when mBpianta = 1, otherwise
            ' Ubf), Te becomes the other side's temperature and both btr revert to 1. If both
            ' sides are -2, the second check runs last and Te ends as Temper(0).
            If cli.Bint(0) = -2 Then
                If mBpianta = 1 Then
                    U1 = Terreno.Muri(0).Ub
                Else
                    U1 = Terreno.Ubf
                End If
                Te = cli.Temper(1)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(1) = -2 Then
                If mBpianta = 1 Then
                    U2 = Terreno.Muri(0).Ub
                Else
                    U2 = Terreno.Ubf
                End If
                Te = cli.Temper(0)
                btr1 = 1
                btr2 = 1
            End If

            ' Side 2's total flow (elFin, FlSol, FlFinV, FlFinH) is split between the two sides in
            ' proportion to each side's FlSol + FlFinH. Example: a total of 10 with weights 3 and
            ' 1 gives flI1 = 7.5 and flI2 = 2.5.
            flI1 = (elFin(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)) * (elFin.FlSol(0) + elFin.FlFinH(0)) / (elFin.FlSol(0) + elFin.FlFinH(0) + elFin.FlSol(1) + elFin.FlFinH(1))
            flI2 = (elFin(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)) * (elFin.FlSol(1) + elFin.FlFinH(1)) / (elFin.FlSol(0) + elFin.FlSol(1) + elFin.FlFinH(0) + elFin.FlFinH(1))
            ' Outer flows are the negated four-part totals of sides 0 and 1.
            flE1 = -elFin.FlSol(0) - elFin(0) - elFin.FlFinH(0) - elFin.FlFinV(0)
            flE2 = -elFin.FlSol(1) - elFin(1) - elFin.FlFinH(1) - elFin.FlFinV(1)
            'ripartizione poliuniforme dei flussi dall'esterno...
            If flE1 * flE2 < 0 Then
                'aggiunge il flusso in corrispondeza della superficie rivolta in aria esterna al lato rivolto verso il terreno
                If flE1 <= 0 Then
                    ' The enclosing test needs a strictly negative product, so neither flow is
                    ' zero and only one of this branch and the next can run. Each branch moves the
                    ' same amount from one flow to the other, so flE1 + flE2 stays unchanged.
                    flE1 -= elFin(1) + elFin.FlFinV(1) 'il lato 1 è rivolto verso aria esterna
                    flE2 += elFin(1) + elFin.FlFinV(1)
                End If
                If flE2 <= 0 Then
                    ' Example: flE1 = 4 and flE2 = -6 with elFin(0) + FlFinV(0) = 1 give flE1 = 5
                    ' and flE2 = -7; the sum stays -2.
                    flE1 += elFin(0) + elFin.FlFinV(0) 'il lato 2 è rivolto verso aria esterna
                    flE2 -= elFin(0) + elFin.FlFinV(0)
                End If
            End If
            ' A nonzero sum with a zero product means exactly one of the two FlFinH values is
            ' nonzero. ModFluFin is then called only for that side, with 1 for side 0 and 2 for
            ' side 1.
            If elFin.FlFinH(0) + elFin.FlFinH(1) <> 0 And elFin.FlFinH(0) * elFin.FlFinH(1) = 0 Then
                'esiste un flusso "z" dovuto alla presenza esterna e uno dovuto alla struttura confinante esterna
                If elFin.FlFinH(0) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, 0)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, 0)
                End If
            End If
        End If

        ' Pattern 230: only side 1 is flagged 2 and supplies Ti, while sides 0 and 2 are outer.
        ' btr1 follows side 0 and btr2 follows side 2, using the same ratio as pattern 130.
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Then
            ' STRUTTURE 230 E 231
            Te = Math.Min(cli.Temper(0), cli.Temper(2))
            Ti = cli.Temper(1)
            btr1 = (cli.Temper(1) - cli.Temper(0)) / (cli.Temper(1) - Te)
            btr2 = (cli.Temper(1) - cli.Temper(2)) / (cli.Temper(1) - Te)

            ' These areas mix extents: side 1's y and x extents are the inner areas, and the spans
            ' from side 0's end to side 2's start are the outer ones.
            mAi1 = mPyFin(1) - mPyIni(1)
            mAi2 = mPxFin(1) - mPxIni(1)
            mAe1 = mPyIni(2) - mPyFin(0)
            mAe2 = mPxIni(2) - mPxFin(0)
            U1 = mParInf.U
            U2 = mSolDx.U

            ' A side 0 flag of -2 uses Terreno.Ubw with no mBpianta check, while side 2 uses the
            ' Muri(0).Ub/Ubf choice. If both are -2, Te ends as Temper(0).
            If cli.Bint(0) = -2 Then
                U1 = Terreno.Ubw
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

            ' Side 1's flow is split by component rather than by weight: elFin and FlFinV go to
            ' flI1, and FlSol and FlFinH go to flI2.
            flI1 = elFin(1) + elFin.FlFinV(1)
            flI2 = elFin.FlSol(1) + elFin.FlFinH(1)
            flE1 = -elFin(0) - elFin.FlSol(0) - elFin.FlFinV(0) - elFin.FlFinH(0)
            flE2 = -elFin.FlSol(2) - elFin(2) - elFin.FlFinV(2) - elFin.FlFinH(2)
            ' This is the same one-nonzero test, applied to side 1's FlFinV and FlFinH; the second
            ' call passes mSolDx.U as its third argument.
            If elFin.FlFinV(1) + elFin.FlFinH(1) <> 0 And elFin.FlFinV(1) * elFin.FlFinH(1) = 0 Then
                'esiste un flusso "z" dovuto alla presenza esterna e uno dovuto alla struttura confinante esterna
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(1, mParInf.Lungh, 0)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolSx.Lungh, mSolDx.U)
                End If
            End If
        End If

        ' Pattern 330: sides 1 and 2 are flagged 2, so Te is Temper(0), Ti is the warmer of sides
        ' 1 and 2, btr stays 1 and no Terreno value is substituted.
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 Then
            ' STRUTTURE 330 E 331
            Te = cli.Temper(0)
            Ti = Math.Max(cli.Temper(2), cli.Temper(1))

            mAi1 = mPxIni(1) - mPxFin(3)
            mAi2 = mPyIni(2) - mPyIni(1)
            mAe1 = mPxFin(0) - mPxIni(0)
            mAe2 = mPyIni(0) - mPyFin(0)
            U1 = mSolSx.U
            U2 = mParInf.U

            flI1 = elFin(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)
            flI2 = elFin(1) + elFin.FlSol(1) + elFin.FlFinV(1) + elFin.FlFinH(1)
            ' Side 0's flow is split by component between the outer flows (FlSol and FlFinH into
            ' flE1, elFin and FlFinV into flE2). The inner flows are the full totals of sides 2
            ' and 1.
            flE1 = -elFin.FlSol(0) - elFin.FlFinH(0)
            flE2 = -elFin(0) - elFin.FlFinV(0)
            If elFin.FlFinV(0) + elFin.FlFinH(0) <> 0 And elFin.FlFinV(0) * elFin.FlFinH(0) = 0 Then
                'esiste un flusso "z" dovuto alla presenza esterna e uno dovuto alla struttura confinante esterna
                If elFin.FlFinV(0) <> 0 Then
                    ModFluFin(2, mParInf.Lungh, 0)
                ElseIf elFin.FlFinH(0) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, mSolDx.U)
                End If
            End If
        End If

        ' Pattern 430: only side 0 is flagged 2 and supplies Ti. btr2 follows side 1 and btr1
        ' follows side 2, which matches flE2 being side 1's total and flE1 side 2's.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 Then
            ' STRUTTURE 430 E 431
            Te = Math.Min(cli.Temper(1), cli.Temper(2))
            Ti = cli.Temper(0)

            btr2 = (cli.Temper(0) - cli.Temper(1)) / (cli.Temper(0) - Te)
            btr1 = (cli.Temper(0) - cli.Temper(2)) / (cli.Temper(0) - Te)
            mAi1 = mPxFin(0) - mPxIni(0)
            mAi2 = mPyIni(0) - mPyFin(0)
            mAe1 = mPxIni(1) - mPxFin(3)
            mAe2 = mPyFin(3) - mPyIni(1)
            U2 = mParInf.U
            U1 = mSolSx.U

            ' A side 1 flag of -2 always uses Terreno.Muri(0).Ub, without the mBpianta choice made
            ' for side 2. If both are -2, Te ends as Temper(1).
            If cli.Bint(1) = -2 Then
                U2 = Terreno.Muri(0).Ub
                Te = cli.Temper(2)
                btr2 = 1
                btr1 = 1
            End If
            If cli.Bint(2) = -2 Then
                If mBpianta = 1 Then
                    U1 = Terreno.Muri(0).Ub
                Else
                    U1 = Terreno.Ubf
                End If
                Te = cli.Temper(1)
                btr1 = 1
                btr2 = 1
            End If
            flI1 = elFin.FlSol(0) + elFin.FlFinH(0)
            flI2 = elFin(0) + elFin.FlFinV(0)
            flE1 = -elFin(2) - elFin.FlSol(2) - elFin.FlFinV(2) - elFin.FlFinH(2)
            flE2 = -elFin(1) - elFin.FlSol(1) - elFin.FlFinV(1) - elFin.FlFinH(1)
            If elFin.FlFinV(0) + elFin.FlFinH(0) <> 0 And elFin.FlFinV(0) * elFin.FlFinH(0) = 0 Then
                'esiste un flusso "z" dovuto alla presenza esterna e uno dovuto alla struttura confinante esterna
                If elFin.FlFinV(0) <> 0 Then
                    ModFluFin(2, mParInf.Lungh, 0)
                ElseIf elFin.FlFinH(0) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, mSolDx.U)
                End If
            End If
        End If

        ' Pattern 530: sides 0 and 2 are flagged 2, so Ti is their mean and Te is Temper(1); for
        ' example, 20 and 18 give Ti = 19.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Then
            ' STRUTTURE 530 E 531
            Ti = (cli.Temper(0) + cli.Temper(2)) / 2
            Te = cli.Temper(1)

            mAi1 = mPyIni(2) - mPyFin(0)
            mAi2 = mPxIni(2) - mPxFin(0)
            mAe1 = mPyFin(1) - mPyIni(1)
            mAe2 = mPxFin(1) - mPxIni(1)
            U1 = mParInf.U
            U2 = mSolDx.U

            flI1 = elFin(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)
            flI2 = elFin.FlSol(2) + elFin(2) + elFin.FlFinV(2) + elFin.FlFinH(2)
            ' Side 1 is the only outer side, and its flow is split by component: elFin and FlFinV
            ' into flE1, FlSol and FlFinH into flE2.
            flE1 = -elFin(1) - elFin.FlFinV(1)
            flE2 = -elFin.FlSol(1) - elFin.FlFinH(1)
            If elFin.FlFinV(1) + elFin.FlFinH(1) <> 0 And elFin.FlFinV(1) * elFin.FlFinH(1) = 0 Then
                'esiste un flusso "z" dovuto alla presenza esterna e uno dovuto alla struttura confinante esterna
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(1, mParInf.Lungh, 0)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, mSolSx.U)
                End If
            End If
        End If

        ' Pattern 630 mirrors pattern 130 with inner and outer exchanged: sides 0 and 1 give Ti as
        ' their mean, side 2 gives Te, the half-gap goes into the outer areas, and side 2's total
        ' is split, negated, by the FlSol + FlFinH weights.
        If cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Then
            ' STRUTTURE 630 E 631
            Ti = (cli.Temper(0) + cli.Temper(1)) / 2
            Te = cli.Temper(2)

            mAi1 = mPxFin(0) - mPxIni(0)
            mAi2 = mPxFin(1) - mPxIni(1)
            mAe1 = mPxFin(0) - mPxIni(0) + (mPxIni(1) - mPxFin(0)) / 2
            mAe2 = (mPxFin(1) - mPxIni(1)) + (mPxIni(1) - mPxFin(0)) / 2
            U1 = mSolSx.U
            U2 = mSolDx.U

            flI1 = elFin.FlSol(0) + elFin(0) + elFin.FlFinV(0) + elFin.FlFinH(0)
            flI2 = elFin.FlSol(1) + elFin(1) + elFin.FlFinV(1) + elFin.FlFinH(1)
            flE1 = -(elFin(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)) * (elFin.FlSol(0) + elFin.FlFinH(0)) / (elFin.FlSol(0) + elFin.FlSol(1) + elFin.FlFinH(0) + elFin.FlFinH(1))
            flE2 = -(elFin(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)) * (elFin.FlSol(1) + elFin.FlFinH(1)) / (elFin.FlSol(0) + elFin.FlSol(1) + elFin.FlFinH(0) + elFin.FlFinH(1))

            If elFin.FlFinH(0) + elFin.FlFinH(1) <> 0 And elFin.FlFinH(0) * elFin.FlFinH(1) = 0 Then
                'esiste un flusso "z" dovuto alla presenza esterna e uno dovuto alla struttura confinante esterna
                'per il lato sol (sx:0, dx:1) sinistro
                If elFin.FlFinH(0) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, 0)
                    'per il lato sol (sx:0, dx:1) destro
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, 0)
                End If
            End If
        End If

        ' CALCOLO BSB
        a = Ti - Te
        ' The mBsb step runs only when exactly one of sides 0 and 1 is flagged 2, which means
        ' patterns 230, 330, 430 and 530. It changes anything only when an entry of Strutt equals
        ' 2; for 230 and 530 Strutt is {2, 3}, so only the first test can pass.
        If mBsb >= 1 Then
            If cli.Bint(0) = 2 And cli.Bint(1) < 2 Or cli.Bint(0) < 2 And cli.Bint(1) = 2 Then
                If Strutt(0) = 2 Then
                    ' When side 1 has FlFinV and side 2 has none, mAreaSB is taken from side 2,
                    ' from its fin areas if Ufin2 > 0 and otherwise from mAi2/mAe2, and c and bta2
                    ' carry it. In every other case side 1's plain areas lose it.
                    If elFin.FlFinV(1) <> 0 And elFin.FlFinV(2) = 0 Then
                        ' solo per la struttura 2 con presenza del ballatoio anche al piano superiore
                        If Ufin2 > 0 Then
                            AiFin2 -= mAreaSB
                            AeFin2 -= mAreaSB
                        Else
                            mAi2 -= mAreaSB
                            mAe2 -= mAreaSB
                        End If
                        c = mAreaSB
                        bta2 = mUsb
                    Else
                        ' Example: mAi1 = 5 and mAreaSB = 1.5 leave 3.5, with b = 1.5 and bta1 =
                        ' mUsb.
                        mAi1 -= mAreaSB
                        mAe1 -= mAreaSB
                        b = mAreaSB
                        bta1 = mUsb
                    End If
                End If
                If Strutt(1) = 2 Then
                    ' This is the same test with the sides exchanged: the FlFinV condition sends
                    ' mAreaSB to side 1, and the fallback sends it to side 2.
                    If elFin.FlFinV(1) <> 0 And elFin.FlFinV(2) = 0 Then
                        ' solo per la struttura 1 con presenza del ballatoio anche al piano superiore
                        If Ufin1 > 0 Then
                            AiFin1 -= mAreaSB
                            AeFin1 -= mAreaSB
                        Else
                            mAi1 -= mAreaSB
                            mAe1 -= mAreaSB
                        End If
                        b = mAreaSB
                        bta1 = mUsb
                    Else
                        mAi2 -= mAreaSB
                        mAe2 -= mAreaSB
                        c = mAreaSB
                        bta2 = mUsb
                    End If
                End If
            End If
        End If

        ' The inner and outer objects of a side share a, U, btr, b or c, bta and Ufin, and differ
        ' only in the flow, the plain area and the fin area.
        mFlInt1 = New ClsFlusso(a, flI1, mAi1, U1, btr1, b, bta1, AiFin1, Ufin1)
        mFlInt2 = New ClsFlusso(a, flI2, mAi2, U2, btr2, c, bta2, AiFin2, Ufin2)
        mFlEst1 = New ClsFlusso(a, flE1, mAe1, U1, btr1, b, bta1, AeFin1, Ufin1)
        mFlEst2 = New ClsFlusso(a, flE2, mAe2, U2, btr2, c, bta2, AeFin2, Ufin2)

    End Sub
    ''' <summary>
    ''' btipo = 1 fills elFin.hv/ho from the hPe/hPi values and compares cli.Press; any other value
    ''' uses he/hi and compares cli.Temper. A side counts as exterior only when its flag is exactly
    ''' 0, so a flag such as -2 gets interior values here, while DefRs tests &gt; 0.
    ''' </summary>
    Protected Overrides Sub ScriviH(btipo As Byte)
        Dim i As Integer
        If btipo = 1 Then
            'Convezione INT
            For i = 0 To 2
                If cli.Bint(i) = 0 Then
                    elFin.hv(i) = elFin.hPe
                    elFin.ho(i) = elFin.hPe
                Else
                    If mBpianta = 1 Then
                        elFin.hv(i) = elFin.hPiV
                        elFin.ho(i) = elFin.hPiV
                    Else
                        elFin.hv(i) = elFin.hPiV
                        ' Without mBpianta only ho depends on the side. Sides 0 and 1 take Ob when
                        ' their pressure is below side 2's, and side 2 takes Oa when its pressure
                        ' is below the mean of sides 0 and 1. Example: Press = 10, 20, 12 gives
                        ' ho(0) = hPiOb, ho(1) = hPiOa and, with a mean of 15, ho(2) = hPiOa.
                        Select Case i
                            Case 0
                                If cli.Press(0) < cli.Press(2) Then
                                    elFin.ho(0) = elFin.hPiOb
                                Else
                                    elFin.ho(0) = elFin.hPiOa
                                End If
                            Case 1
                                If cli.Press(1) < cli.Press(2) Then
                                    elFin.ho(1) = elFin.hPiOb
                                Else
                                    elFin.ho(1) = elFin.hPiOa
                                End If
                            Case 2
                                If cli.Press(2) < (cli.Press(0) + cli.Press(1)) / 2 Then
                                    elFin.ho(2) = elFin.hPiOa
                                Else
                                    elFin.ho(2) = elFin.hPiOb
                                End If
                        End Select
                    End If
                End If
            Next
        Else
            'convezione EST
            For i = 0 To 2
                If cli.Bint(i) = 0 Then
                    elFin.hv(i) = elFin.he
                    elFin.ho(i) = elFin.he
                Else
                    If mBpianta = 1 Then
                        elFin.hv(i) = elFin.hiV
                        elFin.ho(i) = elFin.hiV
                    Else
                        elFin.hv(i) = elFin.hiV
                        ' The same rule applies here, with cli.Temper in place of cli.Press and
                        ' the hiOa/hiOb values.
                        Select Case i
                            Case 0
                                If cli.Temper(0) < cli.Temper(2) Then
                                    elFin.ho(0) = elFin.hiOb
                                Else
                                    elFin.ho(0) = elFin.hiOa
                                End If
                            Case 1
                                If cli.Temper(1) < cli.Temper(2) Then
                                    elFin.ho(1) = elFin.hiOb
                                Else
                                    elFin.ho(1) = elFin.hiOa
                                End If
                            Case 2
                                If cli.Temper(2) < (cli.Temper(0) + cli.Temper(1)) / 2 Then
                                    elFin.ho(2) = elFin.hiOa
                                Else
                                    elFin.ho(2) = elFin.hiOb
                                End If
                        End Select
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Scans elFin.mappa from a fixed corner to the first nonzero cell and stores its indices at
    ''' the given index. Each loop stops only on a nonzero cell, so one must exist along the scan or
    ''' the index runs past the array. An index outside 0 to 2 stores 0, 0.
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(ByVal index As Integer)
        Dim i, j As Integer
        Select Case index
            Case 0
                'fianco sinistro SOL
                j = 0
                i = 0
                ' Keeps j = 0 and walks i upward from 0.
                Do While elFin.mappa(i, j) = 0
                    i += 1
                Loop
            Case 1
                'fianco destro
                j = elFin.Ntot
                i = 0
                ' Keeps i = 0 and walks j down from Ntot.
                Do While elFin.mappa(i, j) = 0
                    j -= 1
                Loop
            Case 2
                'fianco SUPER
                j = elFin.Ntot
                i = elFin.Mtot
                ' Keeps j = Ntot and walks i down from Mtot.
                Do While elFin.mappa(i, j) = 0
                    i -= 1
                Loop
        End Select
        elFin.iBordoIni(index) = i
        elFin.jBordoIni(index) = j
    End Sub
    ''' <summary>
    ''' Grid rows 0, 1 and 2 receive SolSx, ParInf and SolDx in that order, and clearing CurrentCell
    ''' leaves no cell selected.
    ''' </summary>
    Public Overrides Sub ScriviComp(ByRef GrdComp As DataGridView, ByRef GrdRT As DataGridView)
        GrdComp.Rows(2).HeaderCell.Value = "Struttura 3"
        'scrive composizioneglobale
        ScriviRigaComp(GrdComp, 0, SolSx)
        ScriviRigaComp(GrdComp, 1, ParInf)
        ScriviRigaComp(GrdComp, 2, SolDx)
        GrdComp.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' Shows the three rows that ScriviComp fills and hides row 3.
    ''' </summary>
    Public Overrides Sub CaricaComp(ByRef GrdComp As DataGridView)
        GrdComp.Visible = True
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = True
        GrdComp.Rows(2).Visible = True
        GrdComp.Rows(3).Visible = False

    End Sub

    ''' <summary>
    ''' If the query throws, the method returns with nothing loaded. The order matters:
    ''' cli.ApriCondCont comes before DefRs, which reads cli. The layer sets are then read or copied
    ''' and aligned, and the node, Terreno and ApriCav data are read before CalcPonte(0), whose
    ''' exceptions are caught and dropped.
    ''' </summary>
    Public Overrides Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        'apre il ponte di identificativo ID
        Dim myCmd As New OleDbCommand(String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
        Dim myRead As OleDbDataReader

        Try
            myRead = myCmd.ExecuteReader()
        Catch ex As Exception
            Return
        End Try
        ' With no matching row the base fields are not read, but the rest of the load still runs
        ' for the same ID.
        If myRead.HasRows Then
            myRead.Read()
            MyBase.Apri(myRead)
        End If
        myRead.Close()
        cli.ApriCondCont(cnn, ID)
        DefRs()
        ' A layer set is read when its own length is positive or its partner's is zero; otherwise
        ' it is copied from the partner with CloneSpess. Example: mParInf.Lungh = 3 and
        ' mParSup.Lungh = 0 read par and copy mParSup from mParInf.
        If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then ApriMat(cnn, "par", ID)
        If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then ApriMat(cnn, "sol", ID)
        If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then
            ApriMat(cnn, "par2", ID)
        Else : mParSup = mParInf.CloneSpess
        End If
        If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then
            ApriMat(cnn, "sol2", ID)
        Else : mSolSx = mSolDx.CloneSpess
        End If
        ' This handles the reverse case: a zero-length mParInf beside a positive mParSup becomes a
        ' copy of mParSup, and mSolDx is handled the same way from mSolSx.
        If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then mParInf = mParSup.CloneSpess
        If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then mSolDx = mSolSx.CloneSpess
        ' After this step mSolSx carries mSolDx's thicknesses: a different layer count replaces it
        ' with a full Clone, and an equal count copies each Spess in place.
        If mSolSx.materiali.Count <> mSolDx.materiali.Count Then
            mSolSx = mSolDx.Clone
        Else
            For i = 0 To mSolDx.materiali.Count - 1
                mSolSx.materiali(i).Spess = mSolDx.materiali(i).Spess
            Next
        End If
        ApriMat(cnn, "nodo", ID)
        Terreno.Apri(cnn, ID, 0)
        ApriCav(cnn, ID)
        Try
            CalcPonte(0)
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Follows the OleDb overload, except that a record with extra layer counts goes to ApriV5 and
    ''' missing sets are copied with Clone and Lungh reset to 0. Both component pairs are also
    ''' padded up to nodo.n and nodo.m after the node data. CalcPonte(0) is not wrapped, so its
    ''' exceptions reach the caller.
    ''' </summary>
    Public Overrides Sub Apri(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        'apre il ponte di identificativo ID
        Dim myCmd As New System.Data.SQLite.SQLiteCommand(String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
        Dim myRead As System.Data.SQLite.SQLiteDataReader
        Try
            myRead = myCmd.ExecuteReader()
        Catch ex As Exception
            Return
        End Try
        If myRead.HasRows Then
            myRead.Read()
            'prima di aprire la versione 1 verifichiamo se presenti stratificazioni aggiuntive
            Try
                'verifica della presenza di stratificazioni aggiuntive
                Dim totAdd As Integer = CType(myRead("nAdd"), Integer) + CType(myRead("mAdd"), Integer) + CType(myRead("nAdd1"), Integer) + CType(myRead("mAdd1"), Integer)
                ' Anything thrown while reading or converting the four counts is swallowed, and
                ' the standard load below continues.
                If totAdd > 0 Then
                    'è necessarioa aprire il ponte con le nuove stratificazioni
                    myRead.Close()
                    ' Return skips the standard load, so ApriV5 alone handles this record.
                    ApriV5(cnn, ID)
                    Return
                End If
            Catch ex As Exception

            End Try
            MyBase.Apri(myRead)
        End If
        myRead.Close()
        cli.ApriCondCont(cnn, ID)
        DefRs()
        If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then ApriMat(cnn, "par", ID)
        If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then ApriMat(cnn, "sol", ID)
        ' A missing set is copied with Clone and its Lungh then reset to 0.
        If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then
            ApriMat(cnn, "par2", ID)
        Else : mParSup = mParInf.Clone : mParSup.Lungh = 0
        End If
        If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then
            ApriMat(cnn, "sol2", ID)
        Else : mSolSx = mSolDx.Clone : mSolSx.Lungh = 0
        End If
        If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then
            mParInf = mParSup.Clone
            mParInf.Lungh = 0
        End If
        If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then
            mSolDx = mSolSx.Clone
            mSolDx.Lungh = 0
        End If
        If mSolSx.materiali.Count <> mSolDx.materiali.Count Then
            mSolSx = mSolDx.Clone
        Else

            For i = 0 To mSolDx.materiali.Count - 1
                mSolSx.materiali(i).Spess = mSolDx.materiali(i).Spess
            Next
        End If
        ApriMat(cnn, "nodo", ID)
        ' Example: with 3 layers in mParInf and nodo.n = 5, two empty ClsMateriale are added to
        ' mParInf and two to mParSup, whatever mParSup held.
        If mParInf.materiali.Count < nodo.n Then
            'presenti layers aggiuntivi di terreno
            Dim nTer As Integer = mParInf.materiali.Count
            For i = 1 To nodo.n - nTer
                mParInf.materiali.Add(New ClsMateriale)
                mParSup.materiali.Add(New ClsMateriale)
            Next
        End If
        ' The same padding is applied to the mSol pair, using nodo.m and mSolDx's count.
        If mSolDx.materiali.Count < nodo.m Then
            'presenti layers aggiuntivi di terreno
            Dim nTer As Integer = mSolDx.materiali.Count
            For i = 1 To nodo.m - nTer
                mSolDx.materiali.Add(New ClsMateriale)
                mSolSx.materiali.Add(New ClsMateriale)
            Next
        End If
        Terreno.Apri(cnn, ID)
        ApriCav(cnn, ID)

        ' Runs last, once the layers, node, Terreno and ApriCav data are in place.
        CalcPonte(0)
    End Sub
End Class

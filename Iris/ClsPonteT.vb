' Describes a junction of three structures, mSolSx, mSolDx and mParSup, bordering three
' environments whose state sits in cli, indexed 0 to 2, with the cli.Bint flags choosing how each
' side is treated. ApriV5 loads the junction from the SQLite table ponti and its material tables,
' aligns the layer lists of paired structures with the extra grid rows and columns, swaps the data
' of environments 0 and 2, and calls DefRs so surface resistances and U values follow the loaded
' conditions. CalcPsi picks one of six combinations of flags equal to 2, derives temperatures,
' path heights and flows from elFin, and packs them into four ClsFlusso objects. ScriviH sets
' elFin's surface coefficients from the same flags, while CalcBordoIni, Strutt, ScriviComp and
' CaricaComp serve the grid and display code.
Imports System.Data.SQLite
Imports it.zenvozo.base

Public Class ClsPonteT
    Inherits ClsPonte
    ''' <summary>
    ''' Shadows the base Clone so callers holding a ClsPonteT get that type back; the copy itself
    ''' comes from CreaCopia.
    ''' </summary>
    Public Shadows Function Clone() As ClsPonteT
        Return CreaCopia()
    End Function
    Public Sub New(ct As String)
        MyBase.New("T")
        mParInf.Lungh = 0
        ' With these default flags CalcPsi falls into the block where environments 1 and 2 both
        ' equal 2 and environment 0 is below 2, and Strutt returns MyBase.Strutt.
        cli.Bint(0) = 0
        cli.Bint(1) = 2
        cli.Bint(2) = 2
        cli.Bint(3) = -1
        nAmb(0) = 1
        nAmb(1) = 1
        nAmb(2) = 2
        nAmb(3) = 3
    End Sub
    ''' <summary>
    ''' Assigns inner and outer surface resistances from the flags and temperatures, then recomputes
    ''' each U. Environment 0 faces the inner side of both slabs, environment 1 the inner side of
    ''' mParSup and the outer side of mSolDx, environment 2 the outer sides of mSolSx and mParSup.
    ''' </summary>
    Public Overrides Sub DefRs()
        ' Ponte esterno
        If cli.Bint(0) <= 0 Then
            ' Ponte verso l'esterno
            mSolSx.Rsi = elFin.Rse
            mSolDx.Rsi = elFin.Rse
        Else
            ' Ponte verso un ambiente interno
            If mBpianta = 1 Then
                mSolSx.Rsi = elFin.RsiV
                mSolDx.Rsi = elFin.RsiV
            Else
                ' Rsi della pianata 0
                If cli.Temper(0) >= cli.Temper(2) Then
                    ' With mBpianta other than 1 the warmer side decides, and both faces of a slab
                    ' get the same value: Temper(0)=20 and Temper(2)=10 give mSolSx RsiOa on both
                    ' faces, 10 and 20 give RsiOb on both. On equal temperatures the inner face
                    ' takes RsiOa and the outer face RsiOb, since both tests use >=.
                    mSolSx.Rsi = elFin.RsiOa
                Else
                    mSolSx.Rsi = elFin.RsiOb
                End If
                ' Rsi della pianata 1
                If cli.Temper(0) >= cli.Temper(1) Then
                    mSolDx.Rsi = elFin.RsiOa
                Else
                    mSolDx.Rsi = elFin.RsiOb
                End If
            End If
        End If
        ' Parete superiore
        If cli.Bint(1) = 0 Then
            ' Parete superiore vero l'esterno
            mParSup.Rsi = elFin.Rse
            mSolDx.Rse = elFin.Rse
        Else
            ' Parete superiore verso un ambiente interno
            mParSup.Rsi = elFin.RsiV
            ' mParSup.Rsi is RsiV whatever mBpianta is; only the slab faces use the oriented
            ' values.
            If mBpianta = 1 Then
                mSolDx.Rse = elFin.RsiV
            Else
                If cli.Temper(1) >= cli.Temper(0) Then
                    mSolDx.Rse = elFin.RsiOb
                Else
                    mSolDx.Rse = elFin.RsiOa
                End If
            End If
        End If
        If cli.Bint(2) = 0 Then
            mSolSx.Rse = elFin.Rse
            mParSup.Rse = elFin.Rse
        Else
            mParSup.Rse = elFin.RsiV
            If mBpianta = 1 Then
                mSolSx.Rse = elFin.RsiV
            Else
                If cli.Temper(2) >= cli.Temper(0) Then
                    mSolSx.Rse = elFin.RsiOb
                Else
                    mSolSx.Rse = elFin.RsiOa
                End If
            End If
        End If
        ' The U values are recomputed only after all six resistances of this call are in place.
        mParSup.CalcU()
        mSolDx.CalcU()
        mSolSx.CalcU()
    End Sub
    ''' <summary>
    ''' Finds the first nonzero cell of elFin.mappa along one border and stores it as that index's
    ''' start: index 0 scans column 0 by increasing row from 0, index 1 scans column Ntot by
    ''' decreasing row from Mtot, index 2 scans row Mtot by increasing column from 0. Any other
    ''' index stores (0, 0). The loops have no bound, so each scan relies on a nonzero cell lying on
    ''' its line.
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(index As Integer)
        Dim i, j As Integer
        Select Case index
            Case 0
                j = 0
                i = 0
                Do While elFin.mappa(i, j) = 0
                    i += 1
                Loop
            Case 1
                j = elFin.Ntot
                i = elFin.Mtot
                Do While elFin.mappa(i, j) = 0
                    i -= 1
                Loop
            Case 2
                j = 0
                i = elFin.Mtot
                Do While elFin.mappa(i, j) = 0
                    j += 1
                Loop
        End Select
        elFin.iBordoIni(index) = i
        elFin.jBordoIni(index) = j
    End Sub
    ''' <summary>
    ''' Builds the four flow paths. At most one of six blocks runs, chosen by which environments
    ''' have Bint equal to 2 while the rest are below 2. With none, all three, or a flag above 2, no
    ''' block assigns Ti, Te, the flows or the path heights, and the ClsFlusso objects are built
    ''' from whatever those members already hold.
    ''' </summary>
    Protected Overrides Sub CalcPsi()
        CalcPxy()
        ' btr starts at 1 and the window terms at 0 each call, so a previous call's values reach
        ' the ClsFlusso objects only if set again during this one.
        btr1 = 1
        btr2 = 1
        Ufin1 = 0
        Ufin2 = 0
        AiFin1 = 0
        AeFin1 = 0
        AiFin2 = 0
        AeFin2 = 0
        If cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Then
            ' Environment 2 alone equals 2, so it gives Ti, and Te is the colder of the other two.
            Te = Math.Min(cli.Temper(0), cli.Temper(1))
            Ti = cli.Temper(2)
            ' Definisco btr
            btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(1)) / (Ti - Te)
            ' Calcolo altezze percorso
            mAi1 = mPxIni(3) - mPxFin(3)
            mAi2 = mPyIni(3) - mPyFin(3)
            mAe1 = mPxFin(2) - mPxIni(0)
            mAe2 = mPyFin(2) - mPyIni(0)
            ' Definisco la trasmittanza dei due muri
            U2 = mParSup.U
            U1 = mSolSx.U
            ' A flag of -2 swaps in the ground U, resets btr to 1 and takes Te from the other
            ' side; when both 0 and 1 are -2 the second test runs last, so Te ends as Temper(1).
            If cli.Bint(1) = -2 Then
                U2 = Terreno.Muri(1).Ub
                Te = cli.Temper(0)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(0) = -2 Then
                If mBpianta = 1 Then U1 = Terreno.Muri(0).Ub Else U1 = Terreno.Ubf
                Te = cli.Temper(1)
                btr1 = 1
                btr2 = 1
            End If
            ' definisco i flussi
            flI1 = elFin.FlSol(2) + elFin.FlFinH(2)
            flI2 = elFin(2) + elFin.FlFinV(2)
            flE1 = -elFin(0) - elFin.FlSol(0) - elFin.FlFinH(0) - elFin.FlFinV(0)
            flE2 = -elFin(1) - elFin.FlSol(1) - elFin.FlFinH(1) - elFin.FlFinV(1)
            ' modifico eventuali flussi finestrati
            If elFin.FlFinV(2) + elFin.FlFinH(2) <> 0 And elFin.FlFinV(2) * elFin.FlFinH(2) = 0 Then
                If elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, 0)
                ElseIf elFin.FlFinH(2) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, mSolDx.U)
                End If
            End If
        End If
        ' Mirror of the previous block with environment 1 as the one equal to 2; Te comes from
        ' environments 0 and 2, and path 1 pairs with mSolDx instead of mSolSx.
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Then
            Te = Math.Min(cli.Temper(0), cli.Temper(2))
            Ti = cli.Temper(1)
            ' Definisco btr
            btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(2)) / (Ti - Te)
            ' Calcolo altezze percorso
            mAi1 = mPxIni(2) - mPxFin(2)
            mAi2 = mPyFin(2) - mPyIni(2)
            mAe1 = mPxFin(1) - mPxIni(3)
            mAe2 = mPyIni(3) - mPyFin(1)
            ' Definisco la trasmittanza dei due muri
            U2 = mParSup.U
            U1 = mSolDx.U
            If cli.Bint(2) = -2 Then
                U2 = Terreno.Muri(1).Ub
                Te = cli.Temper(0)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(0) = -2 Then
                If mBpianta = 1 Then U1 = Terreno.Muri(0).Ub Else U1 = Terreno.Ubf
                Te = cli.Temper(2)
                btr1 = 1
                btr2 = 1
            End If
            ' definisco i flussi
            flI1 = elFin.FlSol(1) + elFin.FlFinH(1)
            flI2 = elFin(1) + elFin.FlFinV(1)
            flE1 = -elFin(0) - elFin.FlSol(0) - elFin.FlFinV(0) - elFin.FlFinH(0)
            flE2 = -elFin(2) - elFin.FlSol(2) - elFin.FlFinV(2) - elFin.FlFinH(2)
            ' modifico eventuali flussi finestrati
            If elFin.FlFinV(1) + elFin.FlFinH(1) <> 0 And elFin.FlFinV(1) * elFin.FlFinH(1) = 0 Then
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, 0)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(1, mSolDx.Lungh, mSolSx.U)
                End If
            End If
        End If
        ' Environments 1 and 2 both equal 2: Ti is their mean, Te is Temper(0), btr stays 1 and no
        ' ground case is handled here.
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 Then
            Te = cli.Temper(0)
            Ti = (cli.Temper(2) + cli.Temper(1)) / 2
            ' Calcolo altezze percorso
            mAi1 = mPxIni(3) - mPxFin(3)
            mAi2 = mPxIni(2) - mPxFin(2)
            ' The gap between mPxIni(3) and mPxFin(2) is split in half, each exterior path getting
            ' one half on top of its own span.
            mAe1 = mPxIni(3) - mPxIni(0) + (mPxFin(2) - mPxIni(3)) / 2
            mAe2 = mPxFin(1) - mPxFin(2) + (mPxFin(2) - mPxIni(3)) / 2
            ' Definisco la trasmittanza dei due muri
            U1 = mSolSx.U
            U2 = mSolDx.U
            ' definisco i flussi
            flI1 = elFin.FlSol(2) + elFin(2) + elFin.FlFinV(2) + elFin.FlFinH(2)
            flI2 = elFin.FlSol(1) + elFin(1) + elFin.FlFinV(1) + elFin.FlFinH(1)
            ' Environment 0's total flow is divided between the exterior paths in proportion to
            ' the FlSol plus FlFinH of environments 2 and 1. Total 10 with shares 3 and 1 gives
            ' flE1=-10*3/4=-7.5 and flE2=-2.5, which add back to minus the total.
            flE1 = -(elFin.FlSol(0) + elFin(0) + elFin.FlFinV(0) + elFin.FlFinH(0)) * (elFin.FlSol(2) + elFin.FlFinH(2)) / (elFin.FlSol(2) + elFin.FlSol(1) + elFin.FlFinH(2) + elFin.FlFinH(1))
            flE2 = -(elFin.FlSol(0) + elFin(0) + elFin.FlFinV(0) + elFin.FlFinH(0)) * (elFin.FlSol(1) + elFin.FlFinH(1)) / (elFin.FlSol(2) + elFin.FlSol(1) + elFin.FlFinH(2) + elFin.FlFinH(1))
            ' modifico eventuali flussi finestrati
            If elFin.FlFinH(1) + elFin.FlFinH(2) <> 0 And elFin.FlFinH(1) * elFin.FlFinH(2) = 0 Then
                If elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, 0)
                ElseIf elFin.FlFinH(2) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, 0)
                End If
            End If
        End If
        ' Environment 0 alone equals 2 and gives Ti; compared with the block above, interior and
        ' exterior swap roles, the interior heights share the middle gap, and environment 0's
        ' total is divided between the interior paths by the same ratio.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 Then
            Ti = cli.Temper(0)
            Te = Math.Min(cli.Temper(2), cli.Temper(1))
            ' Definisco btr
            btr1 = (Ti - cli.Temper(2)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(1)) / (Ti - Te)
            ' Calcolo altezze percorso
            mAe1 = mPxIni(3) - mPxFin(3)
            mAe2 = mPxIni(2) - mPxFin(2)
            mAi1 = mPxIni(3) - mPxIni(0) + (mPxFin(2) - mPxIni(3)) / 2
            mAi2 = mPxFin(1) - mPxFin(2) + (mPxFin(2) - mPxIni(3)) / 2
            ' Definisco la trasmittanza dei due muri
            U1 = mSolSx.U
            U2 = mSolDx.U
            ' Bint(2)=-2 puts the ground U in U1 and takes Te from environment 1; Bint(1)=-2 puts
            ' it in U2 and takes Te from environment 2; if both hold, the later test sets Te.
            If cli.Bint(2) = -2 Then
                If mBpianta = 1 Then U1 = Terreno.Muri(0).Ub Else U1 = Terreno.Ubf
                Te = cli.Temper(1)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(1) = -2 Then
                If mBpianta = 1 Then U2 = Terreno.Muri(0).Ub Else U2 = Terreno.Ubf
                Te = cli.Temper(2)
                btr1 = 1
                btr2 = 1
            End If
            ' definisco i flussi
            flI1 = (elFin.FlSol(0) + elFin(0) + elFin.FlFinH(0) + elFin.FlFinV(0)) * (elFin.FlSol(2) + elFin.FlFinH(2)) / (elFin.FlSol(2) + elFin.FlSol(1) + elFin.FlFinH(1) + elFin.FlFinH(2))
            flI2 = (elFin.FlSol(0) + elFin(0) + elFin.FlFinH(0) + elFin.FlFinV(0)) * (elFin.FlSol(1) + elFin.FlFinH(1)) / (elFin.FlSol(2) + elFin.FlSol(1) + elFin.FlFinH(1) + elFin.FlFinH(2))
            flE1 = -elFin.FlSol(2) - elFin(2) - elFin.FlFinH(2) - elFin.FlFinV(2)
            flE2 = -elFin.FlSol(1) - elFin(1) - elFin.FlFinH(1) - elFin.FlFinV(1)
            ' correggo eventualmente problemi sul fatto che flE1+flE2 è più flussi che sole
            If flE1 * flE2 < 0 Then
                If flE1 < 0 Then
                    flE1 -= (elFin(1) + elFin.FlFinV(1))
                    flE2 += (elFin(1) + elFin.FlFinV(1))
                End If
                If flE2 < 0 Then
                    flE1 += (elFin(2) + elFin.FlFinV(2))
                    flE2 -= (elFin(2) + elFin.FlFinV(2))
                End If
            End If
            ' modifico eventuali flussi finestrati
            If elFin.FlFinH(1) + elFin.FlFinH(2) <> 0 And elFin.FlFinH(1) * elFin.FlFinH(2) = 0 Then
                If elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, 0)
                ElseIf elFin.FlFinH(2) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, 0)
                End If
            End If
        End If

        ' Environments 0 and 2 both equal 2: Ti is their mean and Te environment 1's temperature.
        ' Environment 1's flow is split by kind, FlSol and FlFinH to exterior path 1, elFin(1) and
        ' FlFinV to path 2.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Then
            Ti = (cli.Temper(0) + cli.Temper(2)) / 2
            Te = cli.Temper(1)
            ' Calcolo altezze percorso
            mAe1 = mPxIni(2) - mPxFin(2)
            mAe2 = mPyFin(2) - mPyIni(2)
            mAi1 = mPxFin(1) - mPxIni(3)
            mAi2 = mPyIni(3) - mPyFin(1)
            ' Definisco la trasmittanza dei due muri
            U1 = mSolDx.U
            U2 = mParSup.U
            ' definisco i flussi
            flI1 = elFin(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)
            flI2 = elFin(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)
            flE1 = -elFin.FlSol(1) - elFin.FlFinH(1)
            flE2 = -elFin(1) - elFin.FlFinV(1)
            ' modifico eventuali flussi finestrati
            If elFin.FlFinV(1) + elFin.FlFinH(1) <> 0 And elFin.FlFinV(1) * elFin.FlFinH(1) = 0 Then
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, 0)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(1, mSolDx.Lungh, mSolSx.U)
                End If
            End If
        End If
        ' Same split as the previous block with environment 2 as the exterior side, paired with
        ' mSolSx instead of mSolDx.
        If cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Then
            Ti = (cli.Temper(0) + cli.Temper(1)) / 2
            Te = cli.Temper(2)
            ' Calcolo altezze percorso
            mAe1 = mPxIni(3) - mPxFin(3)
            mAe2 = mPyIni(3) - mPyFin(3)
            mAi1 = mPxFin(2) - mPxIni(0)
            mAi2 = mPyFin(2) - mPyIni(0)
            ' Definisco la trasmittanza dei due muri
            U1 = mSolSx.U
            U2 = mParSup.U
            ' definisco i flussi
            flI1 = elFin(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)
            flI2 = elFin(1) + elFin.FlSol(1) + elFin.FlFinV(1) + elFin.FlFinH(1)
            flE1 = -elFin.FlSol(2) - elFin.FlFinH(2)
            flE2 = -elFin(2) - elFin.FlFinV(2)
            ' modifico eventuali flussi finestrati
            If elFin.FlFinV(2) + elFin.FlFinH(2) <> 0 And elFin.FlFinV(2) * elFin.FlFinH(2) = 0 Then
                If elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, 0)
                ElseIf elFin.FlFinH(2) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, mSolDx.U)
                End If
            End If
        End If
        ' Taken once after the blocks, so any Te replaced by a ground case above is already
        ' included.
        Dim DTlin As Double = Ti - Te
        Dim Zterra1, Zterra2, Zte1, Zte2, Uterra1, Uterra2 As Double
        ' correggo per strutture controterra
        If cli.Bint(0) = -2 And Terreno.Z > 0 Then
            ' Strutt is rebuilt at each read; of the arrays it builds itself only {2, 3} holds a
            ' 2, at position 0. Which path shrinks depends on whether environment 2 has a vertical
            ' window flow.
            If Strutt(0) = 2 Then
                If elFin.FlFinV(2) <> 0 Then
                    mAi2 -= Terreno.Z
                    ' Correggo i percorsi esterni
                    Zterra2 = Terreno.Z
                    Uterra2 = Terreno.Muri(1).Ub
                    If cli.Bint(2) = 2 Then
                        mAe2 -= (Terreno.Z + mSolSx.SpessMat(0))
                        Zte2 = Terreno.Z + mSolSx.SpessMat(0)
                    Else
                        mAe2 -= (Terreno.Z + mSolDx.SpessMat(0))
                        Zte2 = Terreno.Z + mSolDx.SpessMat(0)
                    End If
                Else
                    mAi1 -= Terreno.Z
                    ' Correggo i percorsi esterni
                    Zterra1 = Terreno.Z
                    Uterra1 = Terreno.Muri(1).Ub
                    If cli.Bint(2) = 2 Then
                        mAe1 -= (Terreno.Z + mSolSx.SpessMat(0))
                        Zte1 = Terreno.Z + mSolSx.SpessMat(0)
                    Else
                        mAe1 -= (Terreno.Z + mSolDx.SpessMat(0))
                        Zte1 = Terreno.Z + mSolDx.SpessMat(0)
                    End If
                End If
            End If
            If Strutt(1) = 2 Then
                If elFin.FlFinV(2) <> 0 Then
                    mAi1 -= Terreno.Z
                    ' Correggo i percorsi esterni
                    Zterra1 = Terreno.Z
                    Uterra1 = Terreno.Muri(1).Ub
                    If cli.Bint(2) = 2 Then
                        mAe1 -= (Terreno.Z + mSolSx.SpessMat(0))
                        Zte1 = Terreno.Z + mSolSx.SpessMat(0)
                    Else
                        mAe1 -= (Terreno.Z + mSolDx.SpessMat(0))
                        Zte1 = Terreno.Z + mSolDx.SpessMat(0)
                    End If
                Else
                    mAi2 -= Terreno.Z
                    ' Correggo i percorsi esterni
                    Zterra2 = Terreno.Z
                    Uterra2 = Terreno.Muri(1).Ub
                    If cli.Bint(2) = 2 Then
                        mAe2 -= (Terreno.Z + mSolSx.SpessMat(0))
                        Zte2 = Terreno.Z + mSolSx.SpessMat(0)
                    Else
                        mAe2 -= (Terreno.Z + mSolDx.SpessMat(0))
                        Zte2 = Terreno.Z + mSolDx.SpessMat(0)
                    End If
                End If
            End If
        End If
        ' Interior flows pass Zterra where exterior flows pass Zte.
        mFlInt1 = New ClsFlusso(DTlin, flI1, mAi1, U1, btr1, Zterra1, Uterra1, AiFin1, Ufin1)
        mFlInt2 = New ClsFlusso(DTlin, flI2, mAi2, U2, btr2, Zterra2, Uterra2, AiFin2, Ufin2)
        ' Each exterior path reuses the U, btr, ground U and window U of the interior path with
        ' the same number; only flow, height, depth and window area differ.
        mFlEst1 = New ClsFlusso(DTlin, flE1, mAe1, U1, btr1, Zte1, Uterra1, AeFin1, Ufin1)
        mFlEst2 = New ClsFlusso(DTlin, flE2, mAe2, U2, btr2, Zte2, Uterra2, AeFin2, Ufin2)
    End Sub
    ''' <summary>
    ''' Sets elFin's vertical and oriented coefficients hv and ho per environment: btipo 1 uses the
    ''' hP set compared on cli.Press, any other value the h set compared on cli.Temper. A flag of
    ''' exactly 0 gives both the exterior value; any other flag gives the V value plus Oa or Ob.
    ''' </summary>
    Protected Overrides Sub ScriviH(btipo As Byte)
        If btipo = 1 Then
            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.hPe
                elFin.ho(0) = elFin.hPe
            Else
                elFin.hv(0) = elFin.hPiV
                ' The pressure branch repeats the temperature tests below, including the mean of
                ' environments 1 and 2 for environment 0.
                If cli.Press(0) >= (cli.Press(2) + cli.Press(1)) / 2 Then
                    elFin.ho(0) = elFin.hPiOa
                Else
                    elFin.ho(0) = elFin.hPiOb
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.hPe
                elFin.ho(1) = elFin.hPe
            Else
                elFin.hv(1) = elFin.hPiV
                If cli.Press(1) < cli.Press(0) Then
                    elFin.ho(1) = elFin.hPiOa
                Else
                    elFin.ho(1) = elFin.hPiOb
                End If
            End If
            If cli.Bint(2) = 0 Then
                elFin.hv(2) = elFin.hPe
                elFin.ho(2) = elFin.hPe
            Else
                elFin.hv(2) = elFin.hPiV
                If cli.Press(2) >= cli.Press(0) Then
                    elFin.ho(2) = elFin.hPiOb
                Else
                    elFin.ho(2) = elFin.hPiOa
                End If
            End If
        Else
            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.he
                elFin.ho(0) = elFin.he
            Else
                elFin.hv(0) = elFin.hiV
                ' Temperatures 20, 10 and 15 give a mean of 12.5, so ho(0) gets hiOa. Environment
                ' 1 takes Oa only when strictly colder than 0; environment 2 takes Ob when at
                ' least as warm as 0.
                If cli.Temper(0) >= (cli.Temper(2) + cli.Temper(1)) / 2 Then
                    elFin.ho(0) = elFin.hiOa
                Else
                    elFin.ho(0) = elFin.hiOb
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.he
                elFin.ho(1) = elFin.he
            Else
                elFin.hv(1) = elFin.hiV
                If cli.Temper(1) < cli.Temper(0) Then
                    elFin.ho(1) = elFin.hiOa
                Else
                    elFin.ho(1) = elFin.hiOb
                End If
            End If
            If cli.Bint(2) = 0 Then
                elFin.hv(2) = elFin.he
                elFin.ho(2) = elFin.he
            Else
                elFin.hv(2) = elFin.hiV
                If cli.Temper(2) >= cli.Temper(0) Then
                    elFin.ho(2) = elFin.hiOb
                Else
                    elFin.ho(2) = elFin.hiOa
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' And binds tighter than Or, so each test joins two three-flag patterns. {1, 3} covers the
    ''' CalcPsi blocks pairing mSolSx with mParSup (only environment 2 equal to 2, or only 2 below
    ''' 2), {2, 3} those pairing mSolDx with mParSup, and anything else takes the base value.
    ''' </summary>
    Public Overrides ReadOnly Property Strutt As Integer()
        Get
            If cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Or cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Then
                Return {1, 3}
            ElseIf cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 Or cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 Then
                Return {2, 3}
            Else
                Return MyBase.Strutt
            End If
        End Get
    End Property
    ''' <summary>
    ''' Writes SolSx, SolDx and ParSup into rows 0 to 2 and relabels the third row; clearing
    ''' CurrentCell leaves no cell selected.
    ''' </summary>
    Public Overrides Sub ScriviComp(ByRef GrdComp As DataGridView, ByRef GrdRT As DataGridView)
        GrdComp.Rows(2).HeaderCell.Value = "Struttura 3"
        ScriviRigaComp(GrdComp, 0, SolSx)
        ScriviRigaComp(GrdComp, 1, SolDx)
        ScriviRigaComp(GrdComp, 2, ParSup)
        GrdComp.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' Shows rows 0 to 2, one per structure written by ScriviComp, and hides row 3; the grid needs
    ''' at least four rows.
    ''' </summary>
    Public Overrides Sub CaricaComp(ByRef GrdComp As DataGridView)
        GrdComp.Visible = True
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = True
        GrdComp.Rows(2).Visible = True
        GrdComp.Rows(3).Visible = False
    End Sub
    ''' <summary>
    ''' Loads the ponti row, the layer tables and the node grid, then reorders grid and layer lists
    ''' and swaps environments 0 and 2. If the query cannot run, the method returns with nothing
    ''' changed; if the ID has no row, the field reads are skipped but the material loads and the
    ''' swap still run.
    ''' </summary>
    Public Overrides Sub ApriV5(ByVal cnn As SQLiteConnection, ID As Integer)
        Dim reader As SQLiteDataReader
        Dim cmd As SQLiteCommand
        Dim c, e, f, g, i, j As Int32
        cmd = New SQLiteCommand(String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            cmd.Dispose()
            Exit Sub
        End Try
        Try
        If reader.HasRows Then
            reader.Read()
            Descr = reader("descr").ToString()
            c = CInt(reader("m"))
            e = CInt(reader("n"))
            ' The four extra counts share one Try, so a failed read keeps counts already read and
            ' leaves the rest at 0: m=4, mAdd=1 and a missing mAdd1 give nodo.M=5.
            Try
                f = CInt(reader("mAdd"))
                g = CInt(reader("mAdd1"))
                i = CInt(reader("nAdd"))
                j = CInt(reader("nAdd1"))
            Catch ex As Exception
            End Try
            nodo.M = c + f + g
            nodo.N = e + i + j
            cli.Apri(cnn, ID)
            ' Each optional group has its own Try, so a missing column only skips its own group.
            Try
                mPsiInt = CDbl(reader("PsiInt"))
                mPsiEst = CDbl(reader("PsiEst"))
            Catch ex As Exception
            End Try
            Try
                mBcond = CByte(reader("bCond"))
                mBmuffa = CByte(reader("bMuffa"))
            Catch ex As Exception
            End Try
            Try
                mBpianta = CByte(reader("bPianta"))
            Catch ex As Exception
            End Try
            Try
                Rse = CDbl(reader("Rse"))
                RsiV = CDbl(reader("RsiV"))
                RsiOa = CDbl(reader("RsiOa"))
                RsiOb = CDbl(reader("RsiOb"))
            Catch ex As Exception
            End Try
        End If
        Finally
            ' Closing in Finally also covers a failure reading descr, m or n, which sit outside
            ' any inner Try.
            reader.Close()
            cmd.Dispose()
        End Try
        DefRs()
        ApriMat(cnn, "par", ID)
        ApriMat(cnn, "sol", ID)
        ApriMat(cnn, "par2", ID)
        ApriMat(cnn, "sol2", ID)
        ' Aggiungo eventuali nodi fra i due muri 
        ' Ricavo il numero di mat presenti 
        ' Creo la parete superiore identica a quella inferiore (non saranno coerenti ma intanto quello che conta è il numero di elementi)
        mParSup = mParInf.Clone
        mParSup.Lungh = 1
        mParSup.CalcLungh()
        ' Pads the shorter list with blank ClsMateriale items, then copies each thickness from the
        ' lower wall onto the upper one.
        If mParSup.materiali.Count < mParInf.materiali.Count Then
            For ind As Integer = 1 To mParInf.materiali.Count - mParSup.materiali.Count
                mParSup.materiali.Add(New ClsMateriale)
            Next
        Else
            For ind As Integer = 1 To mParSup.materiali.Count - mParInf.materiali.Count
                mParInf.materiali.Add(New ClsMateriale)
            Next
        End If
        For ind As Integer = 0 To mParInf.materiali.Count - 1
            mParSup.materiali(ind).Spess = mParInf.materiali(ind).Spess
        Next
        ' Same alignment for the slabs, with thicknesses copied from mSolDx into mSolSx.
        If mSolSx.materiali.Count < mSolDx.materiali.Count Then
            For ind As Integer = 1 To mSolDx.materiali.Count - mSolSx.materiali.Count
                mSolSx.materiali.Add(New ClsMateriale)
            Next
        Else
            For ind As Integer = 1 To mSolSx.materiali.Count - mSolDx.materiali.Count
                mSolDx.materiali.Add(New ClsMateriale)
            Next
        End If
        For ind As Integer = 0 To mSolDx.materiali.Count - 1
            mSolSx.materiali(ind).Spess = mSolDx.materiali(ind).Spess
        Next
        ' Every cell of the M by N grid gets an object before ApriMat loads the node materials.
        For ind As Integer = 0 To nodo.M - 1
            For col As Integer = 0 To nodo.N - 1
                nodo.mat(ind)(col) = New ClsMateriale
            Next
        Next
        ApriMat(cnn, "nodo", ID)
        ' salvo provvisoriamente i materiali inseriti nella forma unodimensionali nei materiali aggiuntivi (di una riga)
        For ind As Integer = 0 To g - 1
            ' The g rows from mAdd1 sit at the end of the grid and are read from the last row
            ' backwards, each inserted after the previous one, so with M=7 and g=2 both slab lists
            ' start with rows 6 and 5.
            Dim mat = New ClsMateriale() With {.Spess = nodo.mat(nodo.M - 1 - ind)(0).Spess}
            mSolSx.materiali.Insert(ind, mat.Clone)
            ' Each list gets its own Clone, so the two slabs never hold the same instance.
            mSolDx.materiali.Insert(ind, mat.Clone)
        Next
        For ind As Integer = 0 To f - 1
            ' The f rows from mAdd follow the c base rows and are appended to the end of both slab
            ' lists.
            Dim mat = New ClsMateriale() With {.Spess = nodo.mat(c + ind)(0).Spess}
            mSolSx.materiali.Add(mat.Clone)
            mSolDx.materiali.Add(mat.Clone)
        Next
        For ind As Integer = 0 To j - 1
            ' Columns follow the same rule on row 0: the last j columns go to the front of both
            ' wall lists, and the i columns after the e base ones are appended.
            Dim mat = New ClsMateriale() With {.Spess = nodo.mat(0)(nodo.N - 1 - ind).Spess}
            mParInf.materiali.Insert(ind, mat.Clone)
            mParSup.materiali.Insert(ind, mat.Clone)
        Next
        For ind As Integer = 0 To i - 1
            Dim mat = New ClsMateriale() With {.Spess = nodo.mat(0)(e + ind).Spess}
            mParInf.materiali.Add(mat.Clone)
            mParSup.materiali.Add(mat.Clone)
        Next

        ' metto tutto a posto 
        Dim app(,) As ClsMateriale
        ' ReDim gives bounds 0 to M and 0 to N, one more than used; the snapshot is needed because
        ' the loops below overwrite nodo.mat while still reading original positions.
        ReDim app(nodo.M, nodo.N)
        For ind As Integer = 0 To nodo.M - 1
            For col As Integer = 0 To nodo.N - 1
                app(ind, col) = nodo.mat(ind)(col).Clone
            Next
        Next
        ' The last g rows move to the top in reverse order and the rest shift down by g, the same
        ' for the last j columns, matching the layer lists. With M=7 and g=2, new rows 0 and 1 are
        ' old rows 6 and 5 and new row 2 is old row 0.
        For ind As Integer = 0 To g - 1
            For col As Integer = 0 To j - 1
                nodo.mat(ind)(col) = app(nodo.M - 1 - ind, nodo.N - 1 - col).Clone
            Next
            For col As Integer = j To nodo.N - 1
                nodo.mat(ind)(col) = app(nodo.M - 1 - ind, col - j).Clone
            Next
        Next
        For ind As Integer = g To nodo.M - 1
            For col As Integer = 0 To j - 1
                nodo.mat(ind)(col) = app(ind - g, nodo.N - 1 - col).Clone
            Next
            For col As Integer = j To nodo.N - 1
                nodo.mat(ind)(col) = app(ind - g, col - j).Clone
            Next
        Next
        ' Reloading just before the swap means environments 0 and 2 end up exchanged relative to
        ' the stored data.
        cli.Apri(cnn, ID)
        Dim bInt0 As Int32 = cli.Bint(0)
        Dim t As Double = cli.Temper(0)
        Dim ur As Double = cli.UR(0)
        Dim ambURisc As Int32 = cli.BambNrisc(0)
        Dim tr As Double = cli.Btr(0)
        cli.Bint(0) = cli.Bint(2)
        cli.Temper(0) = cli.Temper(2)
        cli.UR(0) = cli.UR(2)
        cli.BambNrisc(0) = cli.BambNrisc(2)
        cli.Btr(0) = cli.Btr(2)
        cli.Bint(2) = bInt0
        cli.Temper(2) = t
        cli.UR(2) = ur
        cli.BambNrisc(2) = ambURisc
        cli.Btr(2) = tr
        ' Runs again so resistances and U values follow the swapped flags and temperatures.
        DefRs()
    End Sub
End Class

' Computes heat flows, surface resistances and transmittances for a junction of four components
' (mSolSx, mParInf, mSolDx, mParSup) surrounded by four zones, each described by an entry of
' cli.Bint and cli.Temper. Code 2 marks an inside zone, -2 a zone against ground (as the code's
' own comments say), and 0 the outside. The constructor and ApriV5 set the zone codes, the layer
' lists and the node material grid. DefRs uses those codes to assign surface resistances and
' recompute each component's U. CalcPsi reads the same codes to choose a zone layout, then derives
' temperatures, lengths and flows from elFin and stores them in four ClsFlusso objects. The zone
' codes therefore need to be final before DefRs and CalcPsi run.
Imports System.Data.SQLite
Imports it.zenvozo.base

Public Class ClsPonteA
    Inherits ClsPonte

    ''' <summary>
    ''' Runs the base setup and CalcSpess, then sets the default zone codes: entries 2 and 3 start
    ''' at 0 and nAmb numbers the zones 1 to 4. The category string then overrides some codes. With
    ''' "GF" the codes become -2, -2, 2, 0, so Strutt and CalcPsi see a single inside zone at index
    ''' 2 with ground on zones 0 and 1.
    ''' </summary>
    Public Sub New(ByVal ct As String)
        MyBase.New(ct)
        CalcSpess()
        cli.Bint(2) = 0
        cli.Bint(3) = 0
        For i = 0 To 3
            nAmb(i) = i + 1
        Next
        ' "Ab" sets mBpianta to 1 and copies RsiV into both RsiOa and RsiOb. Whichever of the two
        ' DefRs later picks, the value is the same, and mBpianta = 1 also makes ScriviH and DefRs
        ' take the vertical values directly.
        If mCat = "Ab" Then
            mBpianta = 1
            RsiOa = RsiV
            RsiOb = RsiV
            mSolDx.Orient = 1
            mSolSx.Orient = 1
        End If
        If mCat = "GF" Then
            cli.Bint(0) = -2
            cli.Bint(1) = -2
            cli.Bint(2) = 2
        End If
        ' Unlike GF, entry 1 is set to 1 rather than -2. It still counts toward the outside
        ' temperature minimum in CalcPsi (codes above -1), and only zone 0 is treated as ground.
        If mCat = "GWa" Then
            cli.Bint(0) = -2
            cli.Bint(1) = 1
            cli.Bint(2) = 2
        End If
    End Sub

    ''' <summary>
    ''' Overloads the base Clone with a ClsPonteA return type, delegating the copy to CreaCopia.
    ''' </summary>
    Public Overloads Function Clone() As ClsPonteA
        Return CreaCopia()
    End Function
#Region "Proprietà"
    ''' <summary>
    ''' Maps the set of zone codes equal to 2 to a 1-based pair of structure numbers. A pattern and
    ''' its exact complement give the same pair: codes 2,2,0,0 and 0,0,2,2 both return {1,3}.
    ''' Patterns not listed, such as no 2 at all, all four at 2, or only entry 0 at 2, fall through
    ''' to the base property.
    ''' </summary>
    Public Overrides ReadOnly Property Strutt As Integer()
        Get
            If (cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) < 2) _
                Or (cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) = 2) _
                Then Return {1, 3}
            If (cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 And cli.Bint(3) = 2) _
                Or (cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 And cli.Bint(3) < 2) _
                Then Return {1, 4}
            If (cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) < 2) _
                Or (cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) = 2) _
                Then Return {2, 3}
            If (cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 And cli.Bint(3) < 2) _
             Or (cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 And cli.Bint(3) = 2) _
             Then Return {2, 4}
            If (cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) < 2) _
             Or (cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) = 2) _
             Then Return {3, 4}

            Return MyBase.Strutt
        End Get
    End Property
#End Region
#Region "Funzioni"
    ''' <summary>
    ''' Builds the four ClsFlusso results (inside side 1 and 2, outside side 1 and 2) for the
    ''' current zone codes. Every branch below tests all four codes as =2 or &lt;2, so at most one
    ''' of them runs. When no code is 2, all four are 2, or only codes 1 and 3 (or only 0 and 2) are
    ''' 2, no branch runs. In that case only the resets at the top take effect, and the
    ''' temperatures, lengths, U values and flows keep their earlier values.
    ''' </summary>
    Protected Overrides Sub CalcPsi()
        ' Called before any branch reads the mPxIni, mPxFin, mPyIni and mPyFin extents.
        CalcPxy()
        ' The temperature factors start at 1, and the window lengths and Ufin values start at 0. A
        ' branch that never calls ModFluFin therefore hands zeros for the window part to
        ' ClsFlusso.
        btr1 = 1
        btr2 = 1
        Ufin1 = 0
        Ufin2 = 0
        AiFin1 = 0
        AeFin1 = 0
        AiFin2 = 0
        AeFin2 = 0
        ' Bterr flags that a buried depth must be cut from a length. The Aiter, Aeter and Uter
        ' locals start at 0, so with no ground or mBsb handling, each ClsFlusso receives an empty
        ' buried part.
        Dim Bterr As Byte = 0
        Dim Aiter1, Aiter2, Aeter1, Aeter2, Uter1, Uter2 As Double
        If (cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 And cli.Bint(3) = 2) Then 'C'è solo il fluso da finestrini della struttura 3
            Ti = cli.Temper(3)
            ' Te starts at the sentinel 1000 and takes the lowest temperature among zones coded
            ' above -1 (0 or 1). Ground zones coded -2 are left out of this minimum.
            Te = 1000
            If cli.Bint(0) > -1 Then Te = Math.Min(Te, cli.Temper(0))
            If cli.Bint(1) > -1 Then Te = Math.Min(Te, cli.Temper(1))
            If cli.Bint(2) > -1 Then Te = Math.Min(Te, cli.Temper(2))
            ' Each factor is that side's share of the full drop Ti - Te. Example: Ti 20, Temper(0)
            ' 0, Temper(1) -5, Temper(2) 10, with all three codes at 0 or 1. Then Te is -5, btr2 =
            ' (20-10)/25 = 0.4 and btr1 = 20/25 = 0.8.
            btr2 = (Ti - cli.Temper(2)) / (Ti - Te)
            btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
            'assegno le dimensioni
            mAi1 = mPxIni(3) - mPxFin(3)
            mAi2 = mPyIni(3) - mPyFin(3)
            mAe1 = mPxFin(2) - mPxIni(0)
            mAe2 = mPyFin(2) - mPyIni(0)
            'assegno le trasmittanze
            U2 = mParSup.U
            U1 = mSolSx.U

            ' Ground on zone 2 swaps U2 for the ground wall value and takes Te from zones 0 and 1
            ' only. btr2 is fixed at 1 and btr1 is recomputed against the new Te.
            If cli.Bint(2) = -2 Then
                'se il divisorio 2 è al terreno
                U2 = Terreno.Muri(0).Ub
                Te = Math.Min(cli.Temper(0), cli.Temper(1))
                btr2 = 1
                btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
            End If
            ' Ground on zone 0 uses the wall value Terreno.Muri(0).Ub when mBpianta is 1,
            ' otherwise the floor value Terreno.Ubf. Te then comes from zones 1 and 2, and btr1 is
            ' fixed at 1.
            If cli.Bint(0) = -2 Then
                'se il divisorio 0 è al terreno
                If mBpianta = 1 Then U1 = Terreno.Muri(0).Ub Else U1 = Terreno.Ubf

                Te = Math.Min(cli.Temper(1), cli.Temper(2))
                btr2 = (Ti - cli.Temper(2)) / (Ti - Te)
                btr1 = 1
            End If
            ' The buried cut is enabled only when zone 1 is ground, zone 2 has code 0 or 1, and
            ' the second ground wall has a positive depth Z.
            If cli.Bint(1) = -2 Then
                'cli.Bint(1) = 0 quindi c'è terreno
                'controllo che cli.Bint(2)=1
                If cli.Bint(2) = 0 Or cli.Bint(2) = 1 Then
                    If Terreno.Muri(1).Z > 0 Then Bterr = 1
                End If
            End If
            ' Inside flows take zone 3's terms, split into horizontal (FlSol, FlFinH) and vertical
            ' (elFin, FlFinV). The outside flows are negated sums of the other zones' terms,
            ' grouped by the side they face.
            flI1 = elFin.FlSol(3) + elFin.FlFinH(3)
            flI2 = elFin(3) + elFin.FlFinV(3)
            flE1 = -elFin(0) - elFin.FlSol(0) _
                   - elFin.FlFinH(0) - elFin.FlFinV(0) _
                   - elFin(1) - elFin.FlFinV(1)
            flE2 = -elFin(2) - elFin.FlSol(2) _
                   - elFin.FlFinH(2) - elFin.FlFinV(2) _
                   - elFin.FlSol(1) - elFin.FlFinH(1)

            ' When flE1 is zero or below, zone 1's and then zone 2's FlSol+FlFinH terms move from
            ' flE2's sum into flE1's. When flE2 is zero or below, zone 1's and then zone 0's
            ' elFin+FlFinV terms move the other way. Each move shifts equal and opposite amounts,
            ' so flE1 + flE2 never changes, and each test sees the result of the previous line.
            If flE1 <= 0 Then flE1 -= elFin.FlSol(1) + elFin.FlFinH(1) : flE2 += elFin.FlSol(1) + elFin.FlFinH(1)
            If flE1 <= 0 Then flE1 -= elFin.FlSol(2) + elFin.FlFinH(2) : flE2 += elFin.FlSol(2) + elFin.FlFinH(2)
            If flE2 <= 0 Then flE1 += elFin(1) + elFin.FlFinV(1) : flE2 -= elFin(1) + elFin.FlFinV(1)
            If flE2 <= 0 Then flE1 += elFin(0) + elFin.FlFinV(0) : flE2 -= elFin(0) + elFin.FlFinV(0)
            ' ModFluFin is called only when exactly one of zone 3's FlFinV and FlFinH is nonzero
            ' (sum nonzero, product zero). A vertical window works on side 2 with mParSup's
            ' length; a horizontal one works on side 1 with mSolSx's length. When both or neither
            ' are nonzero, any buried cut goes straight to the plain side-2 lengths instead.
            If (elFin.FlFinV(3) + elFin.FlFinH(3)) <> 0 And elFin.FlFinV(3) * elFin.FlFinH(3) = 0 Then
                If elFin.FlFinV(3) <> 0 Then
                    ' The U argument is 0 when mParInf's first layer has zero thickness, otherwise
                    ' mParInf's U.
                    ModFluFin(2, mParSup.Lungh, If(ParInf.SpessMat(0) = 0, 0, mParInf.U))
                    ' The buried depth Z comes off the side-1 window lengths and is recorded as
                    ' Aiter1. The outside buried length adds mSolSx's first-layer thickness: Z 0.5
                    ' with thickness 0.3 gives Aeter1 0.8. Both are valued with the second ground
                    ' wall's Ub.
                    If Bterr = 1 Then
                        AiFin1 -= Terreno.Muri(1).Z
                        AeFin1 -= Terreno.Muri(1).Z
                        Aiter1 = Terreno.Muri(1).Z 'quota della parte interrata dell'infisso relativo
                        Aeter1 = Terreno.Muri(1).Z + mSolSx.SpessMat(0) 'quota della parte interrata dell'infisso relativo
                        Uter1 = Terreno.Muri(1).Ub

                    End If

                ElseIf elFin.FlFinH(3) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, mSolDx.U)
                    If Bterr = 1 Then
                        AiFin2 -= Terreno.Muri(1).Z
                        AeFin2 -= Terreno.Muri(1).Z
                        Aiter2 = Terreno.Muri(1).Z
                        Aeter2 = Terreno.Muri(1).Z + mSolSx.SpessMat(0)
                        Uter2 = Terreno.Muri(1).Ub

                    End If
                End If
            Else
                ' With no single window direction, the buried depth is taken from the plain side-2
                ' lengths mAi2 and mAe2.
                If Bterr = 1 Then
                    mAi2 -= Terreno.Muri(1).Z
                    mAe2 -= Terreno.Muri(1).Z
                    Aiter2 = Terreno.Muri(1).Z
                    Aeter2 = Terreno.Muri(1).Z + mSolSx.SpessMat(0)
                    Uter2 = Terreno.Muri(1).Ub
                End If
            End If

        End If
        ' Mirror of the zone-3 case, with zone 2 as the only inside zone: btr2 follows zone 3,
        ' btr1 follows zone 1, and the ground tests look at codes 3 and 1. With the GF codes -2,
        ' -2, 2, 0, Te first comes from zone 3 alone. The code-1 test then sets U1 from ground and
        ' btr1 to 1, and the code-0 test (code 3 is 0) enables Bterr when Z is positive.
        If cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) < 2 Then 'C'è solo il fluso da finestrini della struttura 2
            Te = 1000
            If cli.Bint(0) > -1 Then Te = Math.Min(Te, cli.Temper(0))
            If cli.Bint(1) > -1 Then Te = Math.Min(Te, cli.Temper(1))
            If cli.Bint(3) > -1 Then Te = Math.Min(Te, cli.Temper(3))
            Ti = cli.Temper(2)
            btr2 = (Ti - cli.Temper(3)) / (Ti - Te)
            btr1 = (Ti - cli.Temper(1)) / (Ti - Te)
            mAi1 = mPxIni(2) - mPxFin(2)
            mAi2 = mPyFin(2) - mPyIni(2)
            mAe1 = mPxFin(1) - mPxIni(3)
            mAe2 = mPyIni(3) - mPyFin(1)
            'assegno le trasmittanze
            U2 = mParSup.U
            U1 = mSolDx.U

            ' Ground on zone 3 replaces U2 with the second ground wall's Ub and takes Te from
            ' zones 0 and 1.
            If cli.Bint(3) = -2 Then
                'se il divisorio 2 è al terreno
                U2 = Terreno.Muri(1).Ub
                Te = Math.Min(cli.Temper(0), cli.Temper(1))
                btr2 = 1
                btr1 = (Ti - cli.Temper(1)) / (Ti - Te)

            End If
            If cli.Bint(1) = -2 Then
                'se il divisorio 0 è al terreno
                If mBpianta = 1 Then U1 = Terreno.Muri(0).Ub Else U1 = Terreno.Ubf
                Te = Math.Min(cli.Temper(0), cli.Temper(3))
                btr2 = (Ti - cli.Temper(3)) / (Ti - Te)
                btr1 = 1
            End If
            If cli.Bint(0) = -2 Then
                'cli.Bint(0) = 0 quindi c'è terreno
                'controllo che cli.Bint(1)=1
                If cli.Bint(3) = 0 Or cli.Bint(3) = 1 Then
                    If Terreno.Muri(1).Z > 0 Then Bterr = 1
                End If
            End If

            ' Same flow grouping as the zone-3 case, rotated: zone 2 supplies the inside terms,
            ' zones 1 and 0 feed flE1, and zones 3 and 0 feed flE2.
            flI1 = elFin.FlSol(2) + elFin.FlFinH(2)
            flI2 = elFin(2) + elFin.FlFinV(2)
            flE1 = -elFin(1) - elFin.FlSol(1) _
                   - elFin(0) - elFin.FlFinV(1) _
                   - elFin.FlFinH(1) - elFin.FlFinV(0)
            flE2 = -elFin(3) - elFin.FlSol(3) _
                   - elFin.FlSol(0) - elFin.FlFinV(3) _
                   - elFin.FlFinH(3) - elFin.FlFinH(0)

            ' Same conserving rebalance: zone 0's and then zone 3's horizontal terms move into
            ' flE1, and zone 0's and then zone 1's vertical terms move into flE2.
            If flE1 <= 0 Then flE1 -= elFin.FlSol(0) + elFin.FlFinH(0) : flE2 += elFin.FlSol(0) + elFin.FlFinH(0)
            If flE1 <= 0 Then flE1 -= elFin.FlSol(3) + elFin.FlFinH(3) : flE2 += elFin.FlSol(3) + elFin.FlFinH(3)
            If flE2 <= 0 Then flE1 += elFin(0) + elFin.FlFinV(0) : flE2 -= elFin(0) + elFin.FlFinV(0)
            If flE2 <= 0 Then flE1 += elFin(1) + elFin.FlFinV(1) : flE2 -= elFin(1) + elFin.FlFinV(1)
            ' Single-direction window test on zone 2. A vertical window uses side 2 with mParSup;
            ' a horizontal one uses side 1 with mSolDx's length and mSolSx's U.
            If (elFin.FlFinV(2) + elFin.FlFinH(2)) <> 0 And elFin.FlFinV(2) * elFin.FlFinH(2) = 0 Then
                If elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, If(ParInf.SpessMat(0) = 0, 0, mParInf.U))
                    If Bterr = 1 Then
                        AiFin1 -= Terreno.Muri(1).Z
                        AeFin1 -= Terreno.Muri(1).Z
                        Aiter1 = Terreno.Muri(1).Z 'quota della parte interrata dell'infisso relativo
                        Aeter1 = Terreno.Muri(1).Z + mSolDx.SpessMat(0) 'quota della parte interrata dell'infisso relativo
                        Uter1 = Terreno.Muri(1).Ub

                    End If

                ElseIf elFin.FlFinH(2) <> 0 Then
                    ModFluFin(1, mSolDx.Lungh, mSolSx.U)
                    If Bterr = 1 Then
                        AiFin2 -= Terreno.Muri(1).Z
                        AeFin2 -= Terreno.Muri(1).Z
                        Aiter2 = Terreno.Muri(1).Z
                        Aeter2 = Terreno.Muri(1).Z + mSolDx.SpessMat(0)
                        Uter2 = Terreno.Muri(1).Ub

                    End If
                End If
            Else
                If Bterr = 1 Then
                    mAi2 -= Terreno.Muri(1).Z
                    mAe2 -= Terreno.Muri(1).Z + mSolDx.SpessMat(0)
                    Aiter2 = Terreno.Muri(1).Z
                    Aeter2 = Terreno.Muri(1).Z + mSolDx.SpessMat(0)
                    Uter2 = Terreno.Muri(1).Ub
                End If
            End If

        End If
        ' Zones 2 and 3 are both inside, so Ti is their average: 20 and 18 give 19. Both factors
        ' compare Ti with the outside zones 0 and 1.
        If cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) = 2 Then 'Analisi solo infissi orizzotali struttuere 2 e 3 
            'Calcolo la temperatura esterna
            Te = 1000
            If cli.Bint(0) > -1 Then Te = Math.Min(Te, cli.Temper(0))
            If cli.Bint(1) > -1 Then Te = Math.Min(Te, cli.Temper(1))
            Ti = (cli.Temper(2) + cli.Temper(3)) / 2 'temperatura media tra interni
            btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(1)) / (Ti - Te)
            'assegno le dimensioni e le trasmittanze
            mAi1 = mPxIni(3) - mPxFin(3)
            mAi2 = mPxIni(2) - mPxFin(2)
            ' Each outside length is its own zone's x extent plus half the gap between zones 0 and
            ' 1 (mPxIni(1) - mPxFin(0)), so that gap is shared equally by the two sides.
            mAe1 = mPxFin(0) - mPxIni(0) + (mPxIni(1) - mPxFin(0)) / 2
            mAe2 = mPxFin(1) - mPxIni(1) + (mPxIni(1) - mPxFin(0)) / 2
            U1 = mSolSx.U
            U2 = mSolDx.U
            ' A ground code on either side takes that side's U from the ground data, takes Te from
            ' the other outside zone, and sets both factors to 1. If both sides are ground, code
            ' 1's settings win because they run last.
            If cli.Bint(0) = -2 Then
                If mBpianta = 1 Then U1 = Terreno.Muri(0).Ub Else U1 = Terreno.Ubf
                Te = cli.Temper(1)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(1) = -2 Then
                If mBpianta = 1 Then U2 = Terreno.Muri(0).Ub Else U2 = Terreno.Ubf
                Te = cli.Temper(0)
                btr1 = 1
                btr2 = 1
            End If
            ' With two inside zones, each inside flow takes all four terms of one zone, and each
            ' outside flow takes all four terms of the zone facing it.
            flI1 = elFin.FlSol(3) + elFin(3) + elFin.FlFinV(3) + elFin.FlFinH(3)
            flI2 = elFin.FlSol(2) + elFin(2) + elFin.FlFinV(2) + elFin.FlFinH(2)
            flE1 = -elFin(0) - elFin.FlSol(0) - elFin.FlFinV(0) - elFin.FlFinH(0)
            flE2 = -elFin(1) - elFin.FlSol(1) - elFin.FlFinV(1) - elFin.FlFinH(1)
            ' Terms move only when the two outside sums have opposite signs. If flE1 is negative,
            ' zone 1's vertical terms move from flE2 into flE1; if flE2 is negative, zone 0's move
            ' from flE1 into flE2. The total stays the same.
            If flE1 * flE2 < 0 Then
                If flE1 < 0 Then
                    flE1 -= elFin(1) + elFin.FlFinV(1)
                    flE2 += elFin(1) + elFin.FlFinV(1)
                End If
                If flE2 < 0 Then
                    flE1 += elFin(0) + elFin.FlFinV(0)
                    flE2 -= elFin(0) + elFin.FlFinV(0)
                End If
            End If
            ' Only the horizontal window flows of the two inside zones are checked, exactly one
            ' must be nonzero, and ModFluFin receives a U of 0.
            If elFin.FlFinH(2) + elFin.FlFinH(3) <> 0 And elFin.FlFinH(2) * elFin.FlFinH(3) = 0 Then
                If elFin.FlFinH(3) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, 0)

                ElseIf elFin.FlFinH(2) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, 0)

                End If
            End If
        End If
        ' Zone 1 alone is inside. Here mAi2 holds its x extent and mAi1 its y extent, and the
        ' outside lengths run from the end of zone 0 to the start of zone 2. This branch has no
        ' outside-flow rebalance and no buried cut.
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) < 2 Then  'C'è solo il fluso da finestrini della struttura 1
            Te = 1000
            If cli.Bint(0) > -1 Then Te = Math.Min(Te, cli.Temper(0))
            If cli.Bint(2) > -1 Then Te = Math.Min(Te, cli.Temper(2))
            If cli.Bint(3) > -1 Then Te = Math.Min(Te, cli.Temper(3))
            Ti = cli.Temper(1)
            btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(2)) / (Ti - Te)
            mAi2 = mPxFin(1) - mPxIni(1) 'dimensione x parete superiore
            mAi1 = mPyFin(1) - mPyIni(1) 'dimensione x parete superiore
            mAe2 = mPxIni(2) - mPxFin(0) 'dimensione x parete superiore
            mAe1 = mPyIni(2) - mPyFin(0) 'dimensione x parete superiore

            'assegno le trasmittanze
            U1 = mParInf.U
            U2 = mSolDx.U

            ' Ground on zone 0 sets U1 and btr1 to 1, with Te from zones 2 and 3. Ground on zone 2
            ' does the same for side 2, with Te from zones 0 and 3.
            If cli.Bint(0) = -2 Then
                'se il divisorio 0 è al terreno
                U1 = Terreno.Muri(0).Ub
                Te = Math.Min(cli.Temper(2), cli.Temper(3))
                btr1 = 1
                btr2 = (Ti - cli.Temper(2)) / (Ti - Te)
            End If
            If cli.Bint(2) = -2 Then
                'se il divisorio 2 è al terreno
                If mBpianta = 1 Then U2 = Terreno.Muri(0).Ub Else U2 = Terreno.Ubf
                Te = Math.Min(cli.Temper(0), cli.Temper(3))
                btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
                btr2 = 1
            End If
            flI1 = elFin(1) + elFin.FlFinV(1)
            flI2 = elFin.FlSol(1) + elFin.FlFinH(1)
            flE1 = -elFin(0) - elFin.FlSol(0) _
                   - elFin.FlSol(3) - elFin.FlFinV(0) _
                   - elFin.FlFinH(0) - elFin.FlFinH(3)
            flE2 = -elFin(2) - elFin.FlSol(2) _
                   - elFin(3) - elFin.FlFinV(2) _
                   - elFin.FlFinH(2) - elFin.FlFinV(3)
            ' A vertical window on zone 1 goes to side 1 with mParInf's length and mParSup's U. A
            ' horizontal one goes to side 2 with mSolDx's length and mSolSx's U.
            If (elFin.FlFinV(1) + elFin.FlFinH(1)) <> 0 And elFin.FlFinV(1) * elFin.FlFinH(1) = 0 Then
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(1, mParInf.Lungh, mParSup.U)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, mSolSx.U)

                End If
            End If

        End If

        ' Zones 1 and 2 are inside, so this is the y-axis counterpart of the zones 2 and 3 case.
        ' Ti is their average, and each outside length adds half the y gap between zones 0 and 3
        ' (mPyFin(3) - mPyIni(0)).
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 And cli.Bint(3) < 2 Then 'Analisi solo infissi verticali
            'Calcolo la temperatura esterna
            Te = 1000
            If cli.Bint(0) > -1 Then Te = Math.Min(Te, cli.Temper(0))
            If cli.Bint(3) > -1 Then Te = Math.Min(Te, cli.Temper(3))
            Ti = (cli.Temper(2) + cli.Temper(1)) / 2 'temperatura media tra interni
            btr1 = (Ti - cli.Temper(0)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(3)) / (Ti - Te)
            mAi1 = mPyFin(1) - mPyIni(1)
            mAi2 = mPyFin(2) - mPyIni(2)
            mAe1 = mPyIni(0) - mPyFin(0) + (mPyFin(3) - mPyIni(0)) / 2
            mAe2 = mPyIni(3) - mPyFin(3) + (mPyFin(3) - mPyIni(0)) / 2
            U1 = mParInf.U
            U2 = mParSup.U
            ' Ground on zone 0 takes Te from zone 3 and sets both factors to 1. The buried cut is
            ' enabled only if zone 3 is not ground as well and Z is positive.
            If cli.Bint(0) = -2 Then
                U1 = Terreno.Muri(0).Ub
                Te = cli.Temper(3)
                btr1 = 1
                btr2 = 1
                If cli.Bint(3) > -2 Then
                    'c'è la paratia tra la 2 e la 3 controllo che sia interrata
                    If Terreno.Muri(1).Z > 0 Then Bterr = 1
                End If
            End If
            If cli.Bint(3) = -2 Then

                U2 = Terreno.Muri(1).Ub
                Te = cli.Temper(0)
                btr1 = 1
                btr2 = 1

            End If
            flI1 = elFin(1) + elFin.FlSol(1) + elFin.FlFinV(1) + elFin.FlFinH(1)
            flI2 = elFin(2) + elFin.FlSol(2) + elFin.FlFinV(2) + elFin.FlFinH(2)
            flE1 = -elFin(0) - elFin.FlSol(0) - elFin.FlFinV(0) - elFin.FlFinH(0)
            flE2 = -elFin(3) - elFin.FlSol(3) - elFin.FlFinV(3) - elFin.FlFinH(3)
            ' When the outside sums have opposite signs, the horizontal terms (FlSol+FlFinH) of
            ' zone 3 or zone 0 move across instead of the vertical ones. The total is again
            ' conserved.
            If flE1 * flE2 < 0 Then
                If flE1 < 0 Then
                    flE1 -= elFin.FlSol(3) + elFin.FlFinH(3)
                    flE2 += elFin.FlSol(3) + elFin.FlFinH(3)
                End If
                If flE2 < 0 Then
                    flE1 += elFin.FlSol(0) + elFin.FlFinH(0)
                    flE2 -= elFin.FlSol(0) + elFin.FlFinH(0)
                End If
            End If
            ' The vertical window flows of zones 1 and 2 choose which side ModFluFin adjusts. The
            ' buried cut then lands on the other side's plain lengths: a window on zone 1 calls
            ' side 1 and cuts mAi2/mAe2. Half of mSolDx's first-layer thickness is added outside,
            ' so Z 0.5 with thickness 0.3 gives an outside buried length of 0.65.
            If elFin.FlFinV(1) + elFin.FlFinV(2) <> 0 And elFin.FlFinV(1) * elFin.FlFinV(2) = 0 Then
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(1, mParInf.Lungh, 0)
                    If Bterr = 1 Then
                        mAi2 -= Terreno.Muri(1).Z
                        mAe2 -= Terreno.Muri(1).Z
                        Aiter2 = Terreno.Muri(1).Z 'quota della parte interrata dell'infisso relativo
                        Aeter2 = Terreno.Muri(1).Z + mSolDx.SpessMat(0) / 2 'quota della parte interrata dell'infisso relativo
                        Uter2 = Terreno.Muri(1).Ub
                    End If
                ElseIf elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, 0)
                    If Bterr = 1 Then
                        mAi1 -= Terreno.Muri(1).Z
                        mAe1 -= Terreno.Muri(1).Z
                        Aiter1 = Terreno.Muri(1).Z 'quota della parte interrata dell'infisso relativo
                        Aeter1 = Terreno.Muri(1).Z + mSolDx.SpessMat(0) / 2 'quota della parte interrata dell'infisso relativo
                        Uter1 = Terreno.Muri(1).Ub
                    End If
                End If
            Else
                If Bterr = 1 Then
                    mAi2 -= Terreno.Muri(1).Z
                    mAe2 -= Terreno.Muri(1).Z
                    Aiter2 = Terreno.Muri(1).Z 'quota della parte interrata dell'infisso relativo
                    Aeter2 = Terreno.Muri(1).Z + mSolDx.SpessMat(0) / 2 'quota della parte interrata dell'infisso relativo
                    Uter2 = Terreno.Muri(1).Ub
                End If
            End If
        End If
        ' Zones 1, 2 and 3 are inside, so Ti is their plain average and Te is zone 0's
        ' temperature. No factor is recomputed, so btr1 and btr2 stay at 1 from the reset. The
        ' outside flows take only zone 0's terms, horizontal in flE1 and vertical in flE2.
        If cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 And cli.Bint(3) = 2 Then 'C'è solo il flusso da parete 0
            Ti = (cli.Temper(1) + cli.Temper(2) + cli.Temper(3)) / 3
            Te = cli.Temper(0)
            'Assegno le trasmittanze e le dimensioni
            mAi1 = mPxIni(1) - mPxFin(3)
            mAi2 = mPyFin(3) - mPyIni(1)
            mAe1 = mPxFin(0) - mPxIni(0)
            mAe2 = mPyIni(0) - mPyFin(0)
            U1 = mSolSx.U
            U2 = mParInf.U
            flI1 = elFin(3) + elFin.FlSol(3) _
                   + elFin(2) + elFin.FlFinV(3) _
                   + elFin.FlFinH(3) + elFin.FlFinV(2)
            flI2 = elFin(1) + elFin.FlSol(1) + elFin.FlSol(2) _
                   + elFin.FlFinV(1) + elFin.FlFinH(1) + elFin.FlFinH(2)
            flE1 = -elFin.FlSol(0) - elFin.FlFinH(0)
            flE2 = -elFin(0) - elFin.FlFinV(0)
            ' A vertical window on zone 0 uses side 2 with mParInf's length and mParSup's U. A
            ' horizontal one uses side 1 with mSolSx's length and mSolDx's U.
            If elFin.FlFinV(0) + elFin.FlFinH(0) <> 0 And elFin.FlFinV(0) * elFin.FlFinH(0) = 0 Then
                If elFin.FlFinV(0) <> 0 Then
                    ModFluFin(2, mParInf.Lungh, mParSup.U)
                ElseIf elFin.FlFinH(0) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, mSolDx.U)
                End If
            End If
        End If
        ' Zone 0 alone is inside, so btr2 follows zone 1 and btr1 follows zone 3. Ground on zone 1
        ' or zone 3 fixes that side's factor at 1 and takes Te from the two remaining zones.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 And cli.Bint(3) < 2 Then 'Analisi solo infissi verticali
            'Calcolo la temperatura esterna
            Te = 1000
            If cli.Bint(1) > -1 Then Te = Math.Min(Te, cli.Temper(1))
            If cli.Bint(2) > -1 Then Te = Math.Min(Te, cli.Temper(2))
            If cli.Bint(3) > -1 Then Te = Math.Min(Te, cli.Temper(3))
            Ti = cli.Temper(0)
            btr2 = (Ti - cli.Temper(1)) / (Ti - Te)
            btr1 = (Ti - cli.Temper(3)) / (Ti - Te)
            mAi1 = mPxFin(0) - mPxIni(0)
            mAi2 = mPyIni(0) - mPyFin(0)
            mAe1 = mPxIni(1) - mPxFin(3)
            mAe2 = mPyFin(3) - mPyIni(1)
            U2 = mParInf.U
            U1 = mSolSx.U
            If cli.Bint(1) = -2 Then
                U2 = Terreno.Muri(0).Ub
                Te = Math.Min(cli.Temper(2), cli.Temper(3))
                btr2 = 1
                btr1 = (Ti - cli.Temper(3)) / (Ti - Te)
            End If
            If cli.Bint(3) = -2 Then
                If mBpianta = 1 Then U1 = Terreno.Muri(0).Ub Else U1 = Terreno.Ubf
                Te = Math.Min(cli.Temper(1), cli.Temper(2))
                btr2 = (Ti - cli.Temper(1)) / (Ti - Te)
                btr1 = 1
            End If


            ' Zone 0 supplies the inside terms. Zones 3 and 2 feed flE1 and zones 1 and 2 feed
            ' flE2, with no rebalance afterwards.
            flI1 = elFin.FlSol(0) + elFin.FlFinH(0)
            flI2 = elFin(0) + elFin.FlFinV(0)
            flE1 = -elFin(3) - elFin.FlSol(3) _
                   - elFin(2) - elFin.FlFinV(3) _
                   - elFin.FlFinH(3) - elFin.FlFinV(2)
            flE2 = -elFin(1) - elFin.FlSol(1) _
                   - elFin.FlSol(2) - elFin.FlFinV(1) _
                   - elFin.FlFinH(1) - elFin.FlFinH(2)
            If elFin.FlFinV(0) + elFin.FlFinH(0) <> 0 And elFin.FlFinV(0) * elFin.FlFinH(0) = 0 Then
                If elFin.FlFinV(0) <> 0 Then
                    ModFluFin(2, mParInf.Lungh, mParSup.U)
                ElseIf elFin.FlFinH(0) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, SolDx.U)
                End If
            End If

        End If

        ' Zones 0 and 3 are inside. Ti is their average, and the y gap between zones 1 and 2 is
        ' split in half between the two outside lengths.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 And cli.Bint(3) = 2 Then 'Analisi solo infissi verticali
            'Calcolo la temperatura esterna
            Te = 1000
            If cli.Bint(1) > -1 Then Te = Math.Min(Te, cli.Temper(1))
            If cli.Bint(2) > -1 Then Te = Math.Min(Te, cli.Temper(2))
            Ti = (cli.Temper(0) + cli.Temper(3)) / 2 'temperatura media tra interni
            btr1 = (Ti - cli.Temper(1)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(2)) / (Ti - Te)
            mAi1 = mPyIni(0) - mPyFin(0)
            mAi2 = mPyIni(3) - mPyFin(3)
            mAe1 = mPyFin(1) - mPyIni(1) + (mPyIni(2) - mPyFin(1)) / 2
            mAe2 = mPyFin(2) - mPyIni(2) + (mPyIni(2) - mPyFin(1)) / 2
            U1 = mParInf.U
            U2 = mParSup.U

            ' Ground on zone 1 takes Te from zone 2 and sets both factors to 1. Code 2 at 0 or 1
            ' plus a positive Z enables the buried cut.
            If cli.Bint(1) = -2 Then
                U1 = Terreno.Muri(0).Ub
                Te = cli.Temper(2)
                btr1 = 1
                btr2 = 1
                If cli.Bint(2) = 0 Or cli.Bint(2) = 1 Then
                    'c'è la paratia tra la 2 e la 3 controllo che sia interrata
                    If Terreno.Muri(1).Z > 0 Then Bterr = 1
                End If
            End If
            If cli.Bint(2) = -2 Then
                U2 = Terreno.Muri(1).Ub
                Te = cli.Temper(1)
                btr1 = 1
                btr2 = 1

            End If
            flI1 = elFin(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)
            flI2 = elFin(3) + elFin.FlSol(3) + elFin.FlFinV(3) + elFin.FlFinH(3)
            flE1 = -elFin(1) - elFin.FlSol(1) - elFin.FlFinV(1) - elFin.FlFinH(1)
            flE2 = -elFin(2) - elFin.FlSol(2) - elFin.FlFinV(2) - elFin.FlFinH(2)
            ' Unlike the other two-inside cases, the product test includes zero, so a zero outside
            ' sum also enters this block. Each move still needs its own sum to be below zero.
            If flE1 * flE2 <= 0 Then
                If flE1 < 0 Then
                    flE1 -= elFin.FlSol(2) + elFin.FlFinH(2)
                    flE2 += elFin.FlSol(2) + elFin.FlFinH(2)
                End If
                If flE2 < 0 Then
                    flE1 += elFin.FlSol(1) + elFin.FlFinH(1)
                    flE2 -= elFin.FlSol(1) + elFin.FlFinH(1)
                End If
            End If
            ' Same as the zones 1 and 2 case: the window side chosen for ModFluFin and the side
            ' that gets the buried cut are opposite. Here the outside buried length adds half of
            ' mSolSx's first-layer thickness.
            If elFin.FlFinV(1) + elFin.FlFinV(2) <> 0 And elFin.FlFinV(1) * elFin.FlFinV(2) = 0 Then
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(1, mParInf.Lungh, 0)
                    If Bterr = 1 Then
                        mAi2 -= Terreno.Muri(1).Z
                        mAe2 -= Terreno.Muri(1).Z
                        Aiter2 = Terreno.Muri(1).Z 'quota della parte interrata dell'infisso relativo
                        Aeter2 = Terreno.Muri(1).Z + mSolSx.SpessMat(0) / 2 'quota della parte interrata dell'infisso relativo
                        Uter2 = Terreno.Muri(1).Ub
                    End If
                ElseIf elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, 0)
                    If Bterr = 1 Then
                        mAi1 -= Terreno.Muri(1).Z
                        mAe1 -= Terreno.Muri(1).Z
                        Aiter1 = Terreno.Muri(1).Z 'quota della parte interrata dell'infisso relativo
                        Aeter1 = Terreno.Muri(1).Z + mSolSx.SpessMat(0) / 2 'quota della parte interrata dell'infisso relativo
                        Uter1 = Terreno.Muri(1).Ub
                    End If
                End If
            Else
                If Bterr = 1 Then
                    mAi2 -= Terreno.Muri(1).Z
                    mAe2 -= Terreno.Muri(1).Z
                    Aiter2 = Terreno.Muri(1).Z 'quota della parte interrata dell'infisso relativo
                    Aeter2 = Terreno.Muri(1).Z + mSolSx.SpessMat(0) / 2 'quota della parte interrata dell'infisso relativo
                    Uter2 = Terreno.Muri(1).Ub
                End If
            End If
        End If

        ' Zones 0, 2 and 3 are inside, so Ti is their average and Te is zone 1's temperature. Both
        ' factors stay at 1. flE1 takes zone 1's vertical terms and flE2 its horizontal ones.
        If cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) = 2 Then ' Analisi solo flusso esterno
            Ti = (cli.Temper(0) + cli.Temper(2) + cli.Temper(3)) / 3
            Te = cli.Temper(1)
            'Assegno le trasmittanze e le dimensioni
            mAi2 = mPxIni(2) - mPxFin(0)
            mAi1 = mPyIni(2) - mPyFin(0)
            mAe2 = mPxFin(1) - mPxIni(1)
            mAe1 = mPyFin(1) - mPyIni(1)
            U1 = mParInf.U
            U2 = mSolDx.U
            flI1 = elFin(0) + elFin.FlSol(0) + elFin.FlSol(3) _
                   + elFin.FlFinV(0) + elFin.FlFinH(0) + elFin.FlFinH(3)
            flI2 = elFin(2) + elFin.FlSol(2) + elFin(3) _
                   + elFin.FlFinV(2) + elFin.FlFinH(2) + elFin.FlFinV(3)
            flE1 = -elFin(1) - elFin.FlFinV(1)
            flE2 = -elFin.FlSol(1) - elFin.FlFinH(1)

            If elFin.FlFinV(1) + elFin.FlFinH(1) <> 0 And elFin.FlFinV(1) * elFin.FlFinH(1) = 0 Then
                If elFin.FlFinV(1) <> 0 Then
                    ModFluFin(1, mParInf.Lungh, mParSup.U)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, mSolSx.U)
                End If
            End If
        End If
        ' Zones 0 and 1 are inside. Ti is their average, and the x gap between zones 3 and 2
        ' (mPxFin(2) - mPxIni(3)) is split in half between the two outside lengths.
        If cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) < 2 Then 'C'è solo il fluso da finestrini
            Te = 1000
            'Calcolo la temperatura esterna
            If cli.Bint(2) > -1 Then Te = Math.Min(Te, cli.Temper(2))
            If cli.Bint(3) > -1 Then Te = Math.Min(Te, cli.Temper(3))
            Ti = (cli.Temper(0) + cli.Temper(1)) / 2 'temperatura media tra interni
            btr1 = (Ti - cli.Temper(3)) / (Ti - Te)
            btr2 = (Ti - cli.Temper(2)) / (Ti - Te)
            mAi1 = mPxFin(0) - mPxIni(0)
            mAi2 = mPxFin(1) - mPxIni(1)
            mAe1 = mPxIni(3) - mPxFin(3) + (mPxFin(2) - mPxIni(3)) / 2
            mAe2 = mPxIni(2) - mPxFin(2) + (mPxFin(2) - mPxIni(3)) / 2
            U1 = mSolSx.U
            U2 = mSolDx.U
            ' Ground on zone 3 or zone 2 takes Te from the other outside zone and sets both
            ' factors to 1. Zone 2's check runs last, so it wins if both apply.
            If cli.Bint(3) = -2 Then
                If mBpianta = 1 Then U1 = Terreno.Muri(0).Ub Else U1 = Terreno.Ubf
                Te = cli.Temper(2)
                btr1 = 1
                btr2 = 1
            End If
            If cli.Bint(2) = -2 Then
                If mBpianta = 1 Then U2 = Terreno.Muri(0).Ub Else U2 = Terreno.Ubf
                Te = cli.Temper(3)
                btr1 = 1
                btr2 = 1
            End If
            flI1 = elFin(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0)
            flI2 = elFin(1) + elFin.FlSol(1) + elFin.FlFinV(1) + elFin.FlFinH(1)
            flE1 = -elFin.FlSol(3) - elFin(3) - elFin.FlFinV(3) - elFin.FlFinH(3)
            flE2 = -elFin.FlSol(2) - elFin(2) - elFin.FlFinV(2) - elFin.FlFinH(2)
            ' With opposite-signed outside sums, zone 2's or zone 3's vertical terms move across,
            ' conserving the total.
            If flE1 * flE2 < 0 Then
                If flE1 < 0 Then
                    flE1 -= elFin(2) + elFin.FlFinV(2)
                    flE2 += elFin(2) + elFin.FlFinV(2)
                End If
                If flE2 < 0 Then
                    flE1 += elFin(3) + elFin.FlFinV(3)
                    flE2 -= elFin(3) + elFin.FlFinV(3)
                End If
            End If
            ' Only the horizontal window flows of inside zones 0 and 1 are checked, with a U
            ' argument of 0.
            If elFin.FlFinH(0) + elFin.FlFinH(1) <> 0 And elFin.FlFinH(0) * elFin.FlFinH(1) = 0 Then
                If elFin.FlFinH(0) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, 0)
                ElseIf elFin.FlFinH(1) <> 0 Then
                    ModFluFin(2, mSolDx.Lungh, 0)
                End If
            End If
        End If

        ' Three inside zones (0, 1, 3) with zone 2 outside: Ti is their average and both factors
        ' stay at 1. The outside flows are zone 2's horizontal terms (flE1) and vertical terms
        ' (flE2).
        If cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) = 2 Then ' Analisi solo infissi orizzontali
            Ti = (cli.Temper(0) + cli.Temper(1) + cli.Temper(3)) / 3
            Te = cli.Temper(2)
            mAi1 = mPxFin(1) - mPxIni(3)
            mAi2 = mPyIni(3) - mPyFin(1)
            mAe1 = mPxIni(2) - mPxFin(2)
            mAe2 = mPyFin(2) - mPyIni(2)
            U1 = mSolDx.U
            U2 = mParSup.U
            flI1 = elFin(1) + elFin.FlSol(1) + elFin(0) + elFin.FlFinV(1) + elFin.FlFinH(1) + elFin.FlFinV(0)
            flI2 = elFin(3) + elFin.FlSol(3) + elFin.FlSol(0) + elFin.FlFinV(3) + elFin.FlFinH(3) + elFin.FlFinH(0)

            flE1 = -elFin.FlSol(2) - elFin.FlFinH(2)
            flE2 = -elFin(2) - elFin.FlFinV(2)
            If elFin.FlFinV(2) + elFin.FlFinH(2) <> 0 And elFin.FlFinV(2) * elFin.FlFinH(2) = 0 Then
                If elFin.FlFinV(2) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, mParInf.U)
                ElseIf elFin.FlFinH(2) <> 0 Then
                    ModFluFin(1, mSolDx.Lungh, mSolSx.U)
                End If
            End If
        End If
        ' Three inside zones (0, 1, 2) with zone 3 outside, handled the same way as the previous
        ' case.
        If cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 And cli.Bint(3) < 2 Then ' Analisi solo infissi orizzontali
            Ti = (cli.Temper(0) + cli.Temper(1) + cli.Temper(2)) / 3
            Te = cli.Temper(3)
            mAi1 = mPxFin(2) - mPxIni(0)
            mAi2 = mPyFin(2) - mPyIni(0)
            mAe1 = mPxIni(3) - mPxFin(3)
            mAe2 = mPyIni(3) - mPyFin(3)
            U1 = mSolDx.U
            U2 = mParSup.U
            flI1 = elFin(0) + elFin.FlSol(0) + elFin(1) + elFin.FlFinV(0) + elFin.FlFinH(0) + elFin.FlFinV(1)
            flI2 = elFin(2) + elFin.FlSol(2) + elFin.FlSol(1) + elFin.FlFinV(2) + elFin.FlFinH(2) + elFin.FlFinH(1)

            flE1 = -elFin.FlSol(3) - elFin.FlFinH(3)
            flE2 = -elFin(3) - elFin.FlFinV(3)
            If elFin.FlFinV(3) + elFin.FlFinH(3) <> 0 And elFin.FlFinV(3) * elFin.FlFinH(3) = 0 Then
                If elFin.FlFinV(3) <> 0 Then
                    ModFluFin(2, mParSup.Lungh, mParInf.U)
                ElseIf elFin.FlFinH(3) <> 0 Then
                    ModFluFin(1, mSolSx.Lungh, mSolDx.U)
                End If
            End If
        End If
        ' dt is the overall drop passed to all four flows, using whichever Ti and Te the chosen
        ' branch left.
        Dim dt As Double = Ti - Te
        ' This runs only when mBsb is at least 1 and exactly one of codes 0 and 1 is 2. For each
        ' Strutt entry equal to 2, mAreaSB is cut from one side and recorded as that side's inside
        ' buried length, valued at mUsb. The cut comes off the window lengths only when zone 1
        ' alone has a vertical window flow and that side's Ufin is positive; otherwise it comes
        ' off the plain lengths.
        If Not (mBsb < 1) Then
            If (cli.Bint(0) = 2 And cli.Bint(1) < 2) Or (cli.Bint(0) < 2 And cli.Bint(1) = 2) Then

                If Strutt(0) = 2 Then
                    If elFin.FlFinV(1) <> 0 And elFin.FlFinV(2) = 0 Then
                        If Ufin2 > 0 Then
                            AiFin2 -= mAreaSB
                            AeFin2 -= mAreaSB
                        Else
                            mAi2 -= mAreaSB
                            mAe2 -= mAreaSB
                        End If
                        ' These assignments overwrite any Aiter/Uter left by the ground checks.
                        ' The outside buried length Aeter is not touched here.
                        Aiter2 = mAreaSB
                        Uter2 = mUsb
                    Else
                        mAi1 -= mAreaSB
                        mAe1 -= mAreaSB
                        Aiter1 = mAreaSB
                        Uter1 = mUsb
                    End If
                End If
                If Strutt(1) = 2 Then
                    If elFin.FlFinV(1) <> 0 And elFin.FlFinV(2) = 0 Then
                        If Ufin1 > 0 Then
                            AiFin1 -= mAreaSB
                            AeFin1 -= mAreaSB
                        Else
                            mAi1 -= mAreaSB
                            mAe1 -= mAreaSB
                        End If
                        Aiter1 = mAreaSB
                        Uter1 = mUsb
                    Else
                        mAi2 -= mAreaSB
                        mAe2 -= mAreaSB
                        Aiter2 = mAreaSB
                        Uter2 = mUsb
                    End If
                End If

            End If
        End If
        ' Inside and outside flows on the same side share U, btr, Uter and Ufin, but each carries
        ' its own flow sum, plain length, buried length and window length.
        mFlInt1 = New ClsFlusso(dt, flI1, mAi1, U1, btr1, Aiter1, Uter1, AiFin1, Ufin1)
        mFlInt2 = New ClsFlusso(dt, flI2, mAi2, U2, btr2, Aiter2, Uter2, AiFin2, Ufin2)
        mFlEst1 = New ClsFlusso(dt, flE1, mAe1, U1, btr1, Aeter1, Uter1, AeFin1, Ufin1)
        mFlEst2 = New ClsFlusso(dt, flE2, mAe2, U2, btr2, Aeter2, Uter2, AeFin2, Ufin2)
    End Sub
    ''' <summary>
    ''' Fills elFin's per-zone coefficients hv and ho. When btipo is 1 it uses the hP* set and
    ''' compares cli.Press; any other value uses the h* set and compares cli.Temper. Code 0 gets the
    ''' outside value for both coefficients. Every other code, including -2, gets the inside
    ''' vertical value for hv and for ho when mBpianta is 1.
    ''' </summary>
    Protected Overrides Sub ScriviH(btipo As Byte)
        If btipo = 1 Then
            For i = 0 To 3
                If cli.Bint(i) = 0 Then
                    elFin.hv(i) = elFin.hPe
                    elFin.ho(i) = elFin.hPe
                Else
                    elFin.hv(i) = elFin.hPiV
                    If mBpianta = 1 Then
                        elFin.ho(i) = elFin.hPiV
                    Else
                        ' Each zone is compared with its opposite, 3 - i (0 with 3, 1 with 2).
                        ' Zones 0 and 1 get Ob when lower, and zones 2 and 3 get Oa when higher.
                        ' Temper(0) 18 with Temper(3) 20 gives ho(0) = hiOb and ho(3) = hiOa.
                        ' Equal values give Oa for zones 0 and 1 but Ob for zones 2 and 3.
                        If i < 2 Then
                            If cli.Press(i) < cli.Press(3 - i) Then
                                elFin.ho(i) = elFin.hPiOb
                            Else

                                elFin.ho(i) = elFin.hPiOa
                            End If
                        Else

                            If cli.Press(i) > cli.Press(3 - i) Then
                                elFin.ho(i) = elFin.hPiOa
                            Else
                                elFin.ho(i) = elFin.hPiOb
                            End If
                        End If
                    End If
                End If
            Next
        Else
            For i = 0 To 3
                If cli.Bint(i) = 0 Then
                    elFin.hv(i) = elFin.he
                    elFin.ho(i) = elFin.he
                Else
                    elFin.hv(i) = elFin.hiV
                    If mBpianta = 1 Then
                        elFin.ho(i) = elFin.hiV
                    Else
                        If i < 2 Then
                            If cli.Temper(i) < cli.Temper(3 - i) Then
                                elFin.ho(i) = elFin.hiOb
                            Else
                                elFin.ho(i) = elFin.hiOa
                            End If
                        Else

                            If cli.Temper(i) > cli.Temper(3 - i) Then
                                elFin.ho(i) = elFin.hiOa
                            Else
                                elFin.ho(i) = elFin.hiOb
                            End If
                        End If
                    End If
                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Walks from one corner of elFin.mappa along one edge until it finds a nonzero cell, and
    ''' stores that cell as the start of the given border. Index 0 goes down the first column from
    ''' (0,0), index 1 goes left along the first row from (0,Ntot), index 2 goes up the last column
    ''' from (Mtot,Ntot), and index 3 goes right along the last row from (Mtot,0). The loops have no
    ''' bound, so an edge that is all zeros runs past the array. An index outside 0 to 3 stores
    ''' (0,0).
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(ByVal index As Integer)
        Dim ii, jj As Integer
        Select Case index
            Case 0
                jj = 0
                ii = 0
                While elFin.mappa(ii, jj) = 0 : ii += 1 : End While
            Case 1
                jj = elFin.Ntot
                ii = 0
                While elFin.mappa(ii, jj) = 0 : jj -= 1 : End While
            Case 2
                jj = elFin.Ntot
                ii = elFin.Mtot
                While elFin.mappa(ii, jj) = 0 : ii -= 1 : End While
            Case 3
                jj = 0
                ii = elFin.Mtot
                While elFin.mappa(ii, jj) = 0 : jj += 1 : End While
        End Select
        elFin.iBordoIni(index) = ii
        elFin.jBordoIni(index) = jj
    End Sub
    ''' <summary>
    ''' Assigns the four components' surface resistances from the zone codes, then recomputes each
    ''' U. Each zone faces two components: zone 0 sets mSolSx.Rsi and mParInf.Rse, zone 1 sets
    ''' mSolDx.Rsi and mParInf.Rsi, zone 2 sets mSolDx.Rse and mParSup.Rsi, and zone 3 sets
    ''' mSolSx.Rse and mParSup.Rse. Any code of 0 or below, including ground, gives elFin.Rse on
    ''' both faces.
    ''' </summary>
    Public Overrides Sub DefRs()
        'Strutture (1,3)
        If cli.Bint(0) <= 0 Then
            mSolSx.Rsi = elFin.Rse
            mParInf.Rse = elFin.Rse
        Else
            ' For an inside zone, the mPar faces always get RsiV. The mSol faces get RsiV when
            ' mBpianta is 1; otherwise they compare the zone with its neighbour across the mSol
            ' component. Rsi faces use a strict greater-than and Rse faces use greater-or-equal,
            ' so with equal temperatures mSolSx.Rsi gets RsiOa while mSolSx.Rse gets RsiOb.
            If mBpianta = 1 Then
                mSolSx.Rsi = elFin.RsiV
            ElseIf cli.Temper(3) > cli.Temper(0) Then
                mSolSx.Rsi = elFin.RsiOb
            Else
                mSolSx.Rsi = elFin.RsiOa
            End If
            mParInf.Rse = elFin.RsiV
        End If
        'Struttura 2
        If cli.Bint(1) <= 0 Then
            mSolDx.Rsi = elFin.Rse
            mParInf.Rsi = elFin.Rse
        Else
            If mBpianta = 1 Then
                mSolDx.Rsi = elFin.RsiV
            ElseIf cli.Temper(2) > cli.Temper(1) Then
                mSolDx.Rsi = elFin.RsiOb
            Else
                mSolDx.Rsi = elFin.RsiOa
            End If
            mParInf.Rsi = elFin.RsiV
        End If
        'Struttura 4
        If cli.Bint(2) <= 0 Then
            mSolDx.Rse = elFin.Rse
            mParSup.Rsi = elFin.Rse
        Else
            If mBpianta = 1 Then
                mSolDx.Rse = elFin.RsiV
            ElseIf cli.Temper(2) >= cli.Temper(1) Then
                mSolDx.Rse = elFin.RsiOb
            Else
                mSolDx.Rse = elFin.RsiOa
            End If
            mParSup.Rsi = elFin.RsiV
        End If
        If cli.Bint(3) <= 0 Then
            mSolSx.Rse = elFin.Rse
            mParSup.Rse = elFin.Rse
        Else
            If mBpianta = 1 Then
                mSolSx.Rse = elFin.RsiV
            ElseIf cli.Temper(3) >= cli.Temper(0) Then
                mSolSx.Rse = elFin.RsiOb
            Else
                mSolSx.Rse = elFin.RsiOa
            End If
            mParSup.Rse = elFin.RsiV
        End If

        ' CalcU runs after every resistance is set, so the U values that CalcPsi later reads
        ' reflect the current codes.
        mParSup.CalcU()
        mParInf.CalcU()
        mSolDx.CalcU()
        mSolSx.CalcU()

    End Sub
    ''' <summary>
    ''' Labels row 2 and writes the rows in the order mSolSx, mParInf, mSolDx, mParSup. It then
    ''' clears the current cell so no row is left selected.
    ''' </summary>
    Public Overrides Sub ScriviComp(ByRef GrdComp As DataGridView, ByRef GrdRT As DataGridView)
        GrdComp.Rows(2).HeaderCell.Value = "Struttura 3"
        ScriviRigaComp(GrdComp, 0, SolSx)
        ScriviRigaComp(GrdComp, 1, ParInf)
        ScriviRigaComp(GrdComp, 2, SolDx)
        ScriviRigaComp(GrdComp, 3, ParSup)
        GrdComp.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' Shows the grid and all four component rows.
    ''' </summary>
    Public Overrides Sub CaricaComp(ByRef GrdComp As DataGridView)
        GrdComp.Visible = True
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = True
        GrdComp.Rows(2).Visible = True
        GrdComp.Rows(3).Visible = True
    End Sub
    ''' <summary>
    ''' Loads a stored case by ID. It reads header fields from the ponti table and the zone data
    ''' through cli.Apri, then the four components' layers and the node grid through ApriMat. It
    ''' then lines up the layer lists with the grid and, for category GF, rewrites the zones and
    ''' layers for ground contact.
    ''' </summary>
    Public Overrides Sub ApriV5(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        Dim cmdcomp As New SQLiteCommand(String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
        Dim rdcomp As SQLiteDataReader
        Dim m As Integer
        Dim n As Integer
        Dim madd As Integer
        Dim nadd As Integer
        Dim madd1 As Integer
        Dim nadd1 As Integer

        ' If the query fails, the method returns without changing any state.
        Try
            rdcomp = cmdcomp.ExecuteReader
        Catch ex As Exception
            Return
        End Try

        Try
        If rdcomp.HasRows Then
            rdcomp.Read()
            Descr = rdcomp("descr").ToString
            m = rdcomp("m")
            n = rdcomp("n")
            ' Each inner Try groups optional columns. The first column that cannot be read stops
            ' the rest of its group, so those values stay 0 or keep their earlier values. For
            ' example, if mAdd1 fails, nAdd and nAdd1 stay 0 even when they are present.
            Try
                madd = rdcomp("mAdd")
                madd1 = rdcomp("mAdd1")
                nadd = rdcomp("nAdd")
                nadd1 = rdcomp("nAdd1")
            Catch ex As Exception

            End Try
            ' The grid size adds the extra rows and columns: m 3, madd 1 and madd1 2 give nodo.M
            ' 6.
            nodo.M = (m + madd + madd1)
            nodo.N = (n + nadd + nadd1)
            cli.Apri(cnn, ID)
            Try
                mPsiInt = rdcomp("PsiInt")
                mPsiEst = rdcomp("PsiEst")

            Catch ex As Exception

            End Try
            Try
                mBcond = rdcomp("bCond")
                mBmuffa = rdcomp("bMuffa")

            Catch ex As Exception

            End Try
            Try
                mBpianta = rdcomp("bPianta")
            Catch ex As Exception

            End Try
            Try

                Rse = rdcomp("Rse")
                RsiV = rdcomp("RsiV")
                RsiOa = rdcomp("RsiOa")
                RsiOb = rdcomp("RsiOb")
            Catch ex As Exception

            End Try

        End If
        Finally
            rdcomp.Close()
            cmdcomp.Dispose()
        End Try
        ' Applies resistances with the codes and values just loaded, before any layers are read.
        DefRs()
        'Leggo le componenti
        ApriMat(cnn, "par", ID)
        ApriMat(cnn, "sol", ID)
        ApriMat(cnn, "par2", ID)
        ApriMat(cnn, "sol2", ID)

        ' Pads the shorter of mParSup and mParInf with empty materials so both have the same
        ' count, then gives mParSup mParInf's thicknesses layer by layer. For example, with 3 and
        ' 1 layers, two blanks are added to mParSup and all three thicknesses are copied.
        If mParSup.materiali.Count < mParInf.materiali.Count Then
            Dim myNum As Integer = mParInf.materiali.Count - mParSup.materiali.Count
            For i = 1 To myNum
                mParSup.materiali.Add(New ClsMateriale)
            Next
        Else
            Dim myNum As Integer = mParSup.materiali.Count - mParInf.materiali.Count
            For i = 1 To myNum
                mParInf.materiali.Add(New ClsMateriale)
            Next
        End If
        For Cont = 0 To mParInf.materiali.Count - 1
            mParSup.materiali.Item(Cont).Spess = mParInf.materiali.Item(Cont).Spess
        Next

        ' Same padding for the two mSol lists, with mSolSx taking mSolDx's thicknesses.
        If mSolSx.materiali.Count < mSolDx.materiali.Count Then
            Dim myNum As Integer = mSolDx.materiali.Count - mSolSx.materiali.Count
            For i = 1 To myNum
                mSolSx.materiali.Add(New ClsMateriale)
            Next
        Else
            Dim myNum As Integer = mSolSx.materiali.Count - mSolDx.materiali.Count
            For i = 1 To myNum
                mSolDx.materiali.Add(New ClsMateriale)
            Next
        End If
        For Cont = 0 To mSolDx.materiali.Count - 1
            mSolSx.materiali.Item(Cont).Spess = mSolDx.materiali.Item(Cont).Spess
        Next

        ' Every grid cell starts as a fresh empty material before ApriMat fills the node data.
        ' Cells the stored data does not set are therefore never left from an earlier load.
        For Cont = 0 To nodo.M - 1
            For Cont2 = 0 To nodo.N - 1
                nodo.mat(Cont)(Cont2) = New ClsMateriale
            Next
        Next
        ApriMat(cnn, "nodo", ID)
        Dim materialeTemp As ClsMateriale
        ' Rows are stored as m base rows, then madd rows, then madd1 rows. The madd1 rows are
        ' inserted at the front of both mSol lists in reverse, so the last stored row becomes
        ' layer 0.
        For Cont = 0 To madd1 - 1
            materialeTemp = New ClsMateriale
            materialeTemp.Spess = nodo.mat(nodo.M - 1 - Cont)(0).Spess
            mSolSx.materiali.Insert(Cont, materialeTemp.Clone)
            mSolDx.materiali.Insert(Cont, materialeTemp.Clone)
        Next
        ' The madd rows, stored right after the m base rows, are appended at the end of both mSol
        ' lists.
        For Cont = 0 To madd - 1
            materialeTemp = New ClsMateriale
            materialeTemp.Spess = nodo.mat(m + Cont)(0).Spess
            mSolSx.materiali.Add(materialeTemp.Clone)
            mSolDx.materiali.Add(materialeTemp.Clone)
        Next
        ' Columns are handled the same way for the two mPar lists: nadd1 columns are inserted at
        ' the front in reverse, and nadd columns are appended.
        For Cont = 0 To nadd1 - 1
            materialeTemp = New ClsMateriale
            materialeTemp.Spess = nodo.mat(0)(nodo.N - 1 - Cont).Spess
            mParInf.materiali.Insert(Cont, materialeTemp.Clone)
            mParSup.materiali.Insert(Cont, materialeTemp.Clone)
        Next
        For Cont = 0 To nadd - 1
            materialeTemp = New ClsMateriale
            materialeTemp.Spess = nodo.mat(0)(n + Cont).Spess
            mParInf.materiali.Add(materialeTemp.Clone)
            mParSup.materiali.Add(materialeTemp.Clone)
        Next
        'Ridimensiono la matrice del nodo
        Dim oldmat(,) As ClsMateriale = New ClsMateriale(nodo.M, nodo.N) {}
        For Cont = 0 To (nodo.M - 1)
            For Cont1 = 0 To (nodo.N - 1)
                oldmat(Cont, Cont1) = nodo.mat(Cont)(Cont1).Clone
            Next
        Next
        ' The trailing madd1 rows and nadd1 columns wrap to the front in reverse, and everything
        ' else shifts by those counts. With M 4 and madd1 1, new row 0 is old row 3 and new rows 1
        ' to 3 are old rows 0 to 2. This matches the layer insertions above.
        For Cont = 0 To madd1 - 1
            For Cont1 = 0 To nadd1 - 1
                nodo.mat(Cont)(Cont1) = oldmat(nodo.M - 1 - Cont, nodo.N - 1 - Cont1).Clone
            Next
            For Cont1 = nadd1 To nodo.N - 1
                nodo.mat(Cont)(Cont1) = oldmat(nodo.M - 1 - Cont, Cont1 - nadd1).Clone
            Next
        Next
        For Cont = madd1 To nodo.M - 1
            For Cont1 = 0 To nadd1 - 1
                nodo.mat(Cont)(Cont1) = oldmat(Cont - madd1, nodo.N - 1 - Cont1).Clone
            Next
            For Cont1 = nadd1 To nodo.N - 1
                nodo.mat(Cont)(Cont1) = oldmat(Cont - madd1, Cont1 - nadd1).Clone
            Next
        Next
        ' Reloads the zone data so the GF remap below starts from the stored entries.
        cli.Apri(cnn, ID)
        ' For GF, zone 0's stored code, temperature and humidity move to zone 3, and zones 0 and 1
        ' are marked as ground before the ground data is loaded.
        If mCat = "GF" Then
            cli.Bint(3) = cli.Bint(0)
            cli.Temper(3) = cli.Temper(0)
            cli.UR(3) = cli.UR(0)
            cli.Bint(0) = -2
            cli.Bint(1) = -2
            Terreno.Apri(cnn, ID)

            ' mSolSx takes the materials of grid column 0, row by row, but keeps mSolDx's
            ' thicknesses.
            For i = 0 To nodo.M - 1
                mSolSx.materiali(i) = nodo.mat(i)(0).Clone
                mSolSx.materiali(i).Spess = mSolDx.materiali(i).Spess
            Next
            DeleteCol(1)
            ' Every mParInf layer becomes a copy of the ground material with mParSup's thickness.
            For i = 0 To nodo.N - 1
                mParInf.materiali(i) = Terreno.Terra.Clone
                mParInf.materiali(i).Spess = mParSup.materiali(i).Spess
            Next
            ' In mSolDx, every layer after the first one with positive Lambda that has a Lambda of
            ' 0 becomes ground material with mSolSx's thickness. Layers up to that first one are
            ' left as they are, and if no layer has positive Lambda nothing changes.
            For i = 0 To nodo.M - 1
                If mSolDx.materiali(i).Lambda > 0 Then
                    For j = i + 1 To nodo.M - 1
                        If mSolDx.materiali(j).Lambda = 0 Then
                            mSolDx.materiali(j) = Terreno.Terra.Clone
                            mSolDx.materiali(j).Spess = mSolSx.materiali(j).Spess
                        End If
                    Next
                    Exit For
                End If
            Next
            CalcLungh()
        End If

        ' A second DefRs makes the resistances and U values follow the reloaded and, for GF,
        ' remapped codes and temperatures.
        DefRs()

    End Sub
#End Region
End Class

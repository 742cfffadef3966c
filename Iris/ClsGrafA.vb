' Draws a four-part layout on a Graphics surface, with colours and shapes chosen by the four
' values in mPonte.cli.Bint (indices 0 to 3). ClsGrafA overrides three drawing steps of ClsGraf:
' labelling the parts, tracing blue and red boundary segments plus orange load lines, and filling
' terrain areas. All three read the same Bint array and the coordinate fields nx, ny, x0, y0,
' sxIni, sxFin, syIni and syFin, none of which are declared here. A Bint of 2 gives red labels and
' selects segment patterns, and -2 gives brown labels and a terrain-coloured rectangle.
Imports it.zenvozo.base

Public Class ClsGrafA
    Inherits ClsGraf
    ''' <summary>
    ''' The ClsPonte goes to the base constructor, and every override reads its cli.Bint values
    ''' through mPonte.
    ''' </summary>
    Public Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub
    ''' <summary>
    ''' Writes the labels 1 to 4, one per Bint index, each offset by half of mScala from a corner:
    ''' index 0 uses nx(0),ny(0), index 1 uses nx(1),ny(0), index 2 uses nx(1),ny(1) and index 3
    ''' uses nx(0),ny(1). For example, mScala 10, nx(0) 100 and ny(0) 200 put label 1 with its
    ''' upper-left corner at (95, 205).
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim h, k As Single
        Using ff As New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            ' Brushes members are shared system brushes, so they are chosen rather than created
            ' and stay outside the Using block.
            Dim Bsp As Brush = Brushes.Black
            For i = 0 To 3
                'bspessore
                Select Case mPonte.cli.Bint(i)
                    Case 0
                        Bsp = Brushes.Blue
                    Case 1
                        Bsp = Brushes.Green
                    Case 2
                        Bsp = Brushes.Red
                    Case -2
                        Bsp = Brushes.Brown
                    Case Else
                        Bsp = Brushes.Black
                End Select
                Select Case i
                    Case 0
                        h = nx(0) - CSng(mScala * 0.5)
                        k = ny(0) + CSng(mScala * 0.5)
                    Case 1
                        h = nx(1) + CSng(mScala * 0.5)
                        k = ny(0) + CSng(mScala * 0.5)
                    Case 2
                        h = nx(1) + CSng(mScala * 0.5)
                        k = ny(1) - CSng(mScala * 0.5)
                    Case 3
                        h = nx(0) - CSng(mScala * 0.5)
                        k = ny(1) - CSng(mScala * 0.5)
                End Select
                g.DrawString((i + 1).ToString, ff, Bsp, h, k)
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Draws two blue and two red segments according to which Bint entries equal exactly 2, then
    ''' four orange lines. The twelve If tests each need every entry to be either equal to 2 or
    ''' below 2, so they exclude each other and at most one block draws. No blue or red line appears
    ''' when no entry is 2, when all four are 2, when exactly entries 0 and 2 are 2, when exactly
    ''' entries 1 and 3 are 2, or when any entry is above 2.
    ''' </summary>
    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        ' CalcSxy runs before any segment is drawn; every branch and the orange lines read the
        ' sxIni, sxFin, syIni and syFin arrays.
        CalcSxy()
        'rettangolo rappresentazione collegamento nodi e ripartizione carichi sulla muratura
        Using redP As New Pen(Color.Red, 2)
            Using bluP As New Pen(Color.Blue, 2)
                ' Only entry 3 is 2: the blue pair runs along syIni(0) and then sxFin(2), and the
                ' red pair runs along syFin(3) and then sxIni(3).
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) = 2 Then
                    g.DrawLine(bluP, sxIni(0), syIni(0), sxFin(2), syIni(0))
                    g.DrawLine(bluP, sxFin(2), syFin(2), sxFin(2), syIni(0))
                    g.DrawLine(redP, sxFin(3), syFin(3), sxIni(3), syFin(3))
                    g.DrawLine(redP, sxIni(3), syIni(3), sxIni(3), syFin(3))
                End If
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) < 2 Then
                    g.DrawLine(bluP, sxIni(3), syIni(3), sxIni(3), syFin(1))
                    g.DrawLine(bluP, sxIni(3), syFin(1), sxFin(1), syFin(1))
                    g.DrawLine(redP, sxFin(2), syFin(2), sxFin(2), syIni(2))
                    g.DrawLine(redP, sxFin(2), syIni(2), sxIni(2), syIni(2))

                End If
                ' Entries 2 and 3 are 2: the blue pair meets at the x midpoint between entries 0
                ' and 1. For example, sxFin(0) 120 and sxIni(1) 180 give 150.
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) = 2 Then
                    g.DrawLine(bluP, sxIni(0), syIni(0), (sxFin(0) + sxIni(1)) / 2, syIni(0))
                    g.DrawLine(bluP, (sxFin(0) + sxIni(1)) / 2, syFin(1), sxFin(1), syFin(1))
                    g.DrawLine(redP, sxFin(3), syFin(3), sxIni(3), syFin(3))
                    g.DrawLine(redP, sxFin(2), syIni(2), sxIni(2), syIni(2))
                End If
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) < 2 Then
                    g.DrawLine(bluP, sxFin(0), syFin(0), sxFin(0), syIni(2))
                    g.DrawLine(bluP, sxFin(0), syIni(2), sxIni(2), syIni(2))
                    g.DrawLine(redP, sxIni(1), syIni(1), sxIni(1), syFin(1))
                    g.DrawLine(redP, sxIni(1), syFin(1), sxFin(1), syFin(1))
                End If

                ' Entries 1 and 2 are 2: the blue pair meets at the y midpoint of syIni(0) and
                ' syFin(3).
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) < 2 Then
                    g.DrawLine(bluP, sxFin(0), syFin(0), sxFin(0), (syIni(0) + syFin(3)) / 2)
                    g.DrawLine(bluP, sxIni(3), (syIni(0) + syFin(3)) / 2, sxIni(3), syIni(3))
                    g.DrawLine(redP, sxFin(2), syFin(2), sxFin(2), syIni(2))
                    g.DrawLine(redP, sxIni(1), syFin(1), sxIni(1), syIni(1))

                End If
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) = 2 Then
                    g.DrawLine(bluP, sxIni(0), syIni(0), sxFin(0), syIni(0))
                    g.DrawLine(bluP, sxFin(0), syIni(0), sxFin(0), syFin(0))
                    g.DrawLine(redP, sxFin(3), syFin(3), sxIni(1), syFin(3))
                    g.DrawLine(redP, sxIni(1), syFin(3), sxIni(1), syIni(1))

                End If
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) < 2 Then
                    g.DrawLine(redP, sxIni(0), syIni(0), sxFin(0), syIni(0))
                    g.DrawLine(redP, sxFin(0), syIni(0), sxFin(0), syFin(0))
                    g.DrawLine(bluP, sxFin(3), syFin(3), sxIni(1), syFin(3))
                    g.DrawLine(bluP, sxIni(1), syFin(3), sxIni(1), syIni(1))
                End If
                ' Entries 0 and 3 are 2: the blue pair meets at the y midpoint of syFin(1) and
                ' syIni(2).
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) = 2 Then
                    g.DrawLine(bluP, sxIni(1), syIni(1), sxIni(1), (syFin(1) + syIni(2)) / 2)
                    g.DrawLine(bluP, sxFin(2), (syFin(1) + syIni(2)) / 2, sxFin(2), syFin(2))
                    g.DrawLine(redP, sxIni(3), syIni(3), sxIni(3), syFin(3))
                    g.DrawLine(redP, sxFin(0), syIni(0), sxFin(0), syFin(0))
                End If
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) = 2 Then
                    g.DrawLine(redP, sxFin(0), syIni(2), sxIni(2), syIni(2))
                    g.DrawLine(redP, sxFin(0), syIni(2), sxFin(0), syFin(0))
                    g.DrawLine(bluP, sxIni(1), syFin(1), sxFin(1), syFin(1))
                    g.DrawLine(bluP, sxIni(1), syFin(1), sxIni(1), syIni(1))
                End If
                ' Entries 0 and 1 are 2: the blue pair meets at the x midpoint of sxFin(2) and
                ' sxIni(3).
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) < 2 Then
                    g.DrawLine(bluP, sxFin(3), syFin(3), (sxFin(2) + sxIni(3)) / 2, syFin(3))
                    g.DrawLine(bluP, (sxFin(2) + sxIni(3)) / 2, syIni(2), sxIni(2), syIni(2))
                    g.DrawLine(redP, sxIni(0), syIni(0), sxFin(0), syIni(0))
                    g.DrawLine(redP, sxIni(1), syFin(1), sxFin(1), syFin(1))
                End If
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) = 2 Then
                    g.DrawLine(redP, sxIni(3), syIni(3), sxIni(3), syFin(1))
                    g.DrawLine(redP, sxIni(3), syFin(1), sxFin(1), syFin(1))

                    g.DrawLine(bluP, sxFin(2), syFin(2), sxFin(2), syIni(2))
                    g.DrawLine(bluP, sxFin(2), syIni(2), sxIni(2), syIni(2))
                End If
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) < 2 Then
                    g.DrawLine(redP, sxIni(0), syIni(0), sxFin(2), syIni(0))
                    g.DrawLine(redP, sxFin(2), syFin(2), sxFin(2), syIni(0))

                    g.DrawLine(bluP, sxFin(3), syFin(3), sxIni(3), syFin(3))
                    g.DrawLine(bluP, sxIni(3), syIni(3), sxIni(3), syFin(3))
                End If
            End Using
        End Using
        'carichi esterni sistema locale senso positivo in alto e a destra
        Using PL As New Pen(Color.Orange, 2)
            ' The orange lines lie at x0, y0, x0 + wPix and y0 - hPix, and each spans the gap
            ' between the s-coordinates of two neighbouring entries. For example, the x0 line runs
            ' from syFin(3) to syIni(0).
            g.DrawLine(PL, x0, syFin(3), x0, syIni(0))
            g.DrawLine(PL, sxFin(0), y0, sxIni(1), y0)
            g.DrawLine(PL, x0 + wPix, syIni(2), x0 + wPix, syFin(1))
            g.DrawLine(PL, sxIni(3), y0 - hPix, sxFin(2), y0 - hPix)

        End Using
    End Sub

    ''' <summary>
    ''' Fills a terrain-coloured rectangle for each Bint entry equal to -2, the same value that
    ''' gives that entry a brown label in ScriviNumAmb. Entries 0 and 3 span x0 to nx(0), and
    ''' entries 1 and 2 span nx(1) to nx(2). Entries 0 and 1 span ny(0) to y0, and entries 2 and 3
    ''' span ny(2) to ny(1).
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
        Dim px, py, pw, ph As Single
        Using SBT As New SolidBrush(ZenvozoGraf.Colore("TRN"))
            For i = 0 To 3
                If mPonte.cli.Bint(i) = -2 Then
                    Select Case i
                        Case 0
                            px = x0
                            py = ny(0)
                            pw = nx(0) - x0
                            ph = y0 - ny(0)
                        Case 1
                            px = nx(1)
                            py = ny(0)
                            pw = nx(2) - nx(1)
                            ph = y0 - ny(0)
                        Case 2
                            px = nx(1)
                            py = ny(2)
                            pw = nx(2) - nx(1)
                            ph = ny(1) - ny(2)
                        Case 3
                            px = x0
                            py = ny(2)
                            pw = nx(0) - x0
                            ph = ny(1) - ny(2)
                    End Select
                    ' Width and height are coordinate differences. For example, x0 50 and nx(0)
                    ' 150 give entry 0 a width of 100.
                    g.FillRectangle(SBT, px, py, pw, ph)
                End If
            Next

        End Using
    End Sub

End Class

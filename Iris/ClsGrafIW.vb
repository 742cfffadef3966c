' Draws a second diagram layout through the same four ClsGraf overrides as ClsGrafB, reading
' mPonte and the base-class geometry, with DisegnaEstInt calling CalcSxy before it uses the
' segment ends. Lines and labels fall elsewhere: some lines break at the mid column between nx(0)
' and nx(1), and the terrain rectangles for codes 0 and 2 cover other areas. No ParSup number is
' written when Cat starts with "IW".
Imports it.zenvozo.base

Public Class ClsGrafIW : Inherits ClsGraf

    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        CalcSxy()

        ' At most one of the six If blocks runs, since each tests a different mix of Bint(0..2)
        ' being 2 or below 2. All below 2, all 2, or any code above 2 leaves only the orange
        ' lines.
        Using pEst As New Pen(Color.Red, 2) : Using pInt As New Pen(Color.Blue, 2)

                ' Pattern <2, <2, 2: the red line splits at column (nx(0) + nx(1)) / 2, with one
                ' piece on row syFin(3) and one on row syIni(2); nx(0) = 40 and nx(1) = 120 split
                ' it at x = 80. The blue lines span segment 0 on row syIni(0) and segment 1 on row
                ' syFin(1).
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
                    g.DrawLine(pEst, sxFin(3), syFin(3), (nx(0) + nx(1)) / 2, syFin(3)) ' lembo estradosso
                    g.DrawLine(pEst, (nx(0) + nx(1)) / 2, syIni(2), sxIni(2), syIni(2))
                    g.DrawLine(pInt, sxIni(0), syIni(0), sxFin(0), syIni(0)) ' lembo intradosso
                    g.DrawLine(pInt, sxIni(1), syFin(1), sxFin(1), syFin(1))
                End If
                ' Pattern <2, 2, <2: a blue L runs from the end of segment 0 to row syIni(2) and
                ' back to sxIni(2), and a red L runs from the start of segment 1 to row syFin(1)
                ' and on to sxFin(1).
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
                    g.DrawLine(pInt, sxFin(0), syFin(0), sxFin(0), syIni(2))
                    g.DrawLine(pInt, sxIni(2), syIni(2), sxFin(0), syIni(2))
                    g.DrawLine(pEst, sxIni(1), syIni(1), sxIni(1), syFin(1))
                    g.DrawLine(pEst, sxIni(1), syFin(1), sxFin(1), syFin(1))
                End If
                ' Pattern <2, 2, 2: the blue L goes along row syIni(0), then along column sxFin(0)
                ' to syFin(0). The red L goes along row syFin(3) to column sxIni(1), then to
                ' syIni(1).
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 Then
                    ' lembo intradosso
                    g.DrawLine(pInt, sxIni(0), syIni(0), sxFin(0), syIni(0))
                    g.DrawLine(pInt, sxFin(0), syIni(0), sxFin(0), syFin(0))
                    ' lembo estradosso
                    g.DrawLine(pEst, sxFin(3), syFin(3), sxIni(1), syFin(3))
                    g.DrawLine(pEst, sxIni(1), syFin(3), sxIni(1), syIni(1))
                End If
                ' This block and the next two repeat earlier lines with red and blue exchanged: 2,
                ' <2, <2 matches <2, 2, 2, then 2, <2, 2 matches <2, 2, <2, and 2, 2, <2 matches
                ' <2, <2, 2.
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 Then
                    g.DrawLine(pEst, sxIni(0), syIni(0), sxFin(0), syIni(0))
                    g.DrawLine(pEst, sxFin(0), syIni(0), sxFin(0), syFin(0))
                    g.DrawLine(pInt, sxFin(3), syFin(3), sxIni(1), syFin(3))
                    g.DrawLine(pInt, sxIni(1), syFin(3), sxIni(1), syIni(1))
                End If
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
                    g.DrawLine(pEst, sxFin(0), syFin(0), sxFin(0), syIni(2))
                    g.DrawLine(pEst, sxIni(2), syIni(2), sxFin(0), syIni(2))
                    g.DrawLine(pInt, sxIni(1), syIni(1), sxIni(1), syFin(1))
                    g.DrawLine(pInt, sxIni(1), syFin(1), sxFin(1), syFin(1))
                End If
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
                    g.DrawLine(pInt, sxFin(3), syFin(3), (nx(0) + nx(1)) / 2, syFin(3))
                    g.DrawLine(pInt, (nx(0) + nx(1)) / 2, syIni(2), sxIni(2), syIni(2))
                    g.DrawLine(pEst, sxIni(0), syIni(0), sxFin(0), syIni(0))
                    g.DrawLine(pEst, sxIni(1), syFin(1), sxFin(1), syFin(1))
                End If
            End Using
        End Using
        ' The orange joins are drawn whatever the codes: end of segment 3 to start of 0, end of 0
        ' to start of 1, and start of 2 to end of 1.
        Using pTub As New Pen(Color.Orange, 2)
            g.DrawLine(pTub, sxFin(3), syFin(3), sxIni(0), syIni(0))
            g.DrawLine(pTub, sxFin(0), syFin(0), sxIni(1), syIni(1))
            g.DrawLine(pTub, sxIni(2), syIni(2), sxFin(1), syFin(1))
        End Using
    End Sub

    ''' <summary>
    ''' Label colours follow Bint(0..2) as in ClsGrafB (blue, green, red, brown, else black, reset
    ''' on each pass), but the labels are placed differently.
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)
        Using mFont As Font = New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            Dim pBrush As Brush = Brushes.Black
            Dim X, Y As Single
            For K As Integer = 0 To 2
                Select Case mPonte.cli.Bint(K)
                    Case 0
                        pBrush = Brushes.Blue
                    Case 1
                        pBrush = Brushes.Green
                    Case 2
                        pBrush = Brushes.Red
                    Case -2
                        pBrush = Brushes.Brown
                    Case Else
                        pBrush = Brushes.Black
                End Select
                Select Case K
                    Case 0
                        ' Label 1 is offset half mScala right of x0 and above y0 and is not
                        ' clamped. With mScala = 40 it lands at (x0 + 20, y0 - 20).
                        X = x0 + CSng(mScala * 0.5R)
                        Y = y0 - CSng(mScala * 0.5R)
                    Case 1
                        X = x0 + wPix - CSng(mScala * 0.5R)
                        Y = y0 - CSng(mScala * 0.5R)
                    Case 2
                        ' Label 3 takes the spot that ClsGrafB uses for the ParSup number: 10 left
                        ' of the nx(0)/nx(1) midpoint and 30 above y0 - hPix.
                        X = (nx(0) + nx(1)) / 2 - 10
                        Y = y0 - hPix - 30
                End Select
                g.DrawString((K + 1).ToString, mFont, pBrush, X, Y)
            Next
        End Using
    End Sub

    Public Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub

    ''' <summary>
    ''' This also reads Bint(3). Case 0 covers x0 to nx(0) from row ny(0) to y0, and case 2 widens
    ''' to x0 through nx(2) between ny(2) and ny(1).
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
        Dim X, Y, W, H As Single
        Using sBrush As SolidBrush = New SolidBrush(ZenvozoGraf.Colore("TRN"))
            For I As Integer = 0 To 3
                If mPonte.cli.Bint(I) = -2 Then
                    Select Case I
                        Case 0
                            X = x0 : Y = ny(0) : W = nx(0) - x0 : H = y0 - ny(0)
                        Case 1
                            X = nx(1) : Y = ny(0) : W = nx(2) - nx(1) : H = y0 - ny(0)
                        Case 2
                            X = x0 : Y = ny(2) : W = nx(2) - x0 : H = ny(1) - ny(2)
                        Case Else ' 3 no terreno su entrambi i lati
                    End Select
                    g.FillRectangle(sBrush, X, Y, W, H)
                End If
            Next
        End Using


    End Sub

    Protected Overrides Sub ScriviNumStrutt(ByRef g As Graphics)
        Dim pBrush As Brush = Brushes.Black
        Dim X, Y As Single
        Using mFnt As Font = New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
            Dim iSup As Integer = 0
            If mPonte.SolSx.Lungh > 0 Then
                ' solo se c'è claustra . sorprendente risultato !!
                iSup = iSup + 1
                X = x0 - 20
                Y = (ny(0) + ny(1)) / 2.0F - 20
                g.DrawString(iSup.ToString, mFnt, pBrush, X, Y)
            End If
            If mPonte.ParInf.Lungh > 0 Then
                iSup = iSup + 1
                X = (nx(0) + nx(1)) / 2 - 10
                Y = y0
                g.DrawString(iSup.ToString, mFnt, pBrush, X, Y)
            End If

            If mPonte.SolDx.Lungh > 0 Then
                iSup = iSup + 1
                X = x0 + wPix
                Y = (ny(0) + ny(1)) / 2.0F - 20
                g.DrawString(iSup.ToString, mFnt, pBrush, X, Y)
            End If

            If mPonte.ParSup.Lungh > 0 Then
                ' Cat matching "IW*" means it starts with IW, and ParSup is then skipped. Because
                ' ParSup is numbered last, this shifts no other number, so Cat "IW1" with all
                ' members present shows only 1, 2 and 3.
                If Not (mPonte.Cat Like "IW*") Then
                    'c'è un muro ma non è IW
                    iSup = iSup + 1
                    X = (nx(0) + nx(1)) / 2 - 10
                    Y = y0 - hPix - 30
                    g.DrawString(iSup.ToString, mFnt, pBrush, X, Y)
                End If
            End If
        End Using

    End Sub
End Class

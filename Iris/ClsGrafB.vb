' Draws one diagram layout on a Graphics surface by overriding four ClsGraf hooks, all reading
' mPonte and the base-class geometry (x0, y0, wPix, hPix, mScala, nx, ny). DisegnaEstInt calls
' CalcSxy first, since its lines use the sxIni, syIni, sxFin and syFin segment ends. Bint codes 0
' to 2 decide which lines are red or blue and the colour of each label. A code of -2 fills a
' terrain rectangle, and ScriviNumStrutt numbers only the members whose Lungh is positive.
Imports it.zenvozo.base

Public Class ClsGrafB : Inherits ClsGraf

    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        CalcSxy()
        ' The six If blocks test mutually exclusive mixes of Bint(0..2) being 2 or below 2, so at
        ' most one of them runs. All below 2, all equal to 2, or any code above 2 draws no red or
        ' blue line.
        Using pEst As New Pen(Color.Red, 2) : Using pInt As New Pen(Color.Blue, 2)

                ' Pattern <2, <2, 2: a blue L runs from the start of segment 3 to row syFin(1) and
                ' across to sxFin(1), and a red L runs from the end of segment 2 to row syIni(2)
                ' and back to sxIni(2).
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
                    ' sinistro intradosso, destro estradosso
                    g.DrawLine(pInt, sxIni(3), syIni(3), sxIni(3), syFin(1))
                    g.DrawLine(pInt, sxIni(3), syFin(1), sxFin(1), syFin(1))
                    g.DrawLine(pEst, sxFin(2), syFin(2), sxFin(2), syIni(2))
                    g.DrawLine(pEst, sxFin(2), syIni(2), sxIni(2), syIni(2))
                End If
                ' Pattern <2, 2, <2: a blue L hangs from the end of segment 0 to row syIni(2), and
                ' a red L runs from the start of segment 1 to row syFin(1).
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
                    ' sinistro estradosso, destro intradosso
                    g.DrawLine(pInt, sxFin(0), syFin(0), sxFin(0), syIni(2))
                    g.DrawLine(pInt, sxFin(0), syIni(2), sxIni(2), syIni(2))
                    g.DrawLine(pEst, sxIni(1), syIni(1), sxIni(1), syFin(1))
                    g.DrawLine(pEst, sxIni(1), syFin(1), sxFin(1), syFin(1))
                End If
                ' Pattern <2, 2, 2: the blue verticals stop at row syIni(2) if FlEst2.Psi is 0,
                ' else at syFin(1) if FlEst1.Psi is 0, else midway between them. FlEst2 is tested
                ' first, so it wins when both are 0.
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 Then
                    ' sinistro intradosso
                    If mPonte.FlEst2.Psi = 0 Then
                        g.DrawLine(pInt, sxIni(3), syIni(3), sxIni(3), syIni(2))
                        g.DrawLine(pInt, sxFin(0), syFin(0), sxFin(0), syIni(2))
                    Else
                        If mPonte.FlEst1.Psi = 0 Then
                            g.DrawLine(pInt, sxIni(3), syIni(3), sxIni(3), syFin(1))
                            g.DrawLine(pInt, sxFin(0), syFin(0), sxFin(0), syFin(1))
                        Else ' flangia intermedia
                            ' For example, syFin(1) = 100 and syIni(2) = 60 end both lines at row
                            ' (100 + 60) / 2 = 80.
                            g.DrawLine(pInt, sxIni(3), syIni(3), sxIni(3), (syFin(1) + syIni(2)) / 2)
                            g.DrawLine(pInt, sxFin(0), syFin(0), sxFin(0), (syFin(1) + syIni(2)) / 2)
                        End If
                    End If
                    ' destro estradosso
                    g.DrawLine(pEst, sxFin(2), syFin(2), sxFin(2), syIni(2))
                    g.DrawLine(pEst, sxIni(1), syFin(1), sxIni(1), syIni(1))
                End If
                ' This mirrors the previous block with the colours swapped, but FlInt1 is tested
                ' before FlInt2, so when both Psi are 0 the lines stop at syFin(1).
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 Then
                    ' sinistro estradosso
                    If mPonte.FlInt1.Psi = 0 Then
                        g.DrawLine(pEst, sxIni(3), syIni(3), sxIni(3), syFin(1))
                        g.DrawLine(pEst, sxFin(0), syFin(0), sxFin(0), syFin(1))
                    Else
                        If mPonte.FlInt2.Psi = 0 Then
                            g.DrawLine(pEst, sxIni(3), syIni(3), sxIni(3), syIni(2))
                            g.DrawLine(pEst, sxFin(0), syFin(0), sxFin(0), syIni(2))
                        Else ' flangia intermedia
                            g.DrawLine(pEst, sxIni(3), syIni(3), sxIni(3), (syFin(1) + syIni(2)) / 2)
                            g.DrawLine(pEst, sxFin(0), syFin(0), sxFin(0), (syFin(1) + syIni(2)) / 2)
                        End If
                    End If
                    ' destra intradosso
                    g.DrawLine(pInt, sxFin(2), syFin(2), sxFin(2), syIni(2))
                    g.DrawLine(pInt, sxIni(1), syFin(1), sxIni(1), syIni(1))
                End If
                ' Patterns 2, <2, 2 and 2, 2, <2 draw the Ls of patterns <2, 2, <2 and <2, <2, 2
                ' with red and blue exchanged.
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
                    ' sinistro estradosso, destro intradosso
                    g.DrawLine(pEst, sxFin(0), syFin(0), sxFin(0), syIni(2))
                    g.DrawLine(pEst, sxFin(0), syIni(2), sxIni(2), syIni(2))
                    g.DrawLine(pInt, sxIni(1), syIni(1), sxIni(1), syFin(1))
                    g.DrawLine(pInt, sxIni(1), syFin(1), sxFin(1), syFin(1))

                End If
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
                    g.DrawLine(pEst, sxIni(3), syIni(3), sxIni(3), syFin(1))
                    g.DrawLine(pEst, sxIni(3), syFin(1), sxFin(1), syFin(1))
                    g.DrawLine(pInt, sxFin(2), syFin(2), sxFin(2), syIni(2))
                    g.DrawLine(pInt, sxFin(2), syIni(2), sxIni(2), syIni(2))

                End If
            End Using
        End Using
        ' The orange joins are drawn for every code mix: start of segment 3 to end of 2, end of 1
        ' to start of 2, and end of 0 to start of 1.
        Using pTub As New Pen(Color.Orange, 2)
            g.DrawLine(pTub, sxIni(3), syIni(3), sxFin(2), syFin(2))
            g.DrawLine(pTub, sxFin(1), syFin(1), sxIni(2), syIni(2))
            g.DrawLine(pTub, sxFin(0), syFin(0), sxIni(1), syIni(1))

        End Using
    End Sub

    ''' <summary>
    ''' Each pass resets pBrush, so codes 0, 1, 2 and -2 give blue, green, red and brown, any other
    ''' code gives black, and no colour carries over between labels.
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
                        ' Label 1 sits 20 left of x0, clamped to 0, and 20 above the mean of ny(0)
                        ' and ny(1). For example, ny(0) = 200 and ny(1) = 100 give Y = 130.
                        X = x0 - 20
                        If X < 0 Then X = 0
                        Y = (ny(0) + ny(1)) / 2.0F - 20
                    Case 1
                        ' With mScala = 40, labels 2 and 3 both go to x0 + wPix - 20, at rows y0 -
                        ' 20 and y0 - hPix + 20.
                        X = x0 + wPix - CSng(mScala * 0.5R)
                        Y = y0 - CSng(mScala * 0.5R)
                    Case 2
                        X = x0 + wPix - CSng(mScala * 0.5R)
                        Y = y0 - hPix + CSng(mScala * 0.5R)
                End Select
                g.DrawString((K + 1).ToString, mFont, pBrush, X, Y)
            Next
        End Using
    End Sub

    Public Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub

    ''' <summary>
    ''' The loop reads Bint(3), so Bint needs at least four entries. Each code of -2 fills one
    ''' rectangle.
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
        Dim X, Y, W, H As Single
        Using sBrush As SolidBrush = New SolidBrush(ZenvozoGraf.Colore("TRN"))
            For I As Integer = 0 To 3
                If mPonte.cli.Bint(I) = -2 Then
                    Select Case I
                        Case 0
                            ' For example, x0 = 10, nx(0) = 50, ny(2) = 80 and y0 = 300 give a 40
                            ' by 220 rectangle.
                            X = x0 : Y = ny(2) : W = nx(0) - x0 : H = y0 - ny(2)
                        Case 1
                            X = nx(1) : Y = ny(0) : W = nx(2) - nx(1) : H = y0 - ny(0)
                        Case 2
                            X = nx(1) : Y = ny(2) : W = nx(2) - nx(1) : H = ny(1) - ny(2)
                        Case Else ' 3 no terreno su entrambi i lati
                    End Select
                    g.FillRectangle(sBrush, X, Y, W, H)
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' iSup numbers the present members in the fixed order SolSx, ParInf, SolDx, ParSup, leaving no
    ''' gaps for absent ones.
    ''' </summary>
    Protected Overrides Sub ScriviNumStrutt(ByRef g As Graphics)
        Dim pBrush As Brush = Brushes.Black
        Dim X, Y As Single
        Using mFnt As Font = New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
            Dim iSup As Integer = 0
            ' A Cat of "B" fails both tests, so SolSx is skipped. With all members present,
            ' ParInf, SolDx and ParSup then read 1, 2 and 3.
            If mPonte.SolSx.Lungh > 0 Then
                ' solo se c'è claustra . sorprendente risultato !!
                If mPonte.Cat <> "B" Or mPonte.Cat Like "*F" Then
                    'c'è una parete fissa
                    iSup = iSup + 1
                    X = x0 - 20
                    Y = (ny(0) + ny(1)) / 2.0F - 20
                    g.DrawString(iSup.ToString, mFnt, pBrush, X, Y)
                End If
            End If
            If mPonte.ParInf.Lungh > 0 Then
                iSup = iSup + 1
                X = (nx(0) + nx(1)) / 2.0F - 10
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
                iSup = iSup + 1
                X = (nx(0) + nx(1)) / 2.0F - 10
                Y = y0 - hPix - 30
                g.DrawString(iSup.ToString, mFnt, pBrush, X, Y)
            End If
        End Using

    End Sub

End Class

''' <summary>
''' Draws a two-sided layout. After CalcSxy, DisegnaEstInt draws an L for each of Bint(0) and
''' Bint(1), red when the code is 2 and blue otherwise, then two orange joins. ScriviNumAmb writes
''' labels 1 and 2 on row y0 - mScala / 2, and no terrain is drawn.
''' </summary>
Public Class ClsGrafR : Inherits ClsGraf

    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        CalcSxy()

        Using pEst As New Pen(Color.Red, 2) : Using pInt As New Pen(Color.Blue, 2)

                ' Side 1's L runs along row syIni(2) from the start of segment 2 to column
                ' sxFin(0), then along that column to syFin(0). Side 2's L runs down column
                ' sxIni(1) to syFin(1), then across to sxFin(1).
                If mPonte.cli.Bint(0) = 2 Then g.DrawLine(pEst, sxIni(2), syIni(2), sxFin(0), syIni(2)) Else g.DrawLine(pInt, sxIni(2), syIni(2), sxFin(0), syIni(2))
                If mPonte.cli.Bint(0) = 2 Then g.DrawLine(pEst, sxFin(0), syIni(2), sxFin(0), syFin(0)) Else g.DrawLine(pInt, sxFin(0), syIni(2), sxFin(0), syFin(0))
                If mPonte.cli.Bint(1) = 2 Then g.DrawLine(pEst, sxIni(1), syIni(1), sxIni(1), syFin(1)) Else g.DrawLine(pInt, sxIni(1), syIni(1), sxIni(1), syFin(1))
                If mPonte.cli.Bint(1) = 2 Then g.DrawLine(pEst, sxIni(1), syFin(1), sxFin(1), syFin(1)) Else g.DrawLine(pInt, sxIni(1), syFin(1), sxFin(1), syFin(1))

            End Using
        End Using
        Using pTub As New Pen(Color.Orange, 2)
            ' The orange joins are drawn for any codes: end of segment 0 to start of 1, and start
            ' of 2 to end of 1.
            g.DrawLine(pTub, sxFin(0), syFin(0), sxIni(1), syIni(1))
            g.DrawLine(pTub, sxIni(2), syIni(2), sxFin(1), syFin(1))
        End Using
    End Sub


    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)
        Using mFont As Font = New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            Dim pBrush As Brush = Brushes.Black
            Dim X, Y As Single
            ' Label 1 is 20 left of x0, clamped to 0. Both labels sit half mScala above y0, which
            ' is 20 pixels with mScala = 40.
            X = x0 - 20
            If X < 0 Then X = 0
            Y = y0 - CSng(mScala * 0.5R)

            ' Codes outside 0, 1 and 2 keep the previous brush: black for label 1, and label 1's
            ' colour for label 2.
            Select Case mPonte.cli.Bint(0)
                Case 0
                    pBrush = Brushes.Blue
                Case 1
                    pBrush = Brushes.Green
                Case 2
                    pBrush = Brushes.Red
            End Select
            g.DrawString("1", mFont, pBrush, X, Y)
            X = x0 + wPix - CSng(mScala * 0.5R)
            Y = y0 - CSng(mScala * 0.5R)

            Select Case mPonte.cli.Bint(1)
                Case 0
                    pBrush = Brushes.Blue
                Case 1
                    pBrush = Brushes.Green
                Case 2
                    pBrush = Brushes.Red
            End Select
            g.DrawString("2", mFont, pBrush, X, Y)
        End Using
    End Sub

    Public Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub

    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
       
    End Sub

End Class

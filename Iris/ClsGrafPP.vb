''' <summary>
''' Draws a two-sided layout. After CalcSxy, each side gets an L of two lines, blue when its Bint
''' code is 0 and red for any other value, followed by two orange joins. ScriviNumAmb writes labels
''' 1 and 2 on row y0 - hPix + mScala / 2, and no terrain is drawn.
''' </summary>
Public Class ClsGrafPP : Inherits ClsGraf

    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        CalcSxy()

        Using pEst As New Pen(Color.Red, 2) : Using pInt As New Pen(Color.Blue, 2)
                Dim pax As Pen
                ' The test here is Bint = 0, so codes 1, 2 and -2 all draw red.
                If mPonte.cli.Bint(0) = 0 Then pax = pInt Else pax = pEst
                ' sinistra
                g.DrawLine(pax, sxIni(3), syIni(3), sxIni(3), syFin(1))
                ' The left L runs from the start of segment 3 along its column to row syFin(1),
                ' then across to sxFin(1). The right L runs along row syIni(2) to sxFin(2), then
                ' up or down that column to syFin(2).
                g.DrawLine(pax, sxIni(3), syFin(1), sxFin(1), syFin(1))
                If mPonte.cli.Bint(1) = 0 Then pax = pInt Else pax = pEst
                ' destra
                g.DrawLine(pax, sxIni(2), syIni(2), sxFin(2), syIni(2))
                g.DrawLine(pax, sxFin(2), syIni(2), sxFin(2), syFin(2))
                ' orango
                Dim pTub As New Pen(Color.Orange, 2)
                g.DrawLine(pTub, sxIni(3), syIni(3), sxFin(2), syFin(2))
                g.DrawLine(pTub, sxIni(2), syIni(2), sxFin(1), syFin(1))
                pTub.Dispose()
                pax.Dispose()
            End Using
        End Using


    End Sub

    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)
        Dim X, Y As Single
        Using mFont As Font = New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            Dim pBrush As Brush = Brushes.Black
            ' Label 1 sits 20 left of x0, clamped to 0, and label 2 sits half mScala inside x0 +
            ' wPix. A code outside 0, 1 and 2 keeps the brush of the previous label, which is
            ' black for the first.
            For K As Integer = 0 To 1
                Select Case mPonte.cli.Bint(K)
                    Case 0
                        pBrush = Brushes.Blue
                    Case 1
                        pBrush = Brushes.Green
                    Case 2
                        pBrush = Brushes.Red
                End Select
                Select Case K
                    Case 0 ' sinistra
                        X = x0 - 20
                        If X < 0 Then X = 0
                        Y = y0 - hPix + CSng(mScala * 0.5R)
                    Case 1 ' destra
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

    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
    End Sub

End Class

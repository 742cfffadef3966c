''' <summary>
''' Draws the mPonte data from two Bint values. DisegnaEstInt calls CalcSxy, colors two L-shaped
''' paths from Bint(0) and Bint(1), and joins them with two orange segments. ScriviNumAmb writes
''' labels 1 and 2 half an mScala below the y0 - hPix line, at the left and right. DisegnaTerreno
''' draws nothing.
''' </summary>
Public Class ClsGrafPP : Inherits ClsGraf

    Protected Overrides Sub DisegnaEstInt(ByRef g As System.Drawing.Graphics)
        Dim RedPen As Pen
        Dim BluePen As Pen
        Dim MyPen As Pen
        Call CalcSxy()
        RedPen = New Pen(Color.Red, 2.0)
        BluePen = New Pen(Color.Blue, 2.0)
        ' Here the test is against 0: a Bint of 0 gives blue, and every other value, including 1
        ' and 2, gives red.
        If mPonte.cli.Bint(0) = 0 Then
            MyPen = BluePen
        Else
            MyPen = RedPen
        End If
        g.DrawLine(MyPen, sxIni(3), syIni(3), sxIni(3), syFin(1))
        g.DrawLine(MyPen, sxIni(3), syFin(1), sxFin(1), syFin(1))
        If mPonte.cli.Bint(1) = 0 Then
            MyPen = BluePen
        Else
            MyPen = RedPen
        End If

        g.DrawLine(MyPen, sxIni(2), syIni(2), sxFin(2), syIni(2))
        g.DrawLine(MyPen, sxFin(2), syIni(2), sxFin(2), syFin(2))
        Dim OrangePen As Pen
        OrangePen = New Pen(Color.Orange, 2.0)
        g.DrawLine(OrangePen, sxIni(3), syIni(3), sxFin(2), syFin(2))
        g.DrawLine(OrangePen, sxIni(2), syIni(2), sxFin(1), syFin(1))
        ' MyPen only ever refers to RedPen or BluePen, so disposing those two also covers it.
        OrangePen.Dispose()
        RedPen.Dispose()
        BluePen.Dispose()
    End Sub
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim MyFont As New System.Drawing.Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim MyBrush As Brush = Brushes.Black
        Dim xp, yp As Single
        For n = 0 To 1
            ' With no Case Else, a value outside 0, 1 and 2 keeps the previous brush: black for
            ' label 1, and label 1's brush for label 2.
            Select Case mPonte.cli.Bint(n)
                Case 0
                    MyBrush = Brushes.Blue
                Case 1
                    MyBrush = Brushes.Green
                Case 2
                    MyBrush = Brushes.Red
            End Select

            Select Case n
                Case 0
                    xp = x0 - 20
                    ' Clamps label 1 to x = 0 when x0 is less than 20.
                    If xp < 0 Then xp = 0
                    yp = y0 - hPix + mScala * 0.5
                Case 1
                    xp = x0 + wPix - mScala * 0.5
                    yp = y0 - hPix + mScala * 0.5
            End Select
            g.DrawString((n + 1).ToString, MyFont, MyBrush, xp, yp)
        Next
        MyFont.Dispose()
    End Sub
    Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
    End Sub
End Class

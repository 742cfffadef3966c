''' <summary>
''' Draws the mPonte data from two Bint values. DisegnaEstInt calls CalcSxy and draws two L-shaped
''' paths, each red when its Bint(0) or Bint(1) is 2 and blue otherwise. It then draws two orange
''' segments joining them. ScriviNumAmb writes labels 1 and 2 half an mScala above y0, near the left
''' and right edges, and DisegnaTerreno draws nothing.
''' </summary>
Public Class ClsGrafR : Inherits ClsGraf

    Protected Overrides Sub DisegnaEstInt(ByRef g As System.Drawing.Graphics)
        Call CalcSxy()
        Dim RedPen As Pen
        Dim BluePen As Pen
        Dim MyPen As Pen
        RedPen = New Pen(Color.Red, 2.0)
        BluePen = New Pen(Color.Blue, 2.0)

        ' The first path runs from sxIni(2) to sxFin(0) at height syIni(2), then vertically to
        ' syFin(0). The pen is chosen before each segment by the same Bint(0) test, so both
        ' segments share a color.
        If mPonte.cli.Bint(0) = 2 Then
            MyPen = RedPen
        Else
            MyPen = BluePen
        End If
        g.DrawLine(MyPen, sxIni(2), syIni(2), sxFin(0), syIni(2))

        If mPonte.cli.Bint(0) = 2 Then
            MyPen = RedPen
        Else
            MyPen = BluePen
        End If
        g.DrawLine(MyPen, sxFin(0), syIni(2), sxFin(0), syFin(0))

        ' The second path turns at sxIni(1), syFin(1). Any Bint(1) other than 2, including 0 and
        ' 1, draws it in blue.
        If mPonte.cli.Bint(1) = 2 Then
            MyPen = RedPen
        Else
            MyPen = BluePen
        End If
        g.DrawLine(MyPen, sxIni(1), syIni(1), sxIni(1), syFin(1))

        If mPonte.cli.Bint(1) = 2 Then
            MyPen = RedPen
        Else
            MyPen = BluePen
        End If
        g.DrawLine(MyPen, sxIni(1), syFin(1), sxFin(1), syFin(1))

        Dim OrangePen As Pen
        OrangePen = New Pen(Color.Orange, 2.0)

        g.DrawLine(OrangePen, sxFin(0), syFin(0), sxIni(1), syIni(1))
        g.DrawLine(OrangePen, sxIni(2), syIni(2), sxFin(1), syFin(1))
        OrangePen.Dispose()
        ' MyPen is only an alias, so these three calls release every pen created here.
        RedPen.Dispose()
        BluePen.Dispose()

    End Sub
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim MyFont As New System.Drawing.Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim MyBrush As Brush = Brushes.Black
        Dim xp, yp As Single

        xp = x0 - 20
        ' When x0 is less than 20, label 1 goes to x = 0 rather than past the left edge.
        If xp < 0 Then xp = 0
        yp = y0 - mScala * 0.5

        ' With no Case Else, an unmatched value keeps black for label 1 and label 1's brush for
        ' label 2.
        Select Case mPonte.cli.Bint(0)
            Case 0
                MyBrush = Brushes.Blue
            Case 1
                MyBrush = Brushes.Green
            Case 2
                MyBrush = Brushes.Red
        End Select
        g.DrawString("1", MyFont, MyBrush, xp, yp)

        xp = x0 + wPix - mScala * 0.5
        yp = y0 - mScala * 0.5

        Select Case mPonte.cli.Bint(1)
            Case 0
                MyBrush = Brushes.Blue
            Case 1
                MyBrush = Brushes.Green
            Case 2
                MyBrush = Brushes.Red
        End Select
        g.DrawString("2", MyFont, MyBrush, xp, yp)
        MyFont.Dispose()
    End Sub
    Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
    End Sub
End Class

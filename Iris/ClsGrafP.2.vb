''' <summary>
''' Draws the mPonte data from two Bint values. DisegnaEstInt colors two pairs of horizontal
''' segments red or blue, each pair broken at an xp taken from Ai1 or Ae1, and then adds two orange
''' segments. ScriviNumAmb writes labels 1 and 2 in matching colors, one at y0 and one above y0 -
''' hPix. DisegnaTerreno draws nothing.
''' </summary>
Public Class ClsGrafP : Inherits ClsGraf
    Protected Overrides Sub DisegnaEstInt(ByRef g As System.Drawing.Graphics)
        Call CalcSxy()
        ' One pen is recolored for each pair and then for the orange segments, and it is disposed
        ' once at the end.
        Dim MyPen As New Pen(Color.Black, 2.0)
        Dim xp As Single
        ' A Bint of 2 gives red and a break at Ai1 scaled by mScala; any other value gives blue
        ' and Ae1. For example, x0 = 50, Ai1 = 1.5 and mScala = 40 give xp = 110.
        If mPonte.cli.Bint(0) = 2 Then
            MyPen.Color = Color.Red
            xp = x0 + mPonte.Ai1 * mScala
        Else
            MyPen.Color = Color.Blue
            xp = x0 + mPonte.Ae1 * mScala
        End If
        g.DrawLine(MyPen, sxIni(0), syIni(0), xp, syIni(0))
        g.DrawLine(MyPen, xp, syFin(1), sxFin(1), syFin(1))
        ' The second pair uses the same Ai1 and Ae1 rule, chosen by Bint(1).
        If mPonte.cli.Bint(1) = 2 Then
            MyPen.Color = Color.Red
            xp = x0 + mPonte.Ai1 * mScala
        Else
            MyPen.Color = Color.Blue
            xp = x0 + mPonte.Ae1 * mScala
        End If
        g.DrawLine(MyPen, sxIni(2), syIni(2), xp, syIni(2))
        g.DrawLine(MyPen, xp, syFin(3), sxFin(3), syFin(3))
        MyPen.Color = Color.Orange
        g.DrawLine(MyPen, sxIni(0), syIni(0), sxFin(3), syFin(3))
        g.DrawLine(MyPen, sxFin(1), syFin(1), sxIni(2), syIni(2))
        MyPen.Dispose()
    End Sub
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim MyFont As New System.Drawing.Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim xp, yp As Single
        Dim MyBrush As Brush = Brushes.Black
        xp = (nx(0) + nx(1)) / 2 - 10
        yp = y0
        ' A value outside 0, 1 and 2 leaves MyBrush unchanged, so label 1 stays black and label 2
        ' takes label 1's brush.
        Select Case mPonte.cli.Bint(0)
            Case 0
                MyBrush = Brushes.Blue
            Case 1
                MyBrush = Brushes.Green
            Case 2
                MyBrush = Brushes.Red
        End Select
        g.DrawString("1", MyFont, MyBrush, xp, yp)
        xp = (nx(0) + nx(1)) / 2 - 10
        yp = y0 - hPix - 30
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

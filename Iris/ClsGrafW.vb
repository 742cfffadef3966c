' Draws a frame view as a ClsGraf subclass. DisegnaEstInt runs CalcSxy, which this class does not
' override, then draws two coloured vertical pairs and two orange lines, and ScriviNumAmb writes
' labels 1 and 2 beside the left and right edges.
Imports System.Drawing.Drawing2D
Imports it.zenvozo.base.ZenvozoGraf
Public Class ClsGrafW
    Inherits ClsGraf

    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)

        Dim f As New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim px, py As Single
        Dim b As Brush = Brushes.Black

        Select Case mPonte.cli.Bint(0)
            Case 0 : b = Brushes.Blue
            Case 1 : b = Brushes.Green
            Case 2 : b = Brushes.Red
        End Select
        ' Labels sit two font sizes outside each edge and one font size above mid-height; for
        ' example, y0 = 400, hPix = 200 and size 12 give py = 288.
        px = x0 - 2 * f.Size
        py = y0 - (hPix / 2 + f.Size)
        g.DrawString("1", f, b, px, py)

        Select Case mPonte.cli.Bint(1)
            Case 0 : b = Brushes.Blue
            Case 1 : b = Brushes.Green
            Case 2 : b = Brushes.Red
        End Select
        px = x0 + wPix + 2 * f.Size
        g.DrawString("2", f, b, px, py)
        f.Dispose()

    End Sub

    Public Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub

    ''' <summary>
    ''' Bint(0) = 2 makes the first vertical pair red and Bint(1) = 2 the second pair; any other
    ''' value gives blue.
    ''' </summary>
    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        CalcSxy()
        Dim pen As New Pen(Color.Black, 2)
        'cerniera sopra
        If mPonte.cli.Bint(0) = 2 Then
            pen.Color = Color.Red
        Else
            pen.Color = Color.Blue
        End If
        ' Bfin sets the height where each vertical pair stops: 0 or 3 gives the midpoint of ny(0)
        ' and ny(1), 1 gives ny(0), and 2 gives ny(1). Any other value draws neither segment of
        ' the pair.
        Select Case mPonte.Bfin
            Case 0, 3
                g.DrawLine(pen, sxIni(3), syIni(3), sxIni(3), (ny(0) + ny(1)) / 2)
                g.DrawLine(pen, sxFin(0), (ny(0) + ny(1)) / 2, sxFin(0), syFin(0))
            Case 1
                g.DrawLine(pen, sxIni(3), syIni(3), sxIni(3), ny(0))
                g.DrawLine(pen, sxFin(0), ny(0), sxFin(0), syFin(0))

            Case 2
                g.DrawLine(pen, sxIni(3), syIni(3), sxIni(3), ny(1))
                g.DrawLine(pen, sxFin(0), ny(1), sxFin(0), syFin(0))

        End Select
        'cerniera sotto
        If mPonte.cli.Bint(1) = 2 Then
            pen.Color = Color.Red
        Else
            pen.Color = Color.Blue
        End If
        Select Case mPonte.Bfin
            Case 0, 3
                g.DrawLine(pen, sxFin(2), syFin(2), sxFin(2), (ny(0) + ny(1)) / 2)
                g.DrawLine(pen, sxIni(1), (ny(0) + ny(1)) / 2, sxIni(1), syIni(1))
            Case 1
                g.DrawLine(pen, sxFin(2), syFin(2), sxFin(2), ny(0))
                g.DrawLine(pen, sxIni(1), ny(0), sxIni(1), syIni(1))
            Case 2
                g.DrawLine(pen, sxFin(2), syFin(2), sxFin(2), ny(1))
                g.DrawLine(pen, sxIni(1), ny(1), sxIni(1), syIni(1))
        End Select

        pen.Color = Color.Orange

        ' The orange lines join end point 0 to start point 1, and start point 3 to end point 2.
        g.DrawLine(pen, sxFin(0), syFin(0), sxIni(1), syIni(1))
        g.DrawLine(pen, sxIni(3), syIni(3), sxFin(2), syFin(2))
        pen.Dispose()

    End Sub

    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)

    End Sub

End Class

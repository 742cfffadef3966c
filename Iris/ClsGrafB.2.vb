''' <summary>
''' Draws a picture of the mPonte data on a Graphics surface by overriding four drawing hooks of
''' ClsGraf. DisegnaEstInt calls CalcSxy before reading the sxIni, syIni, sxFin and syFin arrays. It
''' then picks red and blue segments from which of Bint(0), Bint(1) and Bint(2) equal 2, and adds
''' three orange segments. ScriviNumAmb writes labels 1 to 3, colored from the same Bint values.
''' DisegnaTerreno fills rectangles where a Bint is -2, and ScriviNumStrutt numbers the members
''' whose Lungh is positive. Every method places its output with the shared x0, y0, wPix, hPix,
''' mScala, nx and ny.
''' </summary>
Public Class ClsGrafB : Inherits ClsGraf
    Protected Overrides Sub DisegnaEstInt(ByRef g As System.Drawing.Graphics)
        Dim RedPen As Pen
        Dim BluePen As Pen
        ' CalcSxy runs before any sxIni, syIni, sxFin or syFin value is read below, so every
        ' segment uses what it sets for this pass.
        Call CalcSxy()
        RedPen = New Pen(Color.Red, 2.0)
        BluePen = New Pen(Color.Blue, 2.0)
        ' The six blocks test distinct mixes of Bint(0), Bint(1) and Bint(2) being 2 or below 2,
        ' so at most one fires. When all three are 2, all are below 2, or any is above 2, no red
        ' or blue segment is drawn.
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
            g.DrawLine(BluePen, sxIni(3), syIni(3), sxIni(3), syFin(1))
            g.DrawLine(BluePen, sxIni(3), syFin(1), sxFin(1), syFin(1))
            g.DrawLine(RedPen, sxFin(2), syFin(2), sxFin(2), syIni(2))
            g.DrawLine(RedPen, sxFin(2), syIni(2), sxIni(2), syIni(2))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
            g.DrawLine(BluePen, sxFin(0), syFin(0), sxFin(0), syIni(2))
            g.DrawLine(BluePen, sxFin(0), syIni(2), sxIni(2), syIni(2))
            g.DrawLine(RedPen, sxIni(1), syIni(1), sxIni(1), syFin(1))
            g.DrawLine(RedPen, sxIni(1), syFin(1), sxFin(1), syFin(1))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 Then
            ' FlEst2.Psi = 0 is checked first, so when both Psi values are zero the blue verticals
            ' end at syIni(2). Only when neither is zero do they stop halfway: syFin(1) = 100 and
            ' syIni(2) = 40 give 70.
            If mPonte.FlEst2.Psi = 0 Then
                g.DrawLine(BluePen, sxIni(3), syIni(3), sxIni(3), syIni(2))
                g.DrawLine(BluePen, sxFin(0), syFin(0), sxFin(0), syIni(2))
            ElseIf mPonte.FlEst1.Psi = 0 Then
                g.DrawLine(BluePen, sxIni(3), syIni(3), sxIni(3), syFin(1))
                g.DrawLine(BluePen, sxFin(0), syFin(0), sxFin(0), syFin(1))
            Else
                g.DrawLine(BluePen, sxIni(3), syIni(3), sxIni(3), (syFin(1) + syIni(2)) / 2)
                g.DrawLine(BluePen, sxFin(0), syFin(0), sxFin(0), (syFin(1) + syIni(2)) / 2)
            End If
            g.DrawLine(RedPen, sxFin(2), syFin(2), sxFin(2), syIni(2))
            g.DrawLine(RedPen, sxIni(1), syFin(1), sxIni(1), syIni(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 Then
            ' The colors are swapped from the block above. FlInt1.Psi = 0 wins and sends the red
            ' verticals to syFin(1), FlInt2.Psi = 0 sends them to syIni(2), and otherwise they
            ' stop at the midpoint of the two.
            If mPonte.FlInt1.Psi = 0 Then
                g.DrawLine(RedPen, sxIni(3), syIni(3), sxIni(3), syFin(1))
                g.DrawLine(RedPen, sxFin(0), syFin(0), sxFin(0), syFin(1))
            ElseIf mPonte.FlInt2.Psi = 0 Then
                g.DrawLine(RedPen, sxIni(3), syIni(3), sxIni(3), syIni(2))
                g.DrawLine(RedPen, sxFin(0), syFin(0), sxFin(0), syIni(2))
            Else
                g.DrawLine(RedPen, sxIni(3), syIni(3), sxIni(3), (syFin(1) + syIni(2)) / 2)
                g.DrawLine(RedPen, sxFin(0), syFin(0), sxFin(0), (syFin(1) + syIni(2)) / 2)
            End If
            g.DrawLine(BluePen, sxFin(2), syFin(2), sxFin(2), syIni(2))
            g.DrawLine(BluePen, sxIni(1), syFin(1), sxIni(1), syIni(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
            g.DrawLine(RedPen, sxFin(0), syFin(0), sxFin(0), syIni(2))
            g.DrawLine(RedPen, sxFin(0), syIni(2), sxIni(2), syIni(2))
            g.DrawLine(BluePen, sxIni(1), syIni(1), sxIni(1), syFin(1))
            g.DrawLine(BluePen, sxIni(1), syFin(1), sxFin(1), syFin(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
            g.DrawLine(RedPen, sxIni(3), syIni(3), sxIni(3), syFin(1))
            g.DrawLine(RedPen, sxIni(3), syFin(1), sxFin(1), syFin(1))
            g.DrawLine(BluePen, sxFin(2), syFin(2), sxFin(2), syIni(2))
            g.DrawLine(BluePen, sxFin(2), syIni(2), sxIni(2), syIni(2))
        End If
        ' The three orange segments are drawn for every Bint combination, including those that
        ' matched no block above.
        Dim OrangePen As Pen
        OrangePen = New Pen(Color.Orange, 2.0)
        g.DrawLine(OrangePen, sxIni(3), syIni(3), sxFin(2), syFin(2))
        g.DrawLine(OrangePen, sxFin(1), syFin(1), sxIni(2), syIni(2))
        g.DrawLine(OrangePen, sxFin(0), syFin(0), sxIni(1), syIni(1))
        OrangePen.Dispose()
        RedPen.Dispose()
        BluePen.Dispose()
    End Sub
    ''' <summary>
    ''' Writes 1, 2 and 3 for Bint(0), Bint(1) and Bint(2) at point size AltFont. The brush maps 0
    ''' to blue, 1 to green, 2 to red, -2 to brown, and any other value to black.
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim MyFont As New System.Drawing.Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim xp, yp As Single
        Dim MyBrush As Brush = Brushes.Black
        Dim n As Integer
        For n = 0 To 2
            Select Case mPonte.cli.Bint(n)
                Case 0
                    MyBrush = Brushes.Blue
                Case 1
                    MyBrush = Brushes.Green
                Case 2
                    MyBrush = Brushes.Red
                Case -2
                    MyBrush = Brushes.Brown
                Case Else
                    MyBrush = Brushes.Black
            End Select
            Select Case n
                Case 0
                    xp = x0 - 20
                    ' Keeps label 1 on the surface: x0 = 12 gives xp = -8, which becomes 0.
                    If xp < 0 Then xp = 0
                    ' Label 1 sits 20 pixels above the midpoint of ny(0) and ny(1). Labels 2 and 3
                    ' sit half an mScala in from x0 + wPix, one near y0 and one near y0 - hPix.
                    yp = (ny(0) + ny(1)) / 2 - 20
                Case 1
                    xp = x0 + wPix - mScala * 0.5
                    yp = y0 - mScala * 0.5
                Case 2
                    xp = x0 + wPix - mScala * 0.5
                    yp = y0 - hPix + mScala * 0.5
            End Select
            g.DrawString((n + 1).ToString, MyFont, MyBrush, xp, yp)
        Next
        ' Only the font is disposed here; the Brushes members are shared instances and are left
        ' alone.
        MyFont.Dispose()
    End Sub
    Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
        ' These locals shadow the x0 and y0 fields, which is why the fields are reached as Me.x0
        ' and Me.y0 in the cases below.
        Dim x0, y0, x1, y1 As Single
        Dim Pennello As Brush
        For i = 0 To 3
            ' A new brush in the Colore("TRN") color is built on every pass and disposed at its
            ' end, whether or not anything is filled.
            Pennello = New SolidBrush(it.zenvozo.base.ZenvozoGraf.Colore("TRN"))
            ' Only a Bint of -2 fills a rectangle, with corner x0, y0 and size x1 by y1. For
            ' example, case 0 spans from Me.x0 to nx(0) across and from ny(2) to Me.y0 down.
            If mPonte.cli.Bint(i) = -2 Then
                Select Case i
                    Case 0
                        x0 = Me.x0
                        y0 = ny(2)
                        x1 = nx(0) - Me.x0
                        y1 = Me.y0 - ny(2)
                    Case 1
                        x0 = nx(1)
                        y0 = ny(0)
                        x1 = nx(2) - nx(1)
                        y1 = Me.y0 - ny(0)
                    Case 2
                        x0 = nx(1)
                        y0 = ny(2)
                        x1 = nx(2) - nx(1)
                        y1 = ny(1) - ny(2)
                End Select
                g.FillRectangle(Pennello, x0, y0, x1, y1)
            End If
            Pennello.Dispose()
        Next
    End Sub
    Protected Overrides Sub ScriviNumStrutt(ByRef g As Graphics)
        Dim xp, yp As Single
        Dim MyBrush As Brush = Brushes.Black
        Dim MyFont As New System.Drawing.Font("Microsoft Sans Serif", 20, FontStyle.Bold)
        ' n grows only for members with positive Lungh, so the numbers stay consecutive: with
        ' SolSx absent, ParInf becomes 1 and SolDx 2.
        Dim n As Integer = 0
        If mPonte.SolSx.Lungh > 0 Then
            ' SolSx gets no number when Cat equals "B", and the next present member then takes 1.
            If mPonte.Cat <> "B" Or mPonte.Cat Like "*F" Then
                n = n + 1
                xp = x0 - 20
                yp = (ny(0) + ny(1)) / 2 - 20
                g.DrawString(n.ToString, MyFont, MyBrush, xp, yp)
            End If
        End If
        If mPonte.ParInf.Lungh > 0 Then
            n = n + 1
            xp = (nx(0) + nx(1)) / 2 - 10
            yp = y0
            g.DrawString(n.ToString, MyFont, MyBrush, xp, yp)
        End If
        If mPonte.SolDx.Lungh > 0 Then
            n = n + 1
            xp = x0 + wPix
            yp = (ny(0) + ny(1)) / 2 - 20
            g.DrawString(n.ToString, MyFont, MyBrush, xp, yp)
        End If
        ' y0 - hPix - 30 puts the ParSup number 30 pixels above the y0 - hPix line, while the
        ' ParInf number starts at y0; both are shifted 10 pixels left of the nx(0)–nx(1) midpoint.
        If mPonte.ParSup.Lungh > 0 Then
            n = n + 1
            xp = (nx(0) + nx(1)) / 2 - 10
            yp = y0 - hPix - 30
            g.DrawString(n.ToString, MyFont, MyBrush, xp, yp)
        End If
        MyFont.Dispose()
    End Sub
End Class

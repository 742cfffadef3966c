' Draws one variant of the ClsGraf picture on a GDI+ Graphics, for four items indexed 0 to 3, each
' with a code read from mPonte.cli.Bint. The three overrides label, outline and shade the items
' according to those codes, and read the codes again on every call rather than caching them. They
' share the base-class coordinates nx, ny, x0, y0, wPix, hPix and mScala. DisegnaEstInt also reads
' the sxIni/sxFin/syIni/syFin arrays, and it calls CalcSxy before reading them.
Imports it.zenvozo.base


Public Class ClsGrafA : Inherits ClsGraf


    ''' <summary>
    ''' Adds no state of its own; everything is handed to the ClsGraf constructor.
    ''' </summary>
    Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub

    ''' <summary>
    ''' Writes the labels 1 to 4 at four positions offset from the nx/ny points, colouring each
    ''' label by its item's code. AltFont is used directly as the font size.
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim x As Single
        Dim y As Single
        Dim Sfont As New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        ' colore is always reassigned inside the loop, so this initial value is never drawn.
        Dim colore As Brush = Brushes.Black

        For AMB = 0 To 3
            ' Code colours: 0 blue, 1 green, 2 red, -2 brown, any other value black. The colours
            ' come from the shared system Brushes, so they must not be disposed here.
            Select Case mPonte.cli.Bint(AMB)
                Case 0
                    colore = Brushes.Blue
                Case 1
                    colore = Brushes.Green
                Case 2
                    colore = Brushes.Red
                Case -2
                    colore = Brushes.Brown
                Case Else
                    colore = Brushes.Black
            End Select

            ' Each label sits half of mScala away from a corner formed by nx(0)/nx(1) and
            ' ny(0)/ny(1). For example, with mScala = 20, nx(1) = 200 and ny(0) = 50, label 2 is
            ' drawn at (210, 60).
            Select Case AMB
                Case 0
                    x = nx(0) - mScala * 0.5
                    y = ny(0) + mScala * 0.5
                Case 1
                    x = nx(1) + mScala * 0.5
                    y = ny(0) + mScala * 0.5

                Case 2
                    x = nx(1) + mScala * 0.5
                    y = ny(1) - mScala * 0.5

                Case 3
                    x = nx(0) - mScala * 0.5
                    y = ny(1) - mScala * 0.5
            End Select

            g.DrawString((AMB + 1).ToString, Sfont, colore, x, y)
        Next
        ' Only the font is created here, so it is the only object disposed.
        Sfont.Dispose()
    End Sub

    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        ' CalcSxy runs before any sxIni, sxFin, syIni or syFin value below is read, so the lines
        ' use whatever it leaves in those arrays.
        CalcSxy()
        Dim penRe As New Drawing.Pen(Drawing.Color.Red, 2)
        Dim penBl As New Drawing.Pen(Drawing.Color.Blue, 2)
        'disegna estradosso con linea blu e intradosso con linea rossa
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) = 2 Then
            g.DrawLine(penBl, sxIni(0), syIni(0), sxFin(2), syIni(0))
            g.DrawLine(penBl, sxFin(2), syFin(2), sxFin(2), syIni(0))
            g.DrawLine(penRe, sxFin(3), syFin(3), sxIni(3), syFin(3))
            g.DrawLine(penRe, sxIni(3), syIni(3), sxIni(3), syFin(3))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) < 2 Then
            g.DrawLine(penBl, sxIni(3), syIni(3), sxIni(3), syFin(1))
            g.DrawLine(penBl, sxIni(3), syFin(1), sxFin(1), syFin(1))
            g.DrawLine(penRe, sxFin(2), syFin(2), sxFin(2), syIni(2))
            g.DrawLine(penRe, sxFin(2), syIni(2), sxIni(2), syIni(2))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) = 2 Then
            ' The blue line breaks at the midpoint of the gap between segment 0's end and segment
            ' 1's start. For example, sxFin(0) = 100 and sxIni(1) = 140 give 120.
            g.DrawLine(penBl, sxIni(0), syIni(0), (sxFin(0) + sxIni(1)) / 2, syIni(0))
            g.DrawLine(penBl, (sxFin(0) + sxIni(1)) / 2, syFin(1), sxFin(1), syFin(1))
            g.DrawLine(penRe, sxFin(3), syFin(3), sxIni(3), syFin(3))
            g.DrawLine(penRe, sxFin(2), syIni(2), sxIni(2), syIni(2))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) < 2 Then
            g.DrawLine(penBl, sxFin(0), syFin(0), sxFin(0), syIni(2))
            g.DrawLine(penBl, sxFin(0), syIni(2), sxIni(2), syIni(2))
            g.DrawLine(penRe, sxIni(1), syIni(1), sxIni(1), syFin(1))
            g.DrawLine(penRe, sxIni(1), syFin(1), sxFin(1), syFin(1))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) < 2 Then
            ' The same midpoint split as above, taken vertically between syIni(0) and syFin(3).
            g.DrawLine(penBl, sxFin(0), syFin(0), sxFin(0), (syIni(0) + syFin(3)) / 2)
            g.DrawLine(penBl, sxIni(3), (syIni(0) + syFin(3)) / 2, sxIni(3), syIni(3))
            g.DrawLine(penRe, sxFin(2), syFin(2), sxFin(2), syIni(2))
            g.DrawLine(penRe, sxIni(1), syFin(1), sxIni(1), syIni(1))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) = 2 Then
            g.DrawLine(penBl, sxIni(0), syIni(0), sxFin(0), syIni(0))
            g.DrawLine(penBl, sxFin(0), syIni(0), sxFin(0), syFin(0))
            g.DrawLine(penRe, sxFin(3), syFin(3), sxIni(1), syFin(3))
            g.DrawLine(penRe, sxIni(1), syFin(3), sxIni(1), syIni(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) < 2 Then
            g.DrawLine(penRe, sxIni(0), syIni(0), sxFin(0), syIni(0))
            g.DrawLine(penRe, sxFin(0), syIni(0), sxFin(0), syFin(0))
            g.DrawLine(penBl, sxFin(3), syFin(3), sxIni(1), syFin(3))
            g.DrawLine(penBl, sxIni(1), syFin(3), sxIni(1), syIni(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) = 2 Then
            g.DrawLine(penBl, sxIni(1), syIni(1), sxIni(1), (syFin(1) + syIni(2)) / 2)
            g.DrawLine(penBl, sxFin(2), (syFin(1) + syIni(2)) / 2, sxFin(2), syFin(2))
            g.DrawLine(penRe, sxIni(3), syIni(3), sxIni(3), syFin(3))
            g.DrawLine(penRe, sxFin(0), syIni(0), sxFin(0), syFin(0))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) = 2 Then
            g.DrawLine(penRe, sxFin(0), syIni(2), sxIni(2), syIni(2))
            g.DrawLine(penRe, sxFin(0), syIni(2), sxFin(0), syFin(0))
            g.DrawLine(penBl, sxIni(1), syFin(1), sxFin(1), syFin(1))
            g.DrawLine(penBl, sxIni(1), syFin(1), sxIni(1), syIni(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) < 2 Then
            g.DrawLine(penBl, sxFin(3), syFin(3), (sxFin(2) + sxIni(3)) / 2, syFin(3))
            g.DrawLine(penBl, (sxFin(2) + sxIni(3)) / 2, syIni(2), sxIni(2), syIni(2))
            g.DrawLine(penRe, sxIni(0), syIni(0), sxFin(0), syIni(0))
            g.DrawLine(penRe, sxIni(1), syFin(1), sxFin(1), syFin(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 And mPonte.cli.Bint(3) = 2 Then
            g.DrawLine(penRe, sxIni(3), syIni(3), sxIni(3), syFin(1))
            g.DrawLine(penRe, sxIni(3), syFin(1), sxFin(1), syFin(1))
            g.DrawLine(penBl, sxFin(2), syFin(2), sxFin(2), syIni(2))
            g.DrawLine(penBl, sxFin(2), syIni(2), sxIni(2), syIni(2))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 And mPonte.cli.Bint(3) < 2 Then
            g.DrawLine(penRe, sxIni(0), syIni(0), sxFin(2), syIni(0))
            g.DrawLine(penRe, sxFin(2), syFin(2), sxFin(2), syIni(0))
            g.DrawLine(penBl, sxFin(3), syFin(3), sxIni(3), syFin(3))
            g.DrawLine(penBl, sxIni(3), syIni(3), sxIni(3), syFin(3))
        End If
        'disegna asse ponte
        Dim pen As New Drawing.Pen(Drawing.Color.Orange, 2)
        ' The orange axis is drawn in every case, after the coloured lines, so it lies on top of
        ' them. Its four sides sit at x0, y0, x0 + wPix and y0 - hPix.
        g.DrawLine(pen, x0, syFin(3), x0, syIni(0))
        g.DrawLine(pen, sxFin(0), y0, sxIni(1), y0)
        g.DrawLine(pen, x0 + wPix, syIni(2), x0 + wPix, syFin(1))
        g.DrawLine(pen, sxIni(3), y0 - hPix, sxFin(2), y0 - hPix)
        pen.Dispose()
        penRe.Dispose()
        penBl.Dispose()
    End Sub

    ''' <summary>
    ''' Fills a rectangle with the "TRN" colour for each item whose code is -2, the same code
    ''' ScriviNumAmb shows in brown.
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
        Dim x As Single, y As Single
        Dim w As Single, h As Single

        For AMB = 0 To 3
            ' A new brush is made and disposed on every pass, even when nothing is filled.
            Dim b As New Drawing.SolidBrush(ZenvozoGraf.Colore("TRN"))
            If mPonte.cli.Bint(AMB) = -2 Then

                Select Case AMB
                    ' Items 0 and 3 span x0 to nx(0), and items 1 and 2 span nx(1) to nx(2). Items
                    ' 0 and 1 span ny(0) to y0, and items 2 and 3 span ny(2) to ny(1). Width and
                    ' height are differences, so the first coordinate must be the smaller for a
                    ' visible fill.
                    Case 0 : x = x0 : y = ny(0) : w = nx(0) - x0 : h = y0 - ny(0)
                    Case 1 : x = nx(1) : y = ny(0) : w = nx(2) - nx(1) : h = y0 - ny(0)
                    Case 2 : x = nx(1) : y = ny(2) : w = nx(2) - nx(1) : h = ny(1) - ny(2)
                    Case 3 : x = x0 : y = ny(2) : w = nx(0) - x0 : h = ny(1) - ny(2)
                End Select
                g.FillRectangle(b, x, y, w, h)
            End If
            b.Dispose()
        Next

    End Sub

End Class

' Draws a frame view with three numbered positions on a Graphics surface as a ClsGraf subclass.
' DisegnaEstInt runs CalcSxy to fill the shared start and end point arrays, colours the sides red
' or blue according to the pattern of mPonte.cli.Bint(0..2), and then joins three point pairs in
' orange. DisegnaTerreno fills rectangles for entries whose Bint is -2, ScriviNumAmb and
' ScriviNumStrutt write numeric labels, and AmbIni and AmbFin remap indices according to which
' members have zero length.
Imports System.Drawing.Drawing2D
Imports it.zenvozo.base.ZenvozoGraf

Public Class ClsGrafT
    Inherits ClsGraf

    Public Sub New(ByRef po As ClsPonte)
        MyBase.New(po)

    End Sub

    ''' <summary>
    ''' Label cont + 1 is coloured from Bint(cont): 0 gives blue, 1 green, 2 red, -2 brown, and
    ''' anything else black. Label 1 sits at the bottom centre, while labels 2 and 3 are offset by
    ''' mScala * 0.5 to the right of nx(1) and to the left of nx(0), and raised by the same amount
    ''' from ny(1).
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)

        Dim f As New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim Px, Py As Single
        Dim b As Brush = Brushes.Black
        For cont As Integer = 0 To 2
            Select Case mPonte.cli.Bint(cont)
                Case 0 : b = Brushes.Blue
                Case 1 : b = Brushes.Green
                Case 2 : b = Brushes.Red
                Case -2 : b = Brushes.Brown
                Case Else : b = Brushes.Black
            End Select
            Select Case cont
                Case 0
                    Px = (nx(0) + nx(1)) / 2 - 10
                    Py = y0
                Case 1
                    Px = nx(1) + mScala * 0.5
                    Py = ny(1) - mScala * 0.5
                Case 2
                    Px = nx(0) - mScala * 0.5
                    Py = ny(1) - mScala * 0.5
            End Select
            g.DrawString((cont + 1).ToString, f, b, Px, Py)
        Next
        f.Dispose()

    End Sub

    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        CalcSxy()
        Dim penR As New Pen(Color.Red, 2)
        Dim penB As New Pen(Color.Blue, 2)

        ' Each Bint value is tested as either = 2 or < 2, and the six blocks cover every mix
        ' except two: all three below 2, or all three equal to 2. In those two cases, and whenever
        ' a value is above 2, only the orange lines are drawn. Blocks 1 and 6, 2 and 5, and 3 and
        ' 4 draw the same segments with red and blue swapped.
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
            g.DrawLine(penR, sxIni(3), syIni(3), sxIni(3), syFin(3))  'sx
            g.DrawLine(penR, sxIni(3), syFin(3), sxFin(3), syFin(3))  'sotto
            g.DrawLine(penB, sxFin(2), syFin(2), sxFin(2), syIni(0))   'dx
            g.DrawLine(penB, sxFin(2), syIni(0), sxIni(0), syIni(0))   'sopra

        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
            g.DrawLine(penR, sxIni(2), syIni(2), sxFin(2), syIni(2))  'sotto
            g.DrawLine(penR, sxFin(2), syIni(2), sxFin(2), syFin(2))
            g.DrawLine(penB, sxFin(1), syFin(1), sxIni(3), syFin(1))  'sopra
            g.DrawLine(penB, sxIni(3), syFin(1), sxIni(3), syIni(3))

        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 Then
            g.DrawLine(penR, sxFin(3), syFin(3), sxIni(3), syFin(3))  'sotto
            g.DrawLine(penR, sxFin(2), syIni(2), sxIni(2), syIni(2))
            ' The two blue segments meet at the midpoint x of start point 3 and end point 2.
            g.DrawLine(penB, sxIni(0), syIni(0), (sxIni(3) + sxFin(2)) / 2, syIni(0))
            g.DrawLine(penB, (sxIni(3) + sxFin(2)) / 2, syFin(1), sxFin(1), syFin(1))

        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 Then
            g.DrawLine(penB, sxFin(3), syFin(3), sxIni(3), syFin(3))  'sotto
            g.DrawLine(penB, sxFin(2), syIni(2), sxIni(2), syIni(2))
            g.DrawLine(penR, sxIni(0), syIni(0), (sxIni(3) + sxFin(2)) / 2, syIni(0))
            g.DrawLine(penR, (sxIni(3) + sxFin(2)) / 2, syFin(1), sxFin(1), syFin(1))

        End If

        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
            g.DrawLine(penB, sxIni(2), syIni(2), sxFin(2), syIni(2))  'sotto
            g.DrawLine(penB, sxFin(2), syIni(2), sxFin(2), syFin(2))
            g.DrawLine(penR, sxFin(1), syFin(1), sxIni(3), syFin(1))  'sopra
            g.DrawLine(penR, sxIni(3), syFin(1), sxIni(3), syIni(3))

        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
            g.DrawLine(penB, sxIni(3), syIni(3), sxIni(3), syFin(3))  'sx
            g.DrawLine(penB, sxIni(3), syFin(3), sxFin(3), syFin(3))  'sotto
            g.DrawLine(penR, sxFin(2), syFin(2), sxFin(2), syIni(0))   'dx
            g.DrawLine(penR, sxFin(2), syIni(0), sxIni(0), syIni(0))   'sopra
        End If

        'aste arancio
        Dim penO As New Pen(Color.Orange, 2)
        g.DrawLine(penO, sxIni(0), syIni(0), sxFin(3), syFin(3))
        g.DrawLine(penO, sxIni(2), syIni(2), sxFin(1), syFin(1))
        g.DrawLine(penO, sxIni(3), syIni(3), sxFin(2), syFin(2))
        penR.Dispose()
        penB.Dispose()
        penO.Dispose()
    End Sub

    ''' <summary>
    ''' For each i whose Bint(i) is -2, fills a rectangle with Colore("TRN"), whose width and height
    ''' are differences between the nx/ny values and the edges x0 and y0. For example, case 0 spans
    ''' x0..nx(2) horizontally and ny(0)..y0 vertically. A new brush is created and disposed on
    ''' every pass.
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)

        Dim px, py, l, h As Single
        For i As Integer = 0 To 3
            Dim b As New SolidBrush(Colore("TRN"))
            If mPonte.cli.Bint(i) = -2 Then

                Select Case i
                    Case 0
                        px = x0
                        py = ny(0)
                        l = nx(2) - x0
                        h = y0 - ny(0)
                    Case 1
                        px = nx(1)
                        py = ny(2)
                        l = nx(2) - nx(1)
                        h = ny(1) - ny(2)
                    Case 2
                        px = x0
                        py = ny(2)
                        l = nx(0) - x0
                        h = ny(1) - ny(2)
                End Select
                g.FillRectangle(b, px, py, l, h)
            End If
            b.Dispose()

        Next

    End Sub

    ''' <summary>
    ''' Numbers SolSx, SolDx and ParSup in that order, counting only those with positive length, so
    ''' the labels stay consecutive.
    ''' </summary>
    Protected Overrides Sub ScriviNumStrutt(ByRef g As Graphics)
        Dim b As Brush = Brushes.Black
        Dim f As New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
        Dim Px, Py As Single
        Dim ct As Integer = 0
        If mPonte.SolSx.Lungh > 0 Then
            ct += 1
            Px = x0 - 20
            Py = (ny(0) + ny(1)) / 2 - 20
            g.DrawString(ct.ToString, f, b, Px, Py)
        End If
        If mPonte.SolDx.Lungh > 0 Then
            ct += 1
            Px = x0 + wPix
            Py = (ny(0) + ny(1)) / 2 - 20
            g.DrawString(ct.ToString, f, b, Px, Py)

        End If
        If mPonte.ParSup.Lungh > 0 Then
            ct += 1
            Px = (nx(0) + nx(1)) / 2 - 10
            Py = y0 - hPix - 30
            g.DrawString(ct.ToString, f, b, Px, Py)
        End If
        f.Dispose()
    End Sub
    ''' <summary>
    ''' Index 0 stays 0 while SolSx has length; otherwise it becomes 3, or 2 when ParSup is also
    ''' empty. Indices 1 and 2 shift up by one, and 3 is unchanged, so index 2 gives 3.
    ''' </summary>
    Protected Overrides Function AmbIni(Index As Integer) As Integer
        AmbIni = Index
        If Index = 0 Then
            If mPonte.SolSx.Lungh = 0 Then
                If mPonte.ParSup.Lungh = 0 Then
                    AmbIni = 2
                Else
                    AmbIni = 3
                End If
            End If
        ElseIf Index = 1 Or Index = 2 Then
            AmbIni = Index + 1
        End If

        Return AmbIni
    End Function

    ''' <summary>
    ''' Index 1 gives 2, or 3 when ParSup has zero length; indices 0 and 2 shift up by one, and 3 is
    ''' unchanged.
    ''' </summary>
    Protected Overrides Function AmbFin(Index As Integer) As Integer
        AmbFin = Index
        If Index = 1 Then
            If mPonte.ParSup.Lungh = 0 Then
                AmbFin = 3
            Else
                AmbFin = 2
            End If
        ElseIf Index = 0 Or Index = 2 Then
            AmbFin = Index + 1
        End If
        Return AmbFin
    End Function

End Class

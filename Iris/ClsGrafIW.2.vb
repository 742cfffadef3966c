''' <summary>
''' Draws a picture of the mPonte data on a Graphics surface through the same four ClsGraf
''' overrides, with its own layout of segments and labels. DisegnaEstInt calls CalcSxy first. It
''' then draws red and blue segments according to which of Bint(0), Bint(1) and Bint(2) equal 2,
''' followed by three orange segments. ScriviNumAmb colors labels 1 to 3 from the same values.
''' DisegnaTerreno fills rectangles for Bint values of -2, and ScriviNumStrutt numbers members with
''' positive Lungh. All positions come from the shared x0, y0, wPix, hPix, mScala, nx and ny.
''' </summary>
Public Class ClsGrafIW : Inherits ClsGraf
    Protected Overrides Sub DisegnaEstInt(ByRef g As System.Drawing.Graphics)
        Dim RedPen As Pen
        Dim BluePen As Pen
        ' Must come before every read of sxIni, syIni, sxFin and syFin below.
        Call CalcSxy()
        RedPen = New Pen(Color.Red, 2.0)
        BluePen = New Pen(Color.Blue, 2.0)
        ' Each block tests a different pattern of the three Bint values against 2, so at most one
        ' draws. Patterns with all three equal to 2, or all below 2, reach only the orange
        ' segments.
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
            ' The red path is split at the horizontal midpoint of nx(0) and nx(1). With nx(0) =
            ' 100 and nx(1) = 300, the segment at syFin(3) ends at x = 200 and the one at syIni(2)
            ' starts there.
            g.DrawLine(RedPen, sxFin(3), syFin(3), (nx(0) + nx(1)) / 2, syFin(3))
            g.DrawLine(RedPen, (nx(0) + nx(1)) / 2, syIni(2), sxIni(2), syIni(2))
            g.DrawLine(BluePen, sxIni(0), syIni(0), sxFin(0), syIni(0))
            g.DrawLine(BluePen, sxIni(1), syFin(1), sxFin(1), syFin(1))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
            g.DrawLine(BluePen, sxFin(0), syFin(0), sxFin(0), syIni(2))
            g.DrawLine(BluePen, sxIni(2), syIni(2), sxFin(0), syIni(2))
            g.DrawLine(RedPen, sxIni(1), syIni(1), sxIni(1), syFin(1))
            g.DrawLine(RedPen, sxIni(1), syFin(1), sxFin(1), syFin(1))
        End If
        If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 Then
            g.DrawLine(BluePen, sxIni(0), syIni(0), sxFin(0), syIni(0))
            g.DrawLine(BluePen, sxFin(0), syIni(0), sxFin(0), syFin(0))
            g.DrawLine(RedPen, sxFin(3), syFin(3), sxIni(1), syFin(3))
            g.DrawLine(RedPen, sxIni(1), syFin(3), sxIni(1), syIni(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 Then
            g.DrawLine(RedPen, sxIni(0), syIni(0), sxFin(0), syIni(0))
            g.DrawLine(RedPen, sxFin(0), syIni(0), sxFin(0), syFin(0))
            g.DrawLine(BluePen, sxFin(3), syFin(3), sxIni(1), syFin(3))
            g.DrawLine(BluePen, sxIni(1), syFin(3), sxIni(1), syIni(1))
        End If
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
            g.DrawLine(RedPen, sxFin(0), syFin(0), sxFin(0), syIni(2))
            g.DrawLine(RedPen, sxIni(2), syIni(2), sxFin(0), syIni(2))
            g.DrawLine(BluePen, sxIni(1), syIni(1), sxIni(1), syFin(1))
            g.DrawLine(BluePen, sxIni(1), syFin(1), sxFin(1), syFin(1))
        End If
        ' Same segments as the first block, with red and blue exchanged.
        If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
            g.DrawLine(BluePen, sxFin(3), syFin(3), (nx(0) + nx(1)) / 2, syFin(3))
            g.DrawLine(BluePen, (nx(0) + nx(1)) / 2, syIni(2), sxIni(2), syIni(2))
            g.DrawLine(RedPen, sxIni(0), syIni(0), sxFin(0), syIni(0))
            g.DrawLine(RedPen, sxIni(1), syFin(1), sxFin(1), syFin(1))
        End If
        ' The orange segments are drawn whatever the Bint values are.
        Dim OrangePen As Pen
        OrangePen = New Pen(Color.Orange, 2.0)
        g.DrawLine(OrangePen, sxFin(3), syFin(3), sxIni(0), syIni(0))
        g.DrawLine(OrangePen, sxFin(0), syFin(0), sxIni(1), syIni(1))
        g.DrawLine(OrangePen, sxIni(2), syIni(2), sxFin(1), syFin(1))
        ' Only the three pens made in this method are released.
        RedPen.Dispose()
        BluePen.Dispose()
        OrangePen.Dispose()
    End Sub
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim MyFont As New System.Drawing.Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim MyBrush As Brush = Brushes.Black
        Dim xp, yp As Single

        ' The label text is n + 1, so Bint(0) is written as 1 and Bint(2) as 3. A Bint of -2 gives
        ' brown, and a value outside 0, 1, 2 and -2 gives black.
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
                    ' Labels 1 and 2 sit half an mScala inside the x0 and x0 + wPix edges near y0.
                    ' Label 3 sits 10 pixels left of the nx(0)–nx(1) midpoint and 30 pixels above
                    ' y0 - hPix.
                    xp = x0 + mScala * 0.5
                    yp = y0 - mScala * 0.5
                Case 1
                    xp = x0 + wPix - mScala * 0.5
                    yp = y0 - mScala * 0.5
                Case 2
                    xp = (nx(0) + nx(1)) / 2 - 10
                    yp = y0 - hPix - 30
            End Select
            g.DrawString((n + 1).ToString, MyFont, MyBrush, xp, yp)
        Next
        MyFont.Dispose()
    End Sub
    Sub New(ByRef po As ClsPonte)
        MyBase.New(po)
    End Sub
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
        ' These locals shadow the x0 and y0 fields, hence Me.x0 and Me.y0 in the cases.
        Dim x0, y0, x1, y1 As Single
        Dim Pennello As Brush
        For i = 0 To 3
            ' The brush is created and disposed on each of the four passes, even when Bint(i) is
            ' not -2.
            Pennello = New SolidBrush(it.zenvozo.base.ZenvozoGraf.Colore("TRN"))
            ' Rectangles are filled only for -2, given as corner then width and height. For
            ' example, case 2 covers Me.x0 to nx(2) across and ny(2) to ny(1) down.
            If mPonte.cli.Bint(i) = -2 Then
                Select Case i
                    Case 0
                        x0 = Me.x0
                        y0 = ny(0)
                        x1 = nx(0) - Me.x0
                        y1 = Me.y0 - ny(0)
                    Case 1
                        x0 = nx(1)
                        y0 = ny(0)
                        x1 = nx(2) - nx(1)
                        y1 = Me.y0 - ny(0)
                    Case 2
                        x0 = Me.x0
                        y0 = ny(2)
                        x1 = nx(2) - Me.x0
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

        ' n grows only for members with positive Lungh, so the members present get consecutive
        ' numbers.
        Dim n As Integer = 0
        If mPonte.SolSx.Lungh > 0 Then
            n = n + 1
            xp = x0 - 20
            yp = (ny(0) + ny(1)) / 2 - 20
            g.DrawString(n.ToString, MyFont, MyBrush, xp, yp)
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
        If mPonte.ParSup.Lungh > 0 Then
            ' ParSup gets no number when Cat starts with "IW"; it is checked last, so no other
            ' number shifts.
            If mPonte.Cat Like "IW*" = False Then
                n = n + 1
                xp = (nx(0) + nx(1)) / 2 - 10
                yp = y0 - hPix - 30
                g.DrawString(n.ToString, MyFont, MyBrush, xp, yp)
            End If
        End If
        MyFont.Dispose()
    End Sub
End Class

''' <summary>
''' Draws a two-part layout. After CalcSxy, DisegnaEstInt draws two horizontal lines for each of
''' Bint(0) and Bint(1), with their colour and break column Xmed set by whether the code is 2, then
''' two orange joins. ScriviNumAmb writes label 1 at row y0 and label 2 at 30 above y0 - hPix, and
''' no terrain is drawn.
''' </summary>
Public Class ClsGrafP : Inherits ClsGraf

    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)
        CalcSxy()

        ' One pen serves every line by changing its Color, which works on a pen made with New; a
        ' shared system pen from Pens would throw instead.
        Using sP As New Pen(Color.Black, 2)
            Dim Xmed As Single ' estradosso
            ' primo
            If mPonte.cli.Bint(0) = 2 Then
                ' flangia
                sP.Color = Color.Red
                ' Xmed is x0 plus Ai1 scaled, or plus Ae1 scaled when the code is not 2. For
                ' example, Ai1 = 1.5 and mScala = 40 give x0 + 60.
                Xmed = x0 + CSng(mPonte.Ai1 * mScala)
            Else
                ' attacco
                sP.Color = Color.Blue
                Xmed = x0 + CSng(mPonte.Ae1 * mScala)
            End If
            ' The lines run from the segment start to Xmed on row syIni(0), then from Xmed to the
            ' segment end on row syFin(1).
            g.DrawLine(sP, sxIni(0), syIni(0), Xmed, syIni(0))
            g.DrawLine(sP, Xmed, syFin(1), sxFin(1), syFin(1))
            ' secondo
            If mPonte.cli.Bint(1) = 2 Then
                sP.Color = Color.Red
                Xmed = x0 + CSng(mPonte.Ai1 * mScala)
            Else
                sP.Color = Color.Blue
                Xmed = x0 + CSng(mPonte.Ae1 * mScala)
            End If
            g.DrawLine(sP, sxIni(2), syIni(2), Xmed, syIni(2))
            g.DrawLine(sP, Xmed, syFin(3), sxFin(3), syFin(3))

            sP.Color = Color.Orange
            g.DrawLine(sP, sxIni(0), syIni(0), sxFin(3), syFin(3))
            g.DrawLine(sP, sxFin(1), syFin(1), sxIni(2), syIni(2))
        End Using
    End Sub

    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)
        Dim X, Y As Single
        Using mFont As Font = New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            Dim pBrush As Brush = Brushes.Black

            X = (nx(0) + nx(1)) / 2.0F - 10
            Y = y0
            ' With no Case Else, a code other than 0, 1 or 2 leaves label 1 black, and label 2
            ' keeps label 1's colour.
            Select Case mPonte.cli.Bint(0)
                Case 0
                    pBrush = Brushes.Blue
                Case 1
                    pBrush = Brushes.Green
                Case 2
                    pBrush = Brushes.Red
            End Select
            g.DrawString("1", mFont, pBrush, X, Y)

            X = (nx(0) + nx(1)) / 2 - 10
            Y = y0 - hPix - 30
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

    ''' <summary>
    ''' Draws nothing for this layout, even when a Bint code is -2.
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)
    End Sub

End Class

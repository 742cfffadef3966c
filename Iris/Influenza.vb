' Four ClsGraf subclasses draw the structure held in mPonte, each for its own layout inside the
' pixel rectangle from x0 to x0+wPix and from y0-hPix (top) to y0 (bottom). Each DisegnaEstInt
' first calls CalcSxy, which fills the inherited arrays sxIni/syIni/sxFin/syFin with the start and
' end pixel of four elements (0 to 3), then strokes lines between those points, so the arrays are
' only valid after that call. Line and label colours follow mPonte.cli.Bint: 2 gives red, 0 blue
' and 1 green for labels, and -2 switches an element to physical coordinates or a terrain fill.
' ScriviNumStrutt numbers only the elements whose Lungh is above zero, and AmbIni/AmbFin redirect
' an element index to the next one when an element has zero length.
Option Explicit On 
''' <summary>
''' Layout whose two vertical sides are coloured by Bint(0) and Bint(1), drawn down to ny(0), with
''' orange links joining the scanned endpoints.
''' </summary>
Public Class ClsGrafSB
    Inherits ClsGraf
    ''' <summary>
    ''' CalcSxy must run first because every coordinate used below comes from the arrays it fills.
    ''' </summary>
    Protected Overrides Sub DisegnaEstInt(ByRef g As Drawing.Graphics)
        'calcola dp attraverso Sxy
        CalcSxy()
        Using P As New Pen(Color.Black, 2)

            ' A Bint value of 2 turns the left side red; any other value, including -2, draws it
            ' blue.
            If mPonte.cli.Bint(0) = 2 Then
                P.Color = Color.Red
            Else
                P.Color = Color.Blue
            End If
            ' The left line starts at the top-left scanned point and stays vertical, ending at row
            ' ny(0).
            g.DrawLine(P, sxIni(3), syIni(3), sxIni(3), ny(0))
            If mPonte.cli.Bint(1) = 2 Then
                P.Color = Color.Red
            Else
                P.Color = Color.Blue
            End If
            ' The right side mirrors the left, starting from the point found by scanning leftwards
            ' along the top edge.
            g.DrawLine(P, sxFin(2), syFin(2), sxFin(2), ny(0))
            ' The orange segments join the two bottom endpoints and the two top endpoints found by
            ' CalcSxy.
            P.Color = Color.Orange
            g.DrawLine(P, sxFin(0), syFin(0), sxIni(1), syIni(1))
            g.DrawLine(P, sxIni(3), syIni(3), sxFin(2), syFin(2))
        End Using
    End Sub
    ''' <summary>
    ''' Writes "1" at the left edge and "2" at the right edge, both centred between rows ny(0) and
    ''' ny(1) and raised 10 pixels.
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Using fo = New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            ' B is not reset before the second label, so a Bint(1) outside 0..2 reuses the colour
            ' chosen for label 1, or black if neither matched.
            Dim B As Brush = Brushes.Black
            Dim x As Single = x0
            ' Example: ny(0)=100 and ny(1)=300 give y=190.
            Dim y As Single = CSng((ny(0) + ny(1)) / 2) - 10
            Select Case mPonte.cli.Bint(0)
                Case 0
                    B = Brushes.Blue
                Case 1
                    B = Brushes.Green
                Case 2
                    B = Brushes.Red
            End Select
            g.DrawString("1", fo, B, x, y)
            ' The 10-pixel pull-back keeps label 2 inside the right edge of the drawing area.
            x = x0 + wPix - 10
            y = CSng((ny(0) + ny(1)) / 2) - 10
            Select Case mPonte.cli.Bint(1)
                Case 0
                    B = Brushes.Blue
                Case 1
                    B = Brushes.Green
                Case 2
                    B = Brushes.Red
            End Select
            g.DrawString("2", fo, B, x, y)
        End Using
    End Sub
    Public Sub New(ByVal po As Iris.ClsPonte)
        MyBase.New(po)
    End Sub
    ''' <summary>
    ''' Left empty, so this layout draws no terrain.
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Drawing.Graphics)
    End Sub
    ''' <summary>
    ''' Each endpoint starts one pixel inside a corner of the drawing area and moves pixel by pixel
    ''' until PuntoBordo reports a border pixel. Every loop stops on leaving the image, so a missing
    ''' border ends the scan at the edge and does not loop forever.
    ''' </summary>
    Protected Overrides Sub CalcSxy()
        'applica formule per calcolo sx sy dei paramenti esterni
        sxIni(0) = x0 + 1
        ' One pixel above the bottom edge, so the scan does not begin on the frame itself.
        syIni(0) = y0 - 1
        ' In the "Caso 1" valid case the start column moves from the area edge to column nx(0)+1.
        If mPonte.bVal And mPonte.Descr = "Caso 1" Then sxIni(0) = nx(0) + 1
        ' When SolSx has zero length the point stays at the bottom-left corner.
        If mPonte.SolSx.Lungh > 0 Then 'esiste
            ' Moves upward until a border pixel is found in column sxIni(0).
            While Not PuntoBordo(sxIni(0), syIni(0), 0)
                syIni(0) -= 1
                ' Stops when the scan passes the top of the image; syIni(0) is left at -1.
                If syIni(0) < 0 Then Exit While
            End While
        End If
        ' The x value set here is replaced at once by the next assignment, so the column used is
        ' nx(0)+1.
        sxFin(0) = x0 + 1
        syFin(0) = y0 - 1
        ' The scan starts just to the right of nx(0).
        sxFin(0) = nx(0) + 1
        While Not PuntoBordo(sxFin(0), syFin(0), 0)
            syFin(0) -= 1
            If syFin(0) < 0 Then Exit While
        End While
        ' After climbing to the border, stepping back down one row puts the point just inside it,
        ' and the horizontal scan then runs along that row.
        syFin(0) += 1
        ' Moves right along that row to the next border; the check stops it past the right edge of
        ' the area.
        While Not PuntoBordo(sxFin(0), syFin(0), 0)
            sxFin(0) += 1
            If sxFin(0) > x0 + wPix Then Exit While
        End While

        ' As with sxFin(0), the column set here is replaced by nx(1)-1 on the next line.
        sxIni(1) = x0 + wPix - 1
        syIni(1) = y0 - 1
        ' Mirror of sxFin(0): up from the bottom just left of nx(1), down one row, then leftwards.
        sxIni(1) = nx(1) - 1
        While Not PuntoBordo(sxIni(1), syIni(1), 0)
            syIni(1) -= 1
            If syIni(1) < 0 Then Exit While
        End While
        ' Steps back below the border before scanning left along that row.
        syIni(1) += 1
        While Not PuntoBordo(sxIni(1), syIni(1), 0)
            sxIni(1) -= 1
            If sxIni(1) < 0 Then Exit While
        End While
        ' The final +1/-1 moves the point one pixel right and one up, off the border pixel the
        ' scan stopped on.
        sxIni(1) += 1
        syIni(1) -= 1
        sxFin(1) = x0 + wPix - 1
        syFin(1) = y0 - 1
        ' With no SolDx the end point stays at the bottom-right corner.
        If mPonte.SolDx.Lungh > 0 Then 'esiste
            While Not PuntoBordo(sxFin(1), syFin(1), 0)
                syFin(1) -= 1
                If syFin(1) < 0 Then Exit While
            End While
        End If

        ' Starts one pixel inside the top-right corner and moves down only when SolDx exists.
        sxIni(2) = x0 + wPix - 1
        syIni(2) = y0 - hPix + 1
        ' The downward scan stops once it passes the bottom edge y0.
        If mPonte.SolDx.Lungh > 0 Then 'esiste
            While Not PuntoBordo(sxIni(2), syIni(2), 0)
                syIni(2) += 1
                If syIni(2) > y0 Then Exit While
            End While
        End If
        ' Moves left along the row just below the top edge until it meets a border.
        sxFin(2) = x0 + wPix - 1
        syFin(2) = y0 - hPix + 1
        ' For example, starting at x0+wPix-1=509 with a border at 480, the loop stops at 480.
        While Not PuntoBordo(sxFin(2), syFin(2), 0)
            sxFin(2) -= 1
            If sxFin(2) < 0 Then Exit While
        End While
        ' The +1 moves the point one pixel right of the border pixel; in that example it ends at
        ' 481.
        sxFin(2) += 1
        ' Top-left start, moving right along the same row until a border or past the right edge.
        sxIni(3) = x0 + 1
        syIni(3) = y0 - hPix + 1
        While Not PuntoBordo(sxIni(3), syIni(3), 0)
            sxIni(3) += 1
            If sxIni(3) > x0 + wPix Then Exit While
        End While
        ' Moves down from the top-left corner only when SolSx exists.
        sxFin(3) = x0 + 1
        syFin(3) = y0 - hPix + 1
        ' With no SolSx the point stays at the top-left corner, one pixel inside.
        If mPonte.SolSx.Lungh > 0 Then 'esiste
            While Not PuntoBordo(sxFin(3), syFin(3), 0)
                syFin(3) += 1
                If syFin(3) > y0 Then Exit While
            End While
        End If

        'inseriti per gestione tra
        For ambi = 0 To 3
            ' nAmb(ambi) - 1 is used as the Bint index for element ambi. A status of -2 replaces
            ' the scanned points with the element's stored physical coordinates.
            If mPonte.cli.Bint(mPonte.nAmb(ambi) - 1) = -2 Then
                ' The start x comes from mPonte's default indexed member, and the start y from
                ' PyIni.
                Dim pf As Double() = {mPonte(ambi), mPonte.PyIni(ambi)}
                Dim Pg = CoordFisToGraf(pf)
                sxIni(ambi) = Pg(0)
                syIni(ambi) = Pg(1)
                pf = {mPonte.PxFin(ambi), mPonte.PyFin(ambi)}
                Pg = CoordFisToGraf(pf)
                sxFin(ambi) = Pg(0)
                syFin(ambi) = Pg(1)
                ' Each converted point is clamped to the drawing rectangle. Example: x0=10,
                ' wPix=200 and a converted x of 215 give 210.
                If sxIni(ambi) < x0 Then sxIni(ambi) = x0
                If sxIni(ambi) > x0 + wPix Then sxIni(ambi) = x0 + wPix
                If sxFin(ambi) < x0 Then sxFin(ambi) = x0
                If sxFin(ambi) > x0 + wPix Then sxFin(ambi) = x0 + wPix
                If syIni(ambi) > y0 Then syIni(ambi) = y0
                If syIni(ambi) < y0 - hPix Then syIni(ambi) = y0 - hPix
                If syFin(ambi) > y0 Then syFin(ambi) = y0
                If syFin(ambi) < y0 - hPix Then syFin(ambi) = y0 - hPix
            End If
        Next
    End Sub
    ''' <summary>
    ''' The labels are numbered in the order SolSx, ParInf, SolDx, ParSup, counting only elements
    ''' with a positive length, so the numbers have no gaps. Example: when SolSx has zero length,
    ''' ParInf gets "1".
    ''' </summary>
    Protected Overrides Sub ScriviNumStrutt(ByRef g As Drawing.Graphics)
        Dim d As Brush = Brushes.Black 'colore default scritta 
        Using f As New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
            Dim x As Single, y As Single
            Dim nS As Integer = 0
            'top
            If mPonte.SolSx.Lungh > 0 Then
                ' nS is incremented before drawing, so numbering starts at 1.
                nS += 1
                x = x0 - 20
                ' The previous x0-20 value is replaced; the label sits 20 pixels left of column
                ' nx(0).
                x = nx(0) - 20
                y = CSng((ny(0) + ny(1)) / 2) - 20
                g.DrawString(nS.ToString, f, d, x, y)
            End If
            'left
            If mPonte.ParInf.Lungh > 0 Then
                ' Centred horizontally between nx(0) and nx(1) and placed at the bottom edge y0.
                nS += 1
                x = CSng((nx(0) + nx(1)) / 2) - 10
                y = y0
                g.DrawString(nS.ToString, f, d, x, y)
            End If
            'right
            If mPonte.SolDx.Lungh > 0 Then
                nS += 1
                x = x0 + wPix
                x = nx(1)
                y = CSng((ny(0) + ny(1)) / 2) - 20
                g.DrawString(nS.ToString, f, d, x, y)
            End If
            'bottom
            If mPonte.ParSup.Lungh > 0 Then
                nS += 1
                x = CSng((nx(0) + nx(1)) / 2) - 10
                y = y0 - hPix - 30
                g.DrawString(nS.ToString, f, d, x, y)
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Returns Index unchanged unless the element it names has zero length. Element 0 then maps to
    ''' 3 when SolSx is missing, and element 2 maps to 3 when ParInf is missing.
    ''' </summary>
    Protected Overrides Function AmbIni(ByVal Index As Integer) As Integer
        AmbIni = Index
        Select Case Index
            Case 0
                If mPonte.SolSx.Lungh = 0 Then AmbIni = 3
            Case 2
                If mPonte.ParInf.Lungh = 0 Then AmbIni = 3
        End Select
    End Function
    ''' <summary>
    ''' Maps end indexes. Example: ParInf=5 and SolDx=0 give a product of 0, so index 1 maps to 2.
    ''' </summary>
    Protected Overrides Function AmbFin(ByVal Index As Integer) As Integer
        AmbFin = Index
        Select Case Index
            Case 1
                ' The product is zero when either length is zero, so one test covers both missing
                ' cases.
                If mPonte.ParInf.Lungh * mPonte.SolDx.Lungh = 0 Then AmbFin = 2
            Case 2
                If mPonte.ParInf.Lungh * mPonte.ParSup.Lungh = 0 Then AmbFin = 3
        End Select
    End Function
End Class
''' <summary>
''' Layout whose bottom and top edges are coloured by Bint(0) and Bint(1), with orange sides joining
''' the scanned corners.
''' </summary>
Public Class ClsGrafSN
    Inherits ClsGraf
    ''' <summary>
    ''' The arrays must be filled before drawing, as in the other layouts.
    ''' </summary>
    Protected Overrides Sub DisegnaEstInt(ByRef g As Drawing.Graphics)
        'calcola dp attraverso Sxy
        CalcSxy()
        Using P As New Pen(Color.Black, 2)

            ' In the "Caso 1" valid case the fixed grid lines nx/ny are drawn directly: ny(0) in
            ' red, ny(1) and column nx(0) in blue. Only the right orange side uses scanned points.
            If mPonte.bVal And mPonte.Descr = "Caso 1" Then
                P.Color = Color.Red
                g.DrawLine(P, nx(0), ny(0), nx(1), ny(0))
                P.Color = Color.Blue
                g.DrawLine(P, nx(0), ny(1), nx(1), ny(1))
                g.DrawLine(P, nx(0), ny(0), nx(0), ny(1))
                P.Color = Color.Orange
                g.DrawLine(P, sxFin(1), syFin(1), sxIni(2), syIni(2))

            Else
                ' The bottom edge is drawn in two halves meeting at the centre column. Each half
                ' keeps its own scanned row, so the left and right ends may sit at different
                ' heights.
                If mPonte.cli.Bint(0) = 2 Then
                    P.Color = Color.Red
                Else
                    P.Color = Color.Blue
                End If
                ' The left half runs at row syIni(0) and the right half at row syFin(1).
                g.DrawLine(P, sxIni(0), syIni(0), (nx(0) + nx(1)) / 2, syIni(0))
                g.DrawLine(P, (nx(0) + nx(1)) / 2, syFin(1), sxFin(1), syFin(1))

                If mPonte.cli.Bint(1) = 2 Then
                    P.Color = Color.Red
                Else
                    P.Color = Color.Blue
                End If
                ' The top edge uses rows syIni(2) and syFin(3) in the same split way, coloured by
                ' Bint(1).
                g.DrawLine(P, sxIni(2), syIni(2), (nx(0) + nx(1)) / 2, syIni(2))
                g.DrawLine(P, (nx(0) + nx(1)) / 2, syFin(3), sxFin(3), syFin(3))
                P.Color = Color.Orange
                ' The orange lines are the left side (bottom-left to top-left) and the right side
                ' (bottom-right to top-right).
                g.DrawLine(P, sxIni(0), syIni(0), sxFin(3), syFin(3))
                g.DrawLine(P, sxFin(1), syFin(1), sxIni(2), syIni(2))
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Writes "1" centred under the bottom edge and "2" centred 30 pixels above the top edge.
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Using fo = New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            Dim B As Brush = Brushes.Black
            ' Shifted 10 pixels left so the single digit sits roughly on the centre column.
            Dim x As Single = CSng((nx(0) + nx(1)) / 2) - 10
            Dim y As Single = y0
            Select Case mPonte.cli.Bint(0)
                Case 0
                    B = Brushes.Blue
                Case 1
                    B = Brushes.Green
                Case 2
                    B = Brushes.Red
            End Select
            g.DrawString("1", fo, B, x, y)
            x = CSng((nx(0) + nx(1)) / 2) - 10
            ' Example: y0=320 and hPix=300 give -10, which the next line clamps to 0.
            y = y0 - hPix - 30
            ' Keeps the top label from being placed above the top of the image.
            If y < 0 Then y = 0
            Select Case mPonte.cli.Bint(1)
                Case 0
                    B = Brushes.Blue
                Case 1
                    B = Brushes.Green
                Case 2
                    B = Brushes.Red
            End Select
            g.DrawString("2", fo, B, x, y)
        End Using
    End Sub
    Public Sub New(ByRef po As Iris.ClsPonte)
        MyBase.New(po)
    End Sub
    ''' <summary>
    ''' Left empty, so this layout draws no terrain.
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Drawing.Graphics)
    End Sub
    ''' <summary>
    ''' Endpoints 0 and 1 lie on the bottom corners and endpoints 2 and 3 on the top corners. Points
    ''' 1 and 3 always scan vertically. Point 2 always scans down, while 0 and 3 move horizontally
    ''' only when their element exists.
    ''' </summary>
    Protected Overrides Sub CalcSxy()
        'applica formule per calcolo sx sy dei paramenti esterni
        sxIni(0) = x0 + 1
        ' Starts one pixel above the bottom edge; "Caso 1" moves the column to nx(0)+1.
        syIni(0) = y0 - 1
        If mPonte.bVal And mPonte.Descr = "Caso 1" Then sxIni(0) = nx(0) + 1
        While Not PuntoBordo(sxIni(0), syIni(0), 0)
            syIni(0) -= 1
            If syIni(0) < 0 Then Exit While
        End While
        sxFin(0) = x0 + 1
        syFin(0) = y0 - 1
        ' With no ParInf, sxFin(0) stays at the bottom-left corner.
        If mPonte.ParInf.Lungh > 0 Then 'esiste
            While Not PuntoBordo(sxFin(0), syFin(0), 0)
                sxFin(0) += 1
                If sxFin(0) > x0 + wPix Then Exit While
            End While
        End If

        ' Moves leftwards from the bottom-right corner only when ParInf exists.
        sxIni(1) = x0 + wPix - 1
        syIni(1) = y0 - 1
        If mPonte.ParInf.Lungh > 0 Then 'esiste
            While Not PuntoBordo(sxIni(1), syIni(1), 0)
                sxIni(1) -= 1
                If sxIni(1) < 0 Then Exit While
            End While
        End If
        sxFin(1) = x0 + wPix - 1
        syFin(1) = y0 - 1
        ' Climbs from the bottom-right corner; the loop stops above the image top at -1.
        While Not PuntoBordo(sxFin(1), syFin(1), 0)
            syFin(1) -= 1
            If syFin(1) < 0 Then Exit While
        End While

        ' Descends from the top-right corner; the loop stops once past y0.
        sxIni(2) = x0 + wPix - 1
        syIni(2) = y0 - hPix + 1
        While Not PuntoBordo(sxIni(2), syIni(2), 0)
            syIni(2) += 1
            If syIni(2) > y0 Then Exit While
        End While
        sxFin(2) = x0 + wPix - 1
        syFin(2) = y0 - hPix + 1
        ' Moves left along the top row only when ParSup exists.
        If mPonte.ParSup.Lungh > 0 Then 'esiste
            While Not PuntoBordo(sxFin(2), syFin(2), 0)
                sxFin(2) -= 1
                If sxFin(2) < 0 Then Exit While
            End While
        End If
        sxIni(3) = x0 + 1
        syIni(3) = y0 - hPix + 1
        If mPonte.ParSup.Lungh > 0 Then 'esiste
            While Not PuntoBordo(sxIni(3), syIni(3), 0)
                sxIni(3) += 1
                If sxIni(3) > x0 + wPix Then Exit While
            End While
        End If
        sxFin(3) = x0 + 1
        syFin(3) = y0 - hPix + 1
        While Not PuntoBordo(sxFin(3), syFin(3), 0)
            syFin(3) += 1
            If syFin(3) > y0 Then Exit While
        End While

        'inseriti per gestione tra
        For ambi = 0 To 3
            ' As in ClsGrafSB, a -2 status takes the points from mPonte's physical coordinates,
            ' converted and then clamped to the drawing rectangle.
            If mPonte.cli.Bint(mPonte.nAmb(ambi) - 1) = -2 Then
                Dim pf As Double() = {mPonte(ambi), mPonte.PyIni(ambi)}
                Dim Pg = CoordFisToGraf(pf)
                sxIni(ambi) = Pg(0)
                syIni(ambi) = Pg(1)
                pf = {mPonte.PxFin(ambi), mPonte.PyFin(ambi)}
                Pg = CoordFisToGraf(pf)
                sxFin(ambi) = Pg(0)
                syFin(ambi) = Pg(1)
                If sxIni(ambi) < x0 Then sxIni(ambi) = x0
                If sxIni(ambi) > x0 + wPix Then sxIni(ambi) = x0 + wPix
                If sxFin(ambi) < x0 Then sxFin(ambi) = x0
                If sxFin(ambi) > x0 + wPix Then sxFin(ambi) = x0 + wPix
                If syIni(ambi) > y0 Then syIni(ambi) = y0
                If syIni(ambi) < y0 - hPix Then syIni(ambi) = y0 - hPix
                If syFin(ambi) > y0 Then syFin(ambi) = y0
                If syFin(ambi) < y0 - hPix Then syFin(ambi) = y0 - hPix
            End If
        Next
    End Sub
    ''' <summary>
    ''' Index 1 maps to 2 and index 2 maps to 3 when ParInf has zero length; every other index is
    ''' returned unchanged.
    ''' </summary>
    Protected Overrides Function AmbIni(ByVal Index As Integer) As Integer
        AmbIni = Index
        Select Case Index
            Case 1
                If mPonte.ParInf.Lungh = 0 Then AmbIni = 2
            Case 2
                If mPonte.ParInf.Lungh = 0 Then AmbIni = 3
        End Select
    End Function
End Class
''' <summary>
''' Layout with three numbered elements. The colours of the side lines depend on which of Bint(0..2)
''' equal 2, and areas with status -2 are filled as terrain.
''' </summary>
Public Class ClsGrafT
    Inherits ClsGraf
    Public Sub New(ByRef po As Iris.ClsPonte)
        MyBase.New(po)
    End Sub
    ''' <summary>
    ''' The brush is chosen afresh for each label. Values other than 0, 1, 2 and -2 give black, so
    ''' no colour carries over between labels.
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim x As Single, y As Single

        Using fo = New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            Dim B As Brush = Brushes.Black
            For nump As Integer = 0 To 2
                ' -2 marks the terrain status, the same value DisegnaTerreno fills.
                Select Case mPonte.cli.Bint(nump)
                    Case 0
                        B = Brushes.Blue
                    Case 1
                        B = Brushes.Green
                    Case 2
                        B = Brushes.Red
                    Case -2
                        B = Brushes.Brown
                    Case Else
                        B = Brushes.Black
                End Select
                ' Label 1 goes under the bottom edge. Labels 2 and 3 sit half a scale unit outside
                ' columns nx(1) and nx(0), raised above row ny(1).
                Select Case nump
                    Case 0
                        x = CSng((nx(0) + nx(1)) / 2) - 10
                        y = y0
                    Case 1
                        ' Example: mScala=40 places label 2 20 pixels right of nx(1) and 20 pixels
                        ' above ny(1).
                        x = nx(1) + CSng(mScala * 0.5)
                        y = ny(1) - CSng(mScala * 0.5)
                    Case 2
                        x = nx(0) - CSng(mScala * 0.5)
                        y = ny(1) - CSng(mScala * 0.5)
                End Select
                g.DrawString((nump + 1).ToString, fo, B, x, y)
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Exactly one of the six pattern blocks below can match, one for each mix of Bint(0..2) values
    ''' that are 2 and below 2. With all three below 2 or all three equal to 2, only the orange
    ''' lines are drawn. Values above 2 match no block.
    ''' </summary>
    Protected Overrides Sub DisegnaEstInt(ByRef g As Drawing.Graphics)
        CalcSxy()
        Using RossoP As New Pen(Color.Red, 2)
            Using BluP As New Pen(Color.Blue, 2)
                ' Only Bint(2)=2: the left L-shaped path is red and the path from the top-right
                ' corner is blue.
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then                        'sol sx
                    g.DrawLine(RossoP, sxIni(3), syIni(3), sxIni(3), syFin(3))
                    g.DrawLine(RossoP, sxIni(3), syFin(3), sxFin(3), syFin(3))
                    'sol dx 
                    g.DrawLine(BluP, sxFin(2), syFin(2), sxFin(2), syIni(0))
                    g.DrawLine(BluP, sxFin(2), syIni(0), sxIni(0), syIni(0))
                End If
                ' Only Bint(1)=2: the red path follows the top-right point, and the blue one joins
                ' the bottom-right and top-left points.
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
                    g.DrawLine(RossoP, sxIni(2), syIni(2), sxFin(2), syIni(2))
                    g.DrawLine(RossoP, sxFin(2), syIni(2), sxFin(2), syFin(2))
                    'parete inferiore 
                    g.DrawLine(BluP, sxFin(1), syFin(1), sxIni(3), syFin(1))
                    g.DrawLine(BluP, sxIni(3), syFin(1), sxIni(3), syIni(3))
                End If
                ' Bint(1) and Bint(2) are 2: the top and bottom edges are red. The blue edge
                ' splits at the midpoint between sxIni(3) and sxFin(2).
                If mPonte.cli.Bint(0) < 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) = 2 Then
                    'parete superiore 
                    g.DrawLine(RossoP, sxFin(3), syFin(3), sxIni(3), syFin(3))
                    'parere inf
                    g.DrawLine(RossoP, sxFin(2), syIni(2), sxIni(2), syIni(2))
                    'soletta dx
                    g.DrawLine(BluP, sxIni(0), syIni(0), (sxIni(3) + sxFin(2)) / 2, syIni(0))
                    g.DrawLine(BluP, (sxIni(3) + sxFin(2)) / 2, syFin(1), sxFin(1), syFin(1))
                End If
                ' Only Bint(0)=2: the colours are swapped from the previous block, with the top
                ' and bottom edges blue and the split edge red.
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) < 2 Then
                    'parete superiore 
                    g.DrawLine(BluP, sxFin(3), syFin(3), sxIni(3), syFin(3))
                    'parete inferiore 
                    g.DrawLine(BluP, sxFin(2), syIni(2), sxIni(2), syIni(2))
                    'soletta sinistra 
                    g.DrawLine(RossoP, sxIni(0), syIni(0), (sxIni(3) + sxFin(2)) / 2, syIni(0))
                    g.DrawLine(RossoP, (sxIni(3) + sxFin(2)) / 2, syFin(1), sxFin(1), syFin(1))
                End If

                ' Bint(0) and Bint(2) are 2: the same paths as the Bint(1)-only case with the
                ' colours reversed.
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) < 2 And mPonte.cli.Bint(2) = 2 Then
                    'Solettas Sx
                    g.DrawLine(BluP, sxIni(2), syIni(2), sxFin(2), syIni(2))
                    g.DrawLine(BluP, sxFin(2), syIni(2), sxFin(2), syFin(2))
                    'soletta DX
                    g.DrawLine(RossoP, sxFin(1), syFin(1), sxIni(3), syFin(1))
                    g.DrawLine(RossoP, sxIni(3), syFin(1), sxIni(3), syIni(3))
                End If

                ' Bint(0) and Bint(1) are 2: the same paths as the Bint(2)-only case with the
                ' colours reversed.
                If mPonte.cli.Bint(0) = 2 And mPonte.cli.Bint(1) = 2 And mPonte.cli.Bint(2) < 2 Then
                    'Solettas Sx
                    g.DrawLine(BluP, sxIni(3), syIni(3), sxIni(3), syFin(3))
                    g.DrawLine(BluP, sxIni(3), syFin(3), sxFin(3), syFin(3))
                    'soletta DX
                    g.DrawLine(RossoP, sxFin(2), syFin(2), sxFin(2), syIni(0))
                    g.DrawLine(RossoP, sxFin(2), syIni(0), sxIni(0), syIni(0))
                End If
            End Using
        End Using
        ' The three orange links are drawn in every case, after the coloured pens are released.
        Using PArancio As New Pen(Color.Orange, 2)
            g.DrawLine(PArancio, sxIni(0), syIni(0), sxFin(3), syFin(3))
            g.DrawLine(PArancio, sxIni(2), syIni(2), sxFin(1), syFin(1))
            g.DrawLine(PArancio, sxIni(3), syIni(3), sxFin(2), syFin(2))
        End Using
    End Sub
    ''' <summary>
    ''' Fills a rectangle for each element whose Bint status is -2, using the grid columns nx and
    ''' rows ny as its bounds.
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Drawing.Graphics)
        Dim x As Single, y As Single, L As Single, H As Single

        ' The fill colour comes from the shared palette lookup for the "TRN" key.
        Using B As New SolidBrush(it.zenvozo.base.ZenvozoGraf.Colore("TRN"))
            For ambi As Integer = 0 To 3
                ' Only index values 0, 1 and 2 have a rectangle defined below.
                If mPonte.cli.Bint(ambi) = -2 Then
                    Select Case ambi
                        Case 0
                            x = x0
                            y = ny(0)
                            ' Element 0 covers the band from row ny(0) down to the bottom edge,
                            ' from x0 to column nx(2).
                            L = nx(2) - x0
                            H = y0 - ny(0)
                        Case 1
                            x = nx(1)
                            y = ny(2)
                            L = nx(2) - nx(1)
                            H = ny(1) - ny(2)

                        Case 2
                            x = x0
                            y = ny(2)
                            L = nx(0) - x0
                            H = ny(1) - ny(2)
                    End Select
                    ' Width and height come from differences of the grid lines, so they are
                    ' positive only when nx and ny increase in the order used.
                    g.FillRectangle(B, x, y, L, H)
                End If
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Numbering counts only the elements present, in the order SolSx, SolDx, ParSup. Example: with
    ''' no SolSx, SolDx is labelled "1".
    ''' </summary>
    Protected Overrides Sub ScriviNumStrutt(ByRef g As Drawing.Graphics)
        Dim d As Brush = Brushes.Black 'colore default scritta 
        Using f As New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
            Dim x As Single, y As Single
            ' Unlike ClsGrafSB, ParInf is not numbered here.
            Dim nS As Integer = 0
            'left
            If mPonte.SolSx.Lungh > 0 Then
                nS += 1
                x = x0 - 20
                y = CSng((ny(0) + ny(1)) / 2) - 20
                g.DrawString(nS.ToString, f, d, x, y)
            End If
            'right
            If mPonte.SolDx.Lungh > 0 Then
                nS += 1
                x = x0 + wPix
                y = CSng((ny(0) + ny(1)) / 2) - 20
                g.DrawString(nS.ToString, f, d, x, y)
            End If
            'bottom
            If mPonte.ParSup.Lungh > 0 Then
                nS += 1
                x = CSng((nx(0) + nx(1)) / 2) - 10
                y = y0 - hPix - 30
                g.DrawString(nS.ToString, f, d, x, y)
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Index 0 with no SolSx maps to 2 when ParSup is also missing and to 3 otherwise. Indexes 1
    ''' and 2 always move to the next index, and others are unchanged.
    ''' </summary>
    Protected Overrides Function AmbIni(ByVal Index As Integer) As Integer
        AmbIni = Index
        If Index = 0 AndAlso mPonte.SolSx.Lungh = 0 Then
            If mPonte.ParSup.Lungh = 0 Then AmbIni = 2 Else AmbIni = 3
        ElseIf Index = 1 OrElse Index = 2 Then
            ' Example: Index 2 returns 3.
            AmbIni = Index + 1
        End If
    End Function
    ''' <summary>
    ''' Index 1 maps to 3 when ParSup is missing and to 2 otherwise. Indexes 0 and 2 move to the
    ''' next index.
    ''' </summary>
    Protected Overrides Function AmbFin(ByVal Index As Integer) As Integer
        AmbFin = Index
        If Index = 1 Then
            If mPonte.ParSup.Lungh = 0 Then AmbFin = 3 Else AmbFin = 2
        ElseIf Index = 0 OrElse Index = 2 Then
            ' Example: Index 0 returns 1.
            AmbFin = Index + 1
        End If
    End Function
End Class
''' <summary>
''' Layout whose left and right sides each run as two vertical pieces meeting at a row chosen by
''' Bfin. This class does not override CalcSxy, so the inherited one fills the endpoint arrays.
''' </summary>
Public Class ClsGrafW
    Inherits ClsGraf
    ''' <summary>
    ''' Both labels are placed on the vertical middle of the area, just outside its left and right
    ''' edges, at a distance that scales with the font size.
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, ByVal AltFont As Integer)
        Dim x As Single, y As Single

        Using fo = New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
            ' As in ClsGrafSB, B is not reset, so an unmatched Bint(1) keeps label 1's colour.
            Dim B As Brush = Brushes.Black
            Select Case mPonte.cli.Bint(0)
                Case 0
                    B = Brushes.Blue
                Case 1
                    B = Brushes.Green
                Case 2
                    B = Brushes.Red
            End Select
            ' Example: AltFont=12 puts label 1 24 pixels left of x0.
            x = x0 - 2 * fo.Size
            y = y0 - CSng((hPix / 2) + fo.Size)
            g.DrawString("1", fo, B, x, y)
            Select Case mPonte.cli.Bint(1)
                Case 0
                    B = Brushes.Blue
                Case 1
                    B = Brushes.Green
                Case 2
                    B = Brushes.Red
            End Select
            ' Same row as label 1, two font sizes beyond the right edge.
            x = x0 + wPix + fo.Size * 2
            g.DrawString("2", fo, B, x, y)
        End Using
    End Sub
    Public Sub New(ByRef po As Iris.ClsPonte)
        MyBase.New(po)
    End Sub
    ''' <summary>
    ''' The meeting row depends on Bfin. The upper piece runs from the top point down to that row,
    ''' and the lower piece runs from that row down to the bottom point.
    ''' </summary>
    Protected Overrides Sub DisegnaEstInt(ByRef g As Drawing.Graphics)
        'calcola dp attraverso Sxy
        CalcSxy()
        Using P As New Pen(Color.Black, 2)

            If mPonte.cli.Bint(0) = 2 Then
                P.Color = Color.Red
            Else
                P.Color = Color.Blue
            End If
            Select Case mPonte.Bfin
                ' 0 and 3 both meet at the midpoint between ny(0) and ny(1); for example, 100 and
                ' 300 give 200.
                Case 0, 3

                    g.DrawLine(P, sxIni(3), syIni(3), sxIni(3), CSng((ny(0) + ny(1)) / 2))
                    g.DrawLine(P, sxFin(0), CSng((ny(0) + ny(1)) / 2), sxFin(0), syFin(0))
                ' 1 meets at row ny(0).
                Case 1
                    g.DrawLine(P, sxIni(3), syIni(3), sxIni(3), ny(0))
                    g.DrawLine(P, sxFin(0), ny(0), sxFin(0), syFin(0))
                ' 2 meets at row ny(1). Any other Bfin value draws neither piece.
                Case 2
                    g.DrawLine(P, sxIni(3), syIni(3), sxIni(3), ny(1))
                    g.DrawLine(P, sxFin(0), ny(1), sxFin(0), syFin(0))
            End Select

            If mPonte.cli.Bint(1) = 2 Then
                P.Color = Color.Red
            Else
                P.Color = Color.Blue
            End If
            ' The right side uses the same Bfin choice, with sxFin(2) above and sxIni(1) below.
            Select Case mPonte.Bfin
                Case 0, 3

                    g.DrawLine(P, sxFin(2), syFin(2), sxFin(2), CSng((ny(0) + ny(1)) / 2))
                    g.DrawLine(P, sxIni(1), CSng((ny(0) + ny(1)) / 2), sxIni(1), syIni(1))
                Case 1
                    g.DrawLine(P, sxFin(2), syFin(2), sxFin(2), ny(0))
                    g.DrawLine(P, sxIni(1), ny(0), sxIni(1), syIni(1))
                Case 2
                    g.DrawLine(P, sxFin(2), syFin(2), sxFin(2), ny(1))
                    g.DrawLine(P, sxIni(1), ny(1), sxIni(1), syIni(1))
            End Select
            ' The orange lines join the two bottom points and the two top points.
            P.Color = Color.Orange
            g.DrawLine(P, sxFin(0), syFin(0), sxIni(1), syIni(1))
            g.DrawLine(P, sxIni(3), syIni(3), sxFin(2), syFin(2))
        End Using
    End Sub
    ''' <summary>
    ''' Left empty, so this layout draws no terrain.
    ''' </summary>
    Protected Overrides Sub DisegnaTerreno(ByRef g As Drawing.Graphics)
    End Sub
End Class

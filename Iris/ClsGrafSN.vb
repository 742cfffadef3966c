' Draws a frame view on a Graphics surface as a ClsGraf subclass. DisegnaEstInt calls CalcSxy
' first, which fills the shared start and end point arrays by scanning in steps of 1 from just
' inside each corner of the rectangle until PuntoBordo reports a border. CalcSxy then replaces any
' pair whose Bint entry is -2 with clamped physical coordinates, and the drawing joins the
' resulting points in colours chosen by mPonte.cli.Bint. ScriviNumAmb labels two positions, and
' AmbIni remaps indices when ParInf has zero length.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports it.zenvozo.base.ZenvozoGraf
Public Class ClsGrafSN
    Inherits ClsGraf

    ''' <summary>
    ''' When bVal is set and Descr is "Caso 1", fixed lines at ny(0) (red) and ny(1) (blue) span
    ''' nx(0)..nx(1), a blue vertical joins them at nx(0), and one orange line joins end point 1 to
    ''' start point 2. Otherwise, each of Bint(0) and Bint(1) colours two horizontal half-segments
    ''' that meet at the midpoint x of nx(0) and nx(1), red for 2 and blue for any other value. For
    ''' example, nx(0) = 100 and nx(1) = 300 put the midpoint at x = 200.
    ''' </summary>
    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)

        CalcSxy()
        Dim pen As New Pen(Color.Black, 2)

        If mPonte.bVal And mPonte.Descr = "Caso 1" Then
            pen.Color = Color.Red
            g.DrawLine(pen, nx(0), ny(0), nx(1), ny(0))

            pen.Color = Color.Blue
            g.DrawLine(pen, nx(0), ny(1), nx(1), ny(1))

            g.DrawLine(pen, nx(0), ny(0), nx(0), ny(1))

            pen.Color = Color.Orange
            g.DrawLine(pen, sxFin(1), syFin(1), sxIni(2), syIni(2))
        Else
            If mPonte.cli.Bint(0) = 2 Then
                pen.Color = Color.Red
            Else
                pen.Color = Color.Blue
            End If
            g.DrawLine(pen, sxIni(0), syIni(0), (nx(0) + nx(1)) / 2, syIni(0))
            g.DrawLine(pen, (nx(0) + nx(1)) / 2, syFin(1), sxFin(1), syFin(1))


            If mPonte.cli.Bint(1) = 2 Then
                pen.Color = Color.Red
            Else
                pen.Color = Color.Blue
            End If


            g.DrawLine(pen, sxIni(2), syIni(2), (nx(0) + nx(1)) / 2, syIni(2))
            g.DrawLine(pen, (nx(0) + nx(1)) / 2, syFin(3), sxFin(3), syFin(3))

            pen.Color = Color.Orange
            g.DrawLine(pen, sxIni(0), syIni(0), sxFin(3), syFin(3))
            g.DrawLine(pen, sxFin(1), syFin(1), sxIni(2), syIni(2))

        End If
        pen.Dispose()


    End Sub

    ''' <summary>
    ''' Label 1 goes at the bottom edge y0, and label 2 goes 30 units above the top edge; both sit
    ''' 10 units left of the midpoint of nx(0) and nx(1).
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)

        Dim f As New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim b As Brush = Brushes.Black
        Dim Px, Py As Single
        'riferimento fisso al punto di inserimento dello spessore
        Px = (nx(0) + nx(1)) / 2 - 10
        Py = y0

        Select Case mPonte.cli.Bint(0)
            Case 0 : b = Brushes.Blue
            Case 1 : b = Brushes.Green
            Case 2 : b = Brushes.Red
        End Select
        g.DrawString("1", f, b, Px, Py)

        Px = (nx(0) + nx(1)) / 2 - 10
        Py = y0 - hPix - 30
        ' Keeps label 2 on the surface when the top edge is near 0: y0 = 100 and hPix = 90 give
        ' -20, which becomes 0.
        If Py < 0 Then Py = 0
        Select Case mPonte.cli.Bint(1)
            Case 0 : b = Brushes.Blue
            Case 1 : b = Brushes.Green
            Case 2 : b = Brushes.Red
        End Select
        g.DrawString("2", f, b, Px, Py)
        f.Dispose()

    End Sub

    Public Sub New(ByRef po As ClsPonte)
        MyBase.New(po)

    End Sub

    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)

    End Sub
    ''' <summary>
    ''' Uses the same corner-scan scheme, but here the ParInf and ParSup tests guard the horizontal
    ''' scans. Without ParInf, end point 0 and start point 1 stay at the bottom corners; without
    ''' ParSup, end point 2 and start point 3 stay at the top corners.
    ''' </summary>
    Protected Overrides Sub CalcSxy()
        'rettangolo di riferimento di altezza b e larghezza l
        '+ per le solette e le pareti considero l'asse medio dello spessore
        'punti iniziali delle versioni di calcolo
        'Rettangolo con incastro di SX sotto e cerniera DX sotto
        sxIni(0) = x0 + 1
        syIni(0) = y0 - 1
        '### Cerniera a DX e cerniera a sotto
        If mPonte.bVal And mPonte.Descr = "Caso 1" Then
            sxIni(0) = nx(0) + 1
        End If
        Do While Not PuntoBordo(sxIni(0), syIni(0), 0)
            syIni(0) -= 1
            If syIni(0) < 0 Then Exit Do
        Loop
        '### Cerniera a DX e cerniera a sotto
        sxFin(0) = x0 + 1
        syFin(0) = y0 - 1
        If mPonte.ParInf.Lungh > 0 Then
            Do While Not PuntoBordo(sxFin(0), syFin(0), 0)
                sxFin(0) += 1
                If sxFin(0) > x0 + wPix Then Exit Do
            Loop
        End If

        sxIni(1) = x0 + wPix - 1
        syIni(1) = y0 - 1
        If mPonte.ParInf.Lungh > 0 Then
            Do While Not PuntoBordo(sxIni(1), syIni(1), 0)
                sxIni(1) -= 1
                If sxIni(1) < 0 Then Exit Do
            Loop
        End If
        '### Cerniera a DX e cerniera in alto
        sxFin(1) = x0 + wPix - 1
        syFin(1) = y0 - 1
        Do While Not PuntoBordo(sxFin(1), syFin(1), 0)
            syFin(1) -= 1
            If syFin(1) < 0 Then Exit Do
        Loop

        sxIni(2) = x0 + wPix - 1
        syIni(2) = y0 - hPix + 1
        Do While Not PuntoBordo(sxIni(2), syIni(2), 0)
            syIni(2) += 1
            If syIni(2) > y0 Then Exit Do
        Loop
        '###-Incastro DX sopra, cerniera SX sopra
        sxFin(2) = x0 + wPix - 1
        syFin(2) = y0 - hPix + 1
        If mPonte.ParSup.Lungh > 0 Then
            Do While Not PuntoBordo(sxFin(2), syFin(2), 0)
                sxFin(2) -= 1
                If sxFin(2) < 0 Then Exit Do
            Loop
        End If

        sxIni(3) = x0 + 1
        syIni(3) = y0 - hPix + 1
        If mPonte.ParSup.Lungh > 0 Then
            Do While Not PuntoBordo(sxIni(3), syIni(3), 0)
                sxIni(3) += 1 ' punto iniziale in alto a sx
                If sxIni(3) > x0 + wPix Then Exit Do
            Loop
        End If
        '###-Incastro SX sopra, cerniera SX sotto
        sxFin(3) = x0 + 1
        syFin(3) = y0 - hPix + 1
        Do While Not PuntoBordo(sxFin(3), syFin(3), 0)
            syFin(3) += 1
            If syFin(3) > y0 Then Exit Do
        Loop
        ' Pairs whose Bint entry, found through nAmb(bs) - 1, equals -2 take converted physical
        ' coordinates instead, clamped to x0..x0+wPix and y0-hPix..y0.
        Dim pk() As Double, pp() As Single
        For bs As Integer = 0 To 3
            If mPonte.cli.Bint(mPonte.nAmb(bs) - 1) = -2 Then
                pk = {mPonte(bs), mPonte.PyIni(bs)}
                pp = CoordFisToGraf(pk)
                sxIni(bs) = pp(0) : syIni(bs) = pp(1)
                pk = {mPonte.PxFin(bs), mPonte.PyFin(bs)}
                pp = CoordFisToGraf(pk)
                sxFin(bs) = pp(0) : syFin(bs) = pp(1)
                If sxIni(bs) < x0 Then sxIni(bs) = x0
                If sxIni(bs) > x0 + wPix Then sxIni(bs) = x0 + wPix
                If sxFin(bs) < x0 Then sxFin(bs) = x0
                If sxFin(bs) > x0 + wPix Then sxFin(bs) = x0 + wPix
                If syIni(bs) > y0 Then syIni(bs) = y0
                If syIni(bs) < y0 - hPix Then syIni(bs) = y0 - hPix
                If syFin(bs) > y0 Then syFin(bs) = y0
                If syFin(bs) < y0 - hPix Then syFin(bs) = y0 - hPix
            End If
        Next bs

    End Sub

    ''' <summary>
    ''' Only indices 1 and 2 change, to 2 and 3 respectively, and only when ParInf has zero length;
    ''' AmbFin is not overridden in this class.
    ''' </summary>
    Protected Overrides Function AmbIni(Index As Integer) As Integer

        AmbIni = Index
        Select Case Index
            Case 1 : If mPonte.ParInf.Lungh = 0 Then AmbIni = 2
            Case 2 : If mPonte.ParInf.Lungh = 0 Then AmbIni = 3
        End Select
    End Function


End Class

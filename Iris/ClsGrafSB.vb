' Draws a rectangular frame view on a Graphics surface as a ClsGraf subclass. DisegnaEstInt first
' runs CalcSxy, which fills the shared sxIni/syIni/sxFin/syFin arrays with four start points and
' four end points, then draws lines between them in colours taken from mPonte.cli.Bint. Most
' points come from scans in steps of 1 that start just inside a corner of the rectangle and stop
' where PuntoBordo reports a border. ScriviNumAmb and ScriviNumStrutt write numeric labels, and
' AmbIni and AmbFin remap indices according to which members have zero length.
Imports System.Drawing.Drawing2D
Imports it.zenvozo.base.ZenvozoGraf
Public Class ClsGrafSB
    Inherits ClsGraf

    ''' <summary>
    ''' CalcSxy must run first because every line below reads the points it fills. Bint(0) = 2 makes
    ''' the vertical from start point 3 red, and Bint(1) = 2 does the same for the vertical from end
    ''' point 2; any other value gives blue. Both verticals stop at height ny(0).
    ''' </summary>
    Protected Overrides Sub DisegnaEstInt(ByRef g As Graphics)

        CalcSxy()
        Dim pen As New Pen(Color.Black, 2)

        If mPonte.cli.Bint(0) = 2 Then
            pen.Color = Color.Red
        Else
            pen.Color = Color.Blue
        End If
        g.DrawLine(pen, sxIni(3), syIni(3), sxIni(3), ny(0))


        If mPonte.cli.Bint(1) = 2 Then
            pen.Color = Color.Red
        Else
            pen.Color = Color.Blue
        End If

        g.DrawLine(pen, sxFin(2), syFin(2), sxFin(2), ny(0))

        pen.Color = Color.Orange
        g.DrawLine(pen, sxFin(0), syFin(0), sxIni(1), syIni(1))
        g.DrawLine(pen, sxIni(3), syIni(3), sxFin(2), syFin(2))
        pen.Dispose()

    End Sub

    ''' <summary>
    ''' Writes label 1 at the left edge x0 and label 2 10 units inside the right edge, both 10 units
    ''' above the midpoint of ny(0) and ny(1). Bint values 0, 1 and 2 select blue, green and red;
    ''' any other value keeps the brush b already holds.
    ''' </summary>
    Protected Overrides Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)

        Dim f As New Font("Microsoft sans serif", AltFont, FontStyle.Bold)
        Dim b As Brush = Brushes.Black
        Dim Px, Py As Single
        Px = x0
        'riferimento fisso al punto di inserimento dello spessore
        Py = (ny(0) + ny(1)) / 2 - 10
        Select Case mPonte.cli.Bint(0)
            Case 0 : b = Brushes.Blue
            Case 1 : b = Brushes.Green
            Case 2 : b = Brushes.Red
        End Select
        g.DrawString("1", f, b, Px, Py)

        Px = x0 + wPix - 10
        Py = (ny(0) + ny(1)) / 2 - 10
        Select Case mPonte.cli.Bint(1)
            Case 0 : b = Brushes.Blue
            Case 1 : b = Brushes.Green
            Case 2 : b = Brushes.Red
        End Select
        g.DrawString("2", f, b, Px, Py)
        f.Dispose()

    End Sub
    Public Sub New(po As ClsPonte)
        MyBase.New(po)

    End Sub

    Protected Overrides Sub DisegnaTerreno(ByRef g As Graphics)

    End Sub
    ''' <summary>
    ''' Each scan starts one unit inside a corner, where y0 is the bottom edge and y0 - hPix the
    ''' top. It moves by 1 until PuntoBordo(x, y, 0) is true, and without a border it stops one step
    ''' past its limit, for example at y = -1. A scan guarded by Lungh &gt; 0 is skipped when that
    ''' member is absent, so the corner point itself is kept.
    ''' </summary>
    Protected Overrides Sub CalcSxy()
        'rettangolo di riferimento di altezza b e larghezza l
        '+ per le solette e le pareti considero l'asse medio dello spessore
        'punti iniziali delle versioni di calcolo
        'Rettangolo con incastri di DX e SX sov e sotto
        sxIni(0) = x0 + 1
        syIni(0) = y0 - 1
        If mPonte.bVal And mPonte.Descr = "Caso 1" Then
            sxIni(0) = nx(0) + 1
        End If
        If mPonte.SolSx.Lungh > 0 Then
            Do While Not PuntoBordo(sxIni(0), syIni(0), 0)
                syIni(0) -= 1
                If syIni(0) < 0 Then Exit Do
            Loop
        End If

        sxFin(0) = x0 + 1
        syFin(0) = y0 - 1
        'punti finali delle versioni di calcolo
        '### Cerniera a SX e cerniera a sotto
        sxFin(0) = nx(0) + 1
        Do While Not PuntoBordo(sxFin(0), syFin(0), 0)
            syFin(0) -= 1
            If syFin(0) < 0 Then Exit Do
        Loop
        ' Steps back to the row below the border just found, then scans rightward along that row;
        ' if the upward scan stopped at y = 120, the rightward scan runs at y = 121.
        syFin(0) += 1
        Do While Not PuntoBordo(sxFin(0), syFin(0), 0)
            sxFin(0) += 1
            If sxFin(0) > x0 + wPix Then Exit Do
        Loop

        sxIni(1) = x0 + wPix - 1
        syIni(1) = y0 - 1
        '### Cerniera di dx e sotto
        sxIni(1) = nx(1) - 1
        Do While Not PuntoBordo(sxIni(1), syIni(1), 0)
            syIni(1) -= 1
            If syIni(1) < 0 Then Exit Do
        Loop
        syIni(1) += 1
        Do While Not PuntoBordo(sxIni(1), syIni(1), 0)
            sxIni(1) -= 1
            If sxIni(1) < 0 Then Exit Do
        Loop
        ' Steps back off the border to the right and moves one row up, so start point 1 sits just
        ' inside the border.
        sxIni(1) += 1
        syIni(1) -= 1


        sxFin(1) = x0 + wPix - 1
        syFin(1) = y0 - 1
        If mPonte.SolDx.Lungh > 0 Then
            Do While Not PuntoBordo(sxFin(1), syFin(1), 0)
                syFin(1) -= 1
                If syFin(1) < 0 Then Exit Do
            Loop
        End If

        sxIni(2) = x0 + wPix - 1
        syIni(2) = y0 - hPix + 1
        If mPonte.SolDx.Lungh > 0 Then
            Do While Not PuntoBordo(sxIni(2), syIni(2), 0)
                syIni(2) += 1
                If syIni(2) > y0 Then Exit Do
            Loop
        End If
        sxFin(2) = x0 + wPix - 1
        syFin(2) = y0 - hPix + 1
        '### Cerniera di SX e sopra
        Do While Not PuntoBordo(sxFin(2), syFin(2), 0)
            sxFin(2) -= 1
            If sxFin(2) < 0 Then Exit Do
        Loop

        sxIni(3) = x0 + 1
        syIni(3) = y0 - hPix + 1

        Do While Not PuntoBordo(sxIni(3), syIni(3), 0)
            sxIni(3) += 1
            If sxIni(3) > x0 + wPix Then Exit Do
        Loop

        sxFin(3) = x0 + 1
        syFin(3) = y0 - hPix + 1
        If mPonte.SolSx.Lungh > 0 Then
            Do While Not PuntoBordo(sxFin(3), syFin(3), 0)
                syFin(3) += 1
                If syFin(3) > y0 Then Exit Do
            Loop
        End If
        ' For each index whose Bint entry, looked up through nAmb(bs) - 1, equals -2, the scanned
        ' points are replaced by physical coordinates converted with CoordFisToGraf. The results
        ' are then clamped so that x stays within x0..x0+wPix and y within y0-hPix..y0.
        For bs As Integer = 0 To 3
            If mPonte.cli.Bint(mPonte.nAmb(bs) - 1) = -2 Then
                Dim ps() As Double = {mPonte(bs), mPonte.PyIni(bs)}
                Dim Xy() As Single = CoordFisToGraf(ps)
                sxIni(bs) = Xy(0) : syIni(bs) = Xy(1)
                ps = {mPonte.PxFin(bs), mPonte.PyFin(bs)}
                Xy = CoordFisToGraf(ps)
                sxFin(bs) = Xy(0) : syFin(bs) = Xy(1)
                If sxIni(bs) < x0 Then sxIni(bs) = x0
                If sxIni(bs) > x0 + wPix Then sxIni(bs) = x0 + wPix
                If sxFin(bs) < x0 Then sxFin(bs) = x0
                If sxFin(bs) > x0 + wPix Then sxFin(bs) = x0 + wPix

                If syIni(bs) > y0 Then syIni(bs) = y0
                If syIni(bs) < y0 - hPix Then syIni(bs) = y0 - hPix
                If syFin(bs) > y0 Then syFin(bs) = y0
                If syFin(bs) < y0 - hPix Then syFin(bs) = y0 - hPix
            End If
        Next
    End Sub

    ''' <summary>
    ''' Numbers the members with positive length in the order SolSx, ParInf, SolDx, ParSup. ct grows
    ''' only for present members, so the labels stay consecutive; for example, if SolSx has zero
    ''' length, ParInf is labelled 1.
    ''' </summary>
    Protected Overrides Sub ScriviNumStrutt(ByRef g As Graphics)
        Dim b As Brush = Brushes.Black
        Dim f As New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
        Dim Px, Py As Single
        Dim ct As Integer = 0
        If mPonte.SolSx.Lungh > 0 Then
            ct += 1
            Px = x0 - 20
            Px = nx(0) - 20
            Py = (ny(0) + ny(1)) / 2 - 20
            g.DrawString(ct.ToString, f, b, Px, Py)
        End If
        If mPonte.ParInf.Lungh > 0 Then
            ct += 1
            Px = (nx(0) + nx(1)) / 2 - 10
            Py = y0
            g.DrawString(ct.ToString, f, b, Px, Py)
        End If
        If mPonte.SolDx.Lungh > 0 Then
            ct += 1
            Px = x0 + wPix
            Px = nx(1)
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
    ''' Index 0 maps to 3 when SolSx has zero length, and index 2 maps to 3 when ParInf has zero
    ''' length; every other index is returned unchanged.
    ''' </summary>
    Protected Overrides Function AmbIni(Index As Integer) As Integer
        AmbIni = Index
        Select Case Index
            Case 0 : If mPonte.SolSx.Lungh = 0 Then AmbIni = 3
            Case 2 : If mPonte.ParInf.Lungh = 0 Then AmbIni = 3
        End Select
    End Function

    Protected Overrides Function AmbFin(Index As Integer) As Integer
        AmbFin = Index
        Select Case Index
            ' The product is zero when either length is zero, so ParInf 5 with SolDx 0 gives 0 and
            ' index 1 becomes 2.
            Case 1 : If mPonte.ParInf.Lungh * mPonte.SolDx.Lungh = 0 Then AmbFin = 2
            Case 2 : If mPonte.ParInf.Lungh * mPonte.ParSup.Lungh = 0 Then AmbFin = 3
        End Select
    End Function


End Class

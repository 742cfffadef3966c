' Renders the rectangular domain held in mPonte into the bitmap img. It draws material layers,
' coloured rasters of computed values, isolines, coloured border runs with A/B labels and flow
' lines, and it fills a matching colour legend in a DataGridView. ImpostaGraf must run first,
' since it creates img and fixes mScala and the pixel frame (x0 left, y0 bottom, wPix by hPix);
' CalcNxy then derives the layer boundaries nx and ny. CoordGrafToFis and CoordFisToGraf convert
' between pixels and physical coordinates, and PuntoEsterno and PuntoBordo classify pixels through
' mPonte.ValXY. DisegnaRis and DisegnaPonteMat finish in CompletaGraf, which disposes the Graphics
' they drew with.
Imports System.Drawing.Drawing2D
Imports it.zenvozo.base
''' <summary>
''' Subclasses supply ScriviNumAmb, DisegnaEstInt and DisegnaTerreno; every other method works only
''' on the shared fields below and on mPonte.
''' </summary>
Public MustInherit Class ClsGraf
    ''' <summary>
    ''' Supplies every dimension, material, Bint code and field value drawn here; it is set once by
    ''' the constructor.
    ''' </summary>
    Protected mPonte As ClsPonte
    ''' <summary>
    ''' Pixel column of the domain's left edge, set by ImpostaGraf so the domain is centred
    ''' horizontally.
    ''' </summary>
    Protected x0 As Integer
    ''' <summary>
    ''' Pixel row of the domain's bottom edge. Screen rows grow downward, so the domain spans rows
    ''' y0 - hPix to y0, and a larger physical y gives a smaller row.
    ''' </summary>
    Protected y0 As Integer
    ''' <summary>
    ''' Domain height and width in pixels: the physical extents times mScala, rounded to Integer.
    ''' The pixel loops stay inside these bounds.
    ''' </summary>
    Protected hPix As Integer
    Protected wPix As Integer
    ''' <summary>
    ''' Full bitmap size as passed to ImpostaGraf, margins included.
    ''' </summary>
    Protected hImg As Integer
    Protected wImg As Integer
    ''' <summary>
    ''' Pixels per physical unit, the same on both axes. ImpostaGraf picks the smaller of the two
    ''' axis ratios so the whole domain fits.
    ''' </summary>
    Protected mScala As Double
    ''' <summary>
    ''' Replaced by each ImpostaGraf call; EvidMat later draws straight onto it.
    ''' </summary>
    Public img As Image
    ''' <summary>
    ''' Colour-scale limits read by ColPonte callers and ColLegenda. They are filled by CalcMinMax
    ''' or by the user values passed to DisegnaRis.
    ''' </summary>
    Private mValMax As Double
    Private mValMin As Double
    ''' <summary>
    ''' Pixel columns from CalcNxy. x0 to nx(0) is the left strip, the ParInf layers start at nx(0),
    ''' and nx(1) to nx(2) is the last column used by EvidMat.
    ''' </summary>
    Protected nx(2) As Single
    ''' <summary>
    ''' Pixel rows from CalcNxy. ny(2) to ny(1) is the top band, the M layer rows run downward from
    ''' ny(1), and ny(0) to y0 is the bottom band.
    ''' </summary>
    Protected ny(2) As Single
    ''' <summary>
    ''' Start and end pixels for four indices, written by CalcSxy. Index 0 sits near the bottom-left
    ''' corner, 1 near the bottom-right, 2 near the top-right and 3 near the top-left. AmbIni and
    ''' AmbFin choose which index a caller reads.
    ''' </summary>
    Protected sxIni(3) As Single
    Protected syIni(3) As Single
    Protected sxFin(3) As Single
    Protected syFin(3) As Single
    Public SelMat As New List(Of Integer())
    ''' <summary>
    ''' Physical extent used in place of a structure's Lungh in every -2 shift below; it starts at
    ''' 1.
    ''' </summary>
    Protected LarghGF As Double = 1
    ''' <summary>
    ''' Called with AltFont 20 from ScriviNumeri, and with 10 from CompletaGraf when bCol is 4.
    ''' </summary>
    Protected MustOverride Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)
    ''' <summary>
    ''' Called from CompletaGraf when bCol is 2.
    ''' </summary>
    Protected MustOverride Sub DisegnaEstInt(ByRef g As Graphics)
    ''' <summary>
    ''' Called from DisegnaPonteMat before the layers, only when bCol is 1 or 4, so the layers paint
    ''' over it.
    ''' </summary>
    Protected MustOverride Sub DisegnaTerreno(ByRef g As Graphics)

    ''' <summary>
    ''' Finds a start and an end pixel on the domain border for each index. Each search begins one
    ''' pixel inside a corner and walks along one side until PuntoBordo holds; it is capped so it
    ''' ends if no border pixel turns up. A walk runs only when the structure along that side has
    ''' Lungh &gt; 0; otherwise the corner pixel stays. Indices whose Bint code is -2 are then
    ''' overwritten from physical points. DisegnaBordi, DisegnaLineeFlusso and ScriviAB read the
    ''' results.
    ''' </summary>
    Protected Overridable Sub CalcSxy()
        ' Index 0: the start climbs the left side (row decreasing) while SolSx exists, and the end
        ' runs right along the bottom while ParInf exists.
        sxIni(0) = x0 + 1
        syIni(0) = y0 - 1
        ' In this case the start column is one pixel right of nx(0) instead of the frame, so nx
        ' must already be current.
        If mPonte.bVal And mPonte.Descr = "Caso 1" Then
            sxIni(0) = nx(0) + 1
        End If
        If mPonte.SolSx.Lungh > 0 Then
            Do Until PuntoBordo(sxIni(0), syIni(0))
                syIni(0) -= 1
                ' A fruitless search stops once it passes the top of the image, and the point
                ' stays there.
                If syIni(0) < 0 Then Exit Do
            Loop
        End If
        sxFin(0) = x0 + 1
        syFin(0) = y0 - 1
        If mPonte.ParInf.Lungh > 0 Then
            Do Until PuntoBordo(sxFin(0), syFin(0))
                sxFin(0) += 1
                If sxFin(0) > x0 + wPix Then Exit Do
            Loop
        End If
        ' Index 1 mirrors index 0 at the bottom-right corner: the start runs left along the bottom
        ' and the end climbs the right side.
        sxIni(1) = x0 + wPix - 1
        syIni(1) = y0 - 1
        If mPonte.ParInf.Lungh > 0 Then
            Do Until PuntoBordo(sxIni(1), syIni(1))
                sxIni(1) -= 1
                If sxIni(1) < 0 Then Exit Do
            Loop
        End If
        sxFin(1) = x0 + wPix - 1
        syFin(1) = y0 - 1
        If mPonte.SolDx.Lungh > 0 Then
            Do Until PuntoBordo(sxFin(1), syFin(1))
                syFin(1) -= 1
                If syFin(1) < 0 Then Exit Do
            Loop
        End If

        ' Index 2, top-right: the start descends the right side, stopping past y0, and the end
        ' runs left along the top.
        sxIni(2) = x0 + wPix - 1
        syIni(2) = y0 - hPix + 1
        If mPonte.SolDx.Lungh > 0 Then
            Do Until PuntoBordo(sxIni(2), syIni(2))
                syIni(2) += 1
                If syIni(2) > y0 Then Exit Do
            Loop
        End If
        sxFin(2) = x0 + wPix - 1
        syFin(2) = y0 - hPix + 1
        If mPonte.ParSup.Lungh > 0 Then
            Do Until PuntoBordo(sxFin(2), syFin(2))
                sxFin(2) -= 1
                If sxFin(2) < 0 Then Exit Do
            Loop
        End If

        ' Index 3, top-left: the start runs right along the top and the end descends the left
        ' side.
        sxIni(3) = x0 + 1
        syIni(3) = y0 - hPix + 1
        If mPonte.ParSup.Lungh > 0 Then
            Do Until PuntoBordo(sxIni(3), syIni(3))
                sxIni(3) += 1
                If sxIni(3) > x0 + wPix Then Exit Do
            Loop
        End If
        sxFin(3) = x0 + 1
        syFin(3) = y0 - hPix + 1
        If mPonte.SolSx.Lungh > 0 Then
            Do Until PuntoBordo(sxFin(3), syFin(3))
                syFin(3) += 1
                If syFin(3) > y0 Then Exit Do
            Loop
        End If
        Dim p As Double()
        Dim s As Single()
        ' For each index whose Bint code, reached via nAmb, is -2, the walked pixels are replaced
        ' by mPonte's stored physical start and end points converted with CoordFisToGraf.
        For i = 0 To 3
            If mPonte.cli.Bint(mPonte.nAmb(i) - 1) = -2 Then
                p = {mPonte(i), mPonte.PyIni(i)}
                s = CoordFisToGraf(p)
                sxIni(i) = s(0) : syIni(i) = s(1)
                p = {mPonte.PxFin(i), mPonte.PyFin(i)}
                s = CoordFisToGraf(p)
                sxFin(i) = s(0) : syFin(i) = s(1)
                'Determinazione del punto iniziale sul bordo dell'intercapedine
                'restituzione 17/2/2022
                If sxIni(i) < x0 Then sxIni(i) = x0
                If sxIni(i) > x0 + wPix Then sxIni(i) = x0 + wPix
                If sxFin(i) < x0 Then sxFin(i) = x0
                If sxFin(i) > x0 + wPix Then sxFin(i) = x0 + wPix
                ' The clamps place any converted point outside the frame on its edge. For example,
                ' a column of x0 - 6 becomes x0 and a row of y0 + 3 becomes y0.
                If syIni(i) > y0 Then syIni(i) = y0
                If syIni(i) < y0 - hPix Then syIni(i) = y0 - hPix
                If syFin(i) > y0 Then syFin(i) = y0
                If syFin(i) < y0 - hPix Then syFin(i) = y0 - hPix
            End If
        Next
    End Sub
    ''' <summary>Visualizza i numeri associati alle strutture orizomntali e verticali
    ''' </summary>
    Protected Overridable Sub ScriviNumStrutt(ByRef g As Graphics)
        ' Numbers each present structure in the fixed order SolSx, ParInf, SolDx, ParSup, so the
        ' numbers stay consecutive. With ParInf absent, for example, SolDx gets 2 and ParSup 3.
        ' The labels sit left of, below, right of and above the domain.
        Dim bb As Brush = Brushes.Black
        Dim font As New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
        Dim sx, sy As Single
        Dim i As Integer = 0
        If mPonte.SolSx.Lungh > 0 Then
            i += 1 : sx = x0 - 20 : sy = (ny(0) + ny(1)) / 2 - 20
            g.DrawString(i.ToString, font, bb, sx, sy)
        End If
        If mPonte.ParInf.Lungh > 0 Then
            i += 1 : sx = (nx(0) + nx(1)) / 2 - 10 : sy = y0
            g.DrawString(i.ToString, font, bb, sx, sy)
        End If
        If mPonte.SolDx.Lungh > 0 Then
            i += 1 : sx = x0 + wPix : sy = (ny(0) + ny(1)) / 2 - 20
            g.DrawString(i.ToString, font, bb, sx, sy)
        End If
        If mPonte.ParSup.Lungh > 0 Then
            i += 1 : sx = (nx(0) + nx(1)) / 2 - 10 : sy = y0 - hPix - 30
            g.DrawString(i.ToString, font, bb, sx, sy)
        End If
        font.Dispose()
    End Sub
    ''' <summary>Visualizza i numeri associati all'interno della parete verticale e orizzontale</summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Protected Sub ScriviNumeri(ByRef g As Graphics)
        ' Labels the layer rows and columns with 1-based indices. Row labels step downward from
        ' ny(1) by each SolSx thickness and move 10 px further left each time. Column labels step
        ' right from nx(0) by each ParInf thickness and rise 10 px each time. The structure
        ' numbers and the subclass numbers at AltFont 20 follow.
        Dim font As New Font("Microsoft Sans Serif", 8)

        With mPonte.nodo
            Dim sx As Single = x0 + wPix - 10
            Dim sy As Single = ny(1), syP As Single
            For j As Integer = 1 To .M
                syP = sy
                ' Each label is centred within its band. For example, rows 0.1 and 0.2 thick at
                ' mScala 300 span 30 and 60 px, so their labels sit 15 and 60 px below ny(1), less
                ' the font size.
                sy = syP + mPonte.SolSx.materiali(j - 1).Spess * mScala
                sx -= 10
                g.DrawString(j.ToString, font, Brushes.Black, sx, (syP + sy) / 2 - font.Size)
            Next
            Dim sxP As Single
            sy = y0 - 10 : sx = nx(0)
            For i As Integer = 1 To mPonte.ParInf.materiali.Count
                sxP = sx
                sx = sxP + mPonte.ParInf.materiali(i - 1).Spess * mScala
                sy -= 10
                g.DrawString(i.ToString, font, Brushes.Black, (sxP + sx) / 2 - font.Size / 2, sy)
            Next
        End With
        font.Dispose()
        ScriviNumStrutt(g)
        ScriviNumAmb(g, 20)

    End Sub
    ''' <summary>Estrae dal grafo le coordinate fisiche dalle coordinate di schermo a partire dalle coordinate di MouseMove 09/02/2022</summary>
    ''' <param name="pX">Coordinata X dello schermo</param>
    ''' <param name="pY">Coordinata Y dello schermo</param>
    ''' <returns>Un vettore di 2 elementi contenenti le coordinate fisiche in metri</returns>
    ''' <remarks>La funzione considera anche il caso in cui gli ambienti ai due lati della parete abbiano profondità diverse</remarks>
    Public Function CoordGrafToFis(pX As Single, pY As Single) As Double()
        ' Inverse of CoordFisToGraf: the pixel's distance from (x0, y0) divided by mScala. With x0
        ' 40, y0 480 and mScala 360, the pixel (220, 300) gives (0.5, 0.5). Under the -2 tests,
        ' Lungh - LarghGF of ParInf (vertical) or SolSx (horizontal) is added, so with
        ' ParInf.Lungh 1.5 that y becomes 1.0.
        Dim cx As Double, cy As Double
        cy = (y0 - pY) / mScala
        cx = (pX - x0) / mScala
        ' The vertical shift tests the codes of nAmb(0) and nAmb(1). The horizontal shift tests
        ' nAmb(0) and nAmb(3), and it is skipped when either of those codes is 2 unless Bpianta is
        ' 1. CoordFisToGraf, CalcNxy, ImpostaGraf and CalcMinMax repeat these tests and must stay
        ' in step.
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Then
            cy += mPonte.ParInf.Lungh - LarghGF
        End If
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
            If mPonte.Bpianta = 1 Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then
                cx += mPonte.SolSx.Lungh - LarghGF
            End If
        End If
        Dim s(1) As Double
        s(0) = cx
        s(1) = cy
        Return s
    End Function
    ''' <summary>
    ''' Writes A at each index's start pixel and B at its end pixel for every Bint code &gt;= 0. It
    ''' uses the same order, and fresh DefCol counters, as DisegnaBordi's coloured branch, so each
    ''' letter pair takes its border run's colour. Letters within 10 px of the right or bottom frame
    ''' move 10 px left or up.
    ''' </summary>
    Protected Sub ScriviAB(ByRef g As Graphics)
        Dim x, y As Single
        Dim fnt As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim br As New SolidBrush(Color.Black)
        Dim nR, nG, nB As Integer
        For i As Integer = 0 To 3
            If mPonte.cli.Bint(i) >= 0 Then
                ' The previous brush is disposed before each replacement, and the last one after
                ' the loop.
                br.Dispose()
                br = New SolidBrush(DefCol(mPonte.cli.Bint(i), nR, nG, nB))
                Dim Index As Integer

                'primo estremo del bordo
                Index = AmbIni(i)
                x = sxIni(Index)
                y = syIni(Index)
                If x > x0 + wPix - 10 Then x -= 10
                If y > y0 - 10 Then y -= 10
                g.DrawString("A", fnt, br, x, y)

                'secondo estremo del bordo
                Index = AmbFin(i)
                x = sxFin(Index)
                y = syFin(Index)

                If x > x0 + wPix - 10 Then x -= 10
                If y > y0 - 10 Then y -= 10
                g.DrawString("B", fnt, br, x, y)
            End If
        Next
        br.Dispose() : fnt.Dispose()
    End Sub
    ''' <summary>
    ''' Highlights one cell of the layer grid on img with a translucent fill and a blue outline. For
    ''' indX, 0 is the left strip, 1..N the ParInf layers and N+1 the nx(1)..nx(2) column. For indY,
    ''' 0 is the top band, 1..M the layer rows and M+1 the bottom band. It needs img and current nx
    ''' and ny; negative indices return at once.
    ''' </summary>
    Public Sub EvidMat(indX As Integer, indY As Integer)
        If indX < 0 OrElse indY < 0 Then Exit Sub
        Dim g As Graphics = Graphics.FromImage(img)
        Dim x1, x2 As Single, y1, y2 As Single
        With mPonte.nodo
            Select Case indX
                Case 0
                    x1 = x0 : x2 = nx(0)
                Case 1 To .N
                    Dim s As Double = 0
                    ' Sums the thicknesses of the layers before indX; indX 3, for example, adds
                    ' layers 0 and 1. The cell starts that many scaled units right of nx(0).
                    For i As Integer = 0 To indX - 2
                        s += mPonte.ParInf.materiali(i).Spess
                    Next
                    x1 = nx(0) + s * mScala : x2 = x1 + mPonte.ParInf.materiali(indX - 1).Spess * mScala
                Case .N + 1
                    x1 = nx(1) : x2 = nx(2)
            End Select
            Select Case indY
                Case 0
                    y1 = ny(2) : y2 = ny(1)
                Case 1 To .M
                    Dim s As Double = 0
                    For i As Integer = 0 To indY - 2
                        s += mPonte.SolDx.materiali(i).Spess
                    Next
                    ' Rows are measured downward from ny(1) with SolDx thicknesses, so indY 1 is
                    ' the topmost layer row.
                    y1 = ny(1) + mScala * s : y2 = y1 + mScala * mPonte.SolDx.materiali(indY - 1).Spess
                Case .M + 1
                    y1 = ny(0) : y2 = y0
            End Select
            ' An alpha of 50 out of 255 leaves the layer colours visible under the highlight.
            Using br As New SolidBrush(Color.FromArgb(50, Color.LightSkyBlue)), pn As New Pen(Color.Blue, 2.5)
                g.FillRectangle(br, x1, y1, x2 - x1, y2 - y1)
                g.DrawRectangle(pn, x1, y1, x2 - x1, y2 - y1)
            End Using
        End With
        g.Dispose()

    End Sub
    ''' <summary>Valore minimo eell'insieme di valori del grafomaterticale</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ValMin As Double
        Get
            Return mValMin
        End Get
    End Property
    ''' <summary>Valore massimo eell'insieme di valori del graf matriciale</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ValMax As Double
        Get
            Return mValMax
        End Get
    End Property
    ''' <summary>Processa e disegna le linee di flusso nei confini del grafo 09/02/2022</summary>
    ''' <param name="g">Oggetto Graphics e risultato della procedura</param>
    Private Sub DisegnaLineeFlusso(ByRef g As Graphics)
        ' Recomputes the border points, then traces from each index whose Bint code is >= 1. That
        ' code is passed as bFlusso, so DisegnaLinee seeds flow lines along each straight run;
        ' code 2 also enables reversed tracing there.
        CalcSxy()
        Dim Index As Integer
        For bSolid As Integer = 0 To 3
            If mPonte.cli.Bint(bSolid) >= 1 Then
                Index = AmbIni(bSolid)
                SeguiBordo(sxIni(Index), syIni(Index), g, mPonte.cli.Bint(bSolid), Nothing)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Picks the index whose start pixel begins a side's run when structures are missing. Side 0
    ''' goes to 3 if SolSx is absent but ParSup present, or to 2 if both are absent. Sides 1 and 2
    ''' go to 2 and 3 when ParInf is absent, and side 3 is kept.
    ''' </summary>
    Protected Overridable Function AmbIni(Index As Integer) As Integer
        AmbIni = Index
        Select Case Index
            Case 0
                If mPonte.SolSx.Lungh = 0 Then
                    If mPonte.ParSup.Lungh = 0 Then
                        AmbIni = 2
                    Else
                        AmbIni = 3
                    End If
                End If
            Case 1
                If mPonte.ParInf.Lungh = 0 Then AmbIni = 2
            Case 2
                If mPonte.ParInf.Lungh = 0 Then AmbIni = 3
        End Select
    End Function
    ''' <summary>
    ''' Companion of AmbIni for end pixels. Side 0 goes to 1 when ParInf is absent. Side 1 goes to 2
    ''' when ParInf or SolDx has zero length (product 0), or to 3 if ParSup is also absent. Side 2
    ''' goes to 3 when ParInf or ParSup is absent.
    ''' </summary>
    Protected Overridable Function AmbFin(Index As Integer) As Integer
        AmbFin = Index
        Select Case Index
            Case 0
                If mPonte.ParInf.Lungh = 0 Then AmbFin = 1
            Case 1
                If mPonte.ParInf.Lungh * mPonte.SolDx.Lungh = 0 Then
                    If mPonte.ParSup.Lungh = 0 Then
                        AmbFin = 3
                    Else
                        AmbFin = 2
                    End If
                End If
            Case 2
                If mPonte.ParInf.Lungh * mPonte.ParSup.Lungh = 0 Then AmbFin = 3
        End Select
    End Function
    ''' <summary>Disegna il bordo del grafico dell'insieme matriciale con i colori associati agli ambienti</summary>
    ''' <param name="g">Oggetto Graphics e risultato della funzione</param>
    Protected Sub DisegnaBordi(ByRef g As Graphics)
        ' With bVal set and Descr "Caso 1", only three fixed lines are drawn: red at ny(0), blue
        ' at ny(1) and blue at nx(0). Otherwise each index with Bint code >= 0 is traced by
        ' SeguiBordo with a 2 px pen from DefCol. The A/B labels follow in both cases.
        Dim Index As Integer
        Dim nR, nG, nB As Integer
        Dim pen As New Pen(Color.Black, 2)
        CalcSxy()
        If (mPonte.bVal And mPonte.Descr = "Caso 1") Then
            pen.Color = Color.Red
            g.DrawLine(pen, nx(0), ny(0), nx(1), ny(0))
            pen.Color = Color.Blue
            g.DrawLine(pen, nx(0), ny(1), nx(1), ny(1))
            g.DrawLine(pen, nx(0), ny(0), nx(0), ny(1))
        Else
            For i As Integer = 0 To 3
                If mPonte.cli.Bint(i) >= 0 Then
                    Index = AmbIni(i)
                    pen.Dispose()
                    ' The counters persist across the loop, so a second run with the same code
                    ' gets the next shade: Blue, then SteelBlue, then DodgerBlue for code 0.
                    pen = New Pen(DefCol(mPonte.cli.Bint(i), nR, nG, nB), 2)
                    SeguiBordo(sxIni(Index), syIni(Index), g, 0, pen)
                End If
            Next
        End If
        ScriviAB(g)
        pen.Dispose()

    End Sub
    ''' <summary>
    ''' Walks the border from (xIni, yIni) in straight horizontal or vertical runs. Each pass
    ''' chooses a direction from which diagonal neighbours are exterior and steps while the next
    ''' pixel is still a border pixel. It then draws the run, as flow lines when bFlusso &gt; 0 or
    ''' with penna otherwise. The trace ends within 1 px of the frame, on a pass that does not move,
    ''' on an exterior pixel, or after 10000 passes.
    ''' </summary>
    Protected Sub SeguiBordo(xIni As Single, yIni As Single, ByRef g As Graphics, bFlusso As Byte, penna As Pen)
        Dim x, y As Single
        Dim xP As Single = xIni, yP As Single = yIni
        Dim Finito As Boolean = False
        Dim Cont As Integer = 0, bSB As Byte = 0
        x = xIni : y = yIni
        ' For plain outlines bSB is 1, so PuntoBordo also treats pixels valued -5000 as exterior.
        If bFlusso = 0 Then bSB = 1
        Dim NumPunti As Integer = 0
        Do Until Finito Or NumPunti > 10000
            NumPunti += 1
            ' Exterior below-right but interior above-right means the domain lies above a
            ' horizontal edge, so the walk goes right. The next three branches walk left, down and
            ' up the same way.
            If PuntoEsterno(x + 1, y + 1) And Not PuntoEsterno(x + 1, y - 1) Then
                While PuntoBordo(x + 1, y, bSB)
                    'verifica condizione di chiusura della linea
                    If x + 1 = xP And y = yP Then
                        Finito = True
                        Exit While
                    End If
                    'fine verifica
                    xP = x
                    x += 1
                End While
            ElseIf PuntoEsterno(x - 1, y - 1) And Not PuntoEsterno(x - 1, y + 1) Then
                While PuntoBordo(x - 1, y, bSB)
                    'verifica condizione di chiusura della linea
                    If x - 1 = xP And y = yP Then
                        Finito = True
                        Exit While
                    End If
                    'fine verifica
                    xP = x
                    x -= 1
                End While
            ElseIf PuntoEsterno(x - 1, y + 1) And Not PuntoEsterno(x + 1, y + 1) Then
                While PuntoBordo(x, y + 1, bSB)
                    'verifica condizione di chiusura della linea
                    If x = xP And y + 1 = yP Then
                        Finito = True
                        Exit While
                    End If
                    'fine verifica
                    yP = y
                    y += 1
                End While
            ElseIf PuntoEsterno(x + 1, y - 1) And Not PuntoEsterno(x - 1, y - 1) Then
                While PuntoBordo(x, y - 1, bSB)
                    'verifica condizione di chiusura della linea
                    If x = xP And y - 1 = yP Then
                        Finito = True
                        Exit While
                    End If
                    'fine verifica
                    yP = y
                    y -= 1
                End While
            End If
            If bFlusso > 0 Then
                DisegnaLinee(xIni, yIni, x, y, g, bFlusso)
            Else
                g.DrawLine(penna, xIni, yIni, x, y)
            End If
            ' Once the reached pixel is within one pixel of any side of the frame, the run just
            ' drawn is the last.
            If x <= x0 + 1 Or x >= x0 + wPix - 1 Or y >= y0 - 1 Or y <= y0 - hPix + 1 Then
                Finito = True
            End If
            If Finito = False And xIni = x And yIni = y Then Finito = True
            xIni = x
            yIni = y
            If PuntoEsterno(x, y) Then Finito = True 'qualcosa non è andata a buonfine
        Loop
    End Sub
    ''' <summary>
    ''' True for pixels outside the frame, and for pixels where mPonte.ValXY(..., 1, 1) returns
    ''' -1000. When bSB is 1, a value of -5000 also counts as exterior.
    ''' </summary>
    Protected Function PuntoEsterno(x As Single, y As Single, Optional bSB As Byte = 0) As Boolean
        Dim pF As Double() = CoordGrafToFis(x, y)

        Dim Ris As Boolean = False 'gli estremi di pF devono essere compresi tra 0 e mPonte.PMax
        If x < x0 Or x > x0 + wPix Then
            Ris = True : Return Ris
        End If
        If y > y0 Or y < y0 - hPix Then
            Ris = True : Return Ris
        End If
        Ris = (mPonte.ValXY(pF(0), pF(1), 1, 1) = -1000)
        If bSB = 1 And mPonte.ValXY(pF(0), pF(1), 1, 1) = -5000 Then Ris = True 'Richiesto per bordi strutture
        Return Ris
    End Function
    ''' <summary>
    ''' Draws the material layers. Without g it creates a new image, with 2 px margins when bCol
    ''' &gt; 1 and 40 px otherwise. Given a g, as from DisegnaRis, it draws on that image at its
    ''' existing scale. It draws the ParInf bottom band, then the M rows bottom-up (SolSx cell,
    ''' central cells, SolDx cell), then the ParSup band. CompletaGraf then labels the image and
    ''' disposes g.
    ''' </summary>
    Public Sub DisegnaPonteMat(dimX As Integer, dimY As Integer, bCol As Byte, Optional ByRef g As Graphics = Nothing)
        If g Is Nothing Then
            If bCol > 1 Then
                g = ImpostaGraf(dimX, dimY, 2, 2)
            Else
                g = ImpostaGraf(dimX, dimY, 40, 40)
            End If
        End If
        ' ImpostaGraf returns Nothing when the bitmap cannot be created or the domain extent is
        ' zero.
        If g Is Nothing Then Exit Sub
        CalcNxy()
        Dim x1, x2 As Single, y1, y2 As Single
        If bCol = 1 Or bCol = 4 Then DisegnaTerreno(g)
        x1 = nx(0) : y1 = ny(0) : y2 = y0
        Dim sp As SolidBrush
        Dim sph As HatchBrush
        If mPonte.ParInf.Lungh > 0 Then
            'disegna la parete inferiore
            For i As Integer = 0 To mPonte.nodo.N - 1
                x2 = x1 + mPonte.ParInf.materiali(i).Spess * mScala
                sp = New SolidBrush(mPonte.ParInf.materiali(i).Colore)
                DisegnaMat(g, bCol, sp, x1, x2, y1, y2)
                x1 = x2
            Next
        End If
        y2 = y1
        ' When Cat is "SB", the rows start from y0 instead of ny(0) and cover the bottom band's
        ' area.
        If mPonte.Cat = "SB" Then y2 = y0

        'disegna la parte destra
        For j As Integer = mPonte.nodo.M - 1 To 0 Step -1
            y1 = y2 - mPonte.SolDx.materiali(j).Spess * mScala
            x1 = x0
            x2 = nx(0)
            If mPonte.SolSx.Lungh > 0 Then
                sp = New SolidBrush(mPonte.SolSx.materiali(j).Colore)
                DisegnaMat(g, bCol, sp, x1, x2, y1, y2)
            End If
            x1 = x2
            For i As Integer = 0 To mPonte.ParInf.materiali.Count - 1
                x2 = x1 + mPonte.ParInf.materiali(i).Spess * mScala
                ' A Lambda of -10 or below marks a cell drawn with a DefStileCav hatch instead of
                ' its colour.
                If mPonte.nodo.mat(j)(i).Lambda <= -10 Then
                    sph = DefStileCav(-mPonte.nodo.mat(j)(i).Lambda)
                    DisegnaMat(g, bCol, sph, x1, x2, y1, y2)
                Else
                    sp = New SolidBrush(mPonte.nodo.mat(j)(i).Colore)
                    DisegnaMat(g, bCol, sp, x1, x2, y1, y2)
                End If

                x1 = x2
            Next
            If mPonte.SolDx.Lungh > 0 Then
                x2 = x0 + wPix
                sp = New SolidBrush(mPonte.SolDx.materiali(j).Colore)
                DisegnaMat(g, bCol, sp, x1, x2, y1, y2)
            End If
            y2 = y1
        Next
        If mPonte.ParSup.Lungh > 0 Then
            y1 = y0 - hPix
            x1 = nx(0)
            For i As Integer = 0 To mPonte.ParSup.materiali.Count - 1
                x2 = x1 + mPonte.ParSup.materiali(i).Spess * mScala
                sp = New SolidBrush(mPonte.ParSup.materiali(i).Colore)
                DisegnaMat(g, bCol, sp, x1, x2, y1, y2)
                x1 = x2
            Next
        End If
        CompletaGraf(bCol, g)

    End Sub

    ''' <summary>
    ''' Adds the overlay chosen by bCol: 0 structure numbers, 1 layer and structure numbers, 2
    ''' DisegnaEstInt, 3 borders, 4 subclass numbers at size 10. It then flushes and disposes g, so
    ''' this must be the last drawing on that Graphics. Failures while disposing are ignored.
    ''' </summary>
    Protected Sub CompletaGraf(bCol As Byte, ByRef g As Graphics)
        Select Case bCol
            Case 0
                ScriviNumStrutt(g)
            Case 1
                ScriviNumeri(g)
            Case 2
                DisegnaEstInt(g)
            Case 3
                DisegnaBordi(g)
            Case 4
                ScriviNumAmb(g, 10)
        End Select
        Try
            g.Flush()
            g.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Tens select HatchStyle (tens + 1). The units digit picks the colour from the Bint code of
    ''' entry units - 1 (0 blue, 1 green, others red); units 0 gives black. For example, 31 gives
    ''' style value 4 in the colour of Bint(0), on white.
    ''' </summary>
    Public Function DefStileCav(Index As Integer) As HatchBrush
        '(definisce il tratteggio per gli elementi con resistenza termica >20
        Dim Ind As Integer = Index / 10
        Dim Col As Integer = Index - 10 * Ind
        Dim sph As HatchStyle = Ind + 1
        Dim Scol As Color
        If Col = 0 Then
            Scol = Color.Black 'In questo caso il colore è del solido adiacente
        Else
            Select Case mPonte.cli.Bint(Col - 1)
                Case 0
                    Scol = Color.Blue
                Case 1
                    Scol = Color.Green
                Case Else
                    Scol = Color.Red
            End Select
        End If
        Return New HatchBrush(sph, Scol, Color.White)

    End Function

    ''' <summary>
    ''' Code 0 gives blues, 1 greens and anything else reds. The family's counter, passed ByRef,
    ''' chooses the shade and is then incremented, so successive calls sharing counters give three
    ''' distinct shades. A fourth call for the same family returns Black.
    ''' </summary>
    Protected Function DefCol(bInt As Integer, ByRef nR As Integer, ByRef nG As Integer, ByRef nB As Integer) As Color
        Dim Cx As Color = Color.Black
        Select Case bInt
            Case 0
                Select Case nB
                    Case 0
                        Cx = Color.Blue
                    Case 1
                        Cx = Color.SteelBlue
                    Case 2
                        Cx = Color.DodgerBlue
                End Select
                nB += 1
            Case 1
                Select Case nG
                    Case 0
                        Cx = Color.Green
                    Case 1
                        Cx = Color.LimeGreen
                    Case 2
                        Cx = Color.LawnGreen
                End Select
                nG += 1
            Case Else
                Select Case nR
                    Case 0
                        Cx = Color.Red
                    Case 1
                        Cx = Color.Coral
                    Case 2
                        Cx = Color.DarkRed
                End Select
                nR += 1
        End Select
        Return Cx
    End Function
    ''' <summary>
    ''' Seeds flow lines every 10 px along the segment's longer axis, starting 5 px in; a 100 px
    ''' run, for example, gets seeds at 5, 15, ..., 95. From each seed it follows mPonte.FluXY's
    ''' direction in 3 px steps, drawing black, until the next step would be exterior or 1000 steps
    ''' are taken.
    ''' </summary>
    Protected Sub DisegnaLinee(xIni As Single, yIni As Single, xFin As Single, yFin As Single, g As Graphics, bFlusso As Byte)
        Dim press, tem, nfv As Double
        Dim p(1) As Double
        Dim dsx As Integer = 10, d As Integer = 3, pas As Integer = 5, sx, sy, sxP, syP, dx, dy As Single
        Dim bTrovato, finito As Boolean
        Dim npunti As Integer = 1000, Index As Integer
        Dim c1 As Single
        If Math.Abs(yFin - yIni) < Math.Abs(xFin - xIni) Then
            c1 = Math.Abs(xFin - xIni)
        Else
            c1 = Math.Abs(yFin - yIni)
        End If
        While pas < c1
            If Math.Abs(yFin - yIni) < Math.Abs(xFin - xIni) Then
                sy = yIni
                If xFin > xIni Then
                    sx = xIni + pas
                Else
                    sx = xIni - pas
                End If
            Else
                sx = xIni
                If yFin > yIni Then
                    sy = yIni + pas
                Else
                    sy = yIni - pas
                End If
            End If
            bTrovato = False : finito = False
            While Not bTrovato
                p = CoordGrafToFis(sx, sy)
                press = p(0)
                tem = p(1)
                'risoluzione problema segnalato 92/2/2022
                p = mPonte.FluXY(press, tem)
                nfv = ZenvozoUtil.Modulo(p(0), p(1))
                ' The flux vector is scaled to length d, and its y part is subtracted because
                ' screen rows grow downward.
                dx = d * p(0) / nfv : dy = d * p(1) / nfv
                If finito Then
                    sxP = sx - dx : syP = sy + dy
                Else
                    sxP = sx + dx : syP = sy - dy
                End If
                bTrovato = PuntoEsterno(sxP, syP)
                ' With bFlusso 2, if the first step from a seed would leave the domain, tracing
                ' switches to the opposite direction and those segments are drawn white.
                If Index = 0 And bTrovato And bFlusso = 2 Then
                    finito = True
                    bTrovato = False
                    sxP = sx - dx : syP = sy + dy
                End If
                If bTrovato = False Then
                    If finito Then
                        g.DrawLine(Pens.White, sx, sy, sxP, syP)
                    Else
                        g.DrawLine(Pens.Black, sx, sy, sxP, syP)
                    End If

                End If
                sx = sxP : sy = syP
                Index = Index + 1 : If Index > npunti Then Exit While
            End While
            ' Index is reset so that the first-step test applies to the next seed.
            Index = 0
            pas = pas + dsx
        End While
    End Sub
    ''' <summary>
    ''' Returns the value at a pixel, or 1000 when the pixel is exterior (with -5000 counted as
    ''' exterior). bTipo 0 reads ValXY kind 1, the same as bTipo 1. bTipo 3 gives 100 * (kind 3) /
    ''' PressSat(kind 1), capped at 100. Other kinds pass straight to ValXY.
    ''' </summary>
    Public Function ValPunto(xGraf As Single, yGraf As Single, bTipo As Byte) As Double
        Dim p(1) As Double, press, temp, res As Double
        p = CoordGrafToFis(xGraf, yGraf)

        If PuntoEsterno(xGraf, yGraf, 1) = False Then
            Select Case bTipo
                Case 0
                    res = mPonte.ValXY(p(0), p(1), 1, 1)
                Case 3
                    press = mPonte.ValXY(p(0), p(1), 1, 1)
                    temp = mPonte.ValXY(p(0), p(1), 3, 1)
                    res = 100 * temp / ZenvozoUtil.PressSat(press, 0)
                    If res > 100 Then res = 100
                Case Else
                    res = mPonte.ValXY(p(0), p(1), bTipo, 1)
            End Select
        Else
            res = 1000
        End If
        Return res
    End Function
    ''' <summary>
    ''' Maps (x, y) to (x0 + x * mScala, y0 - y * mScala), then applies the LarghGF - Lungh shift
    ''' under the same tests as CoordGrafToFis, which it inverts. For example, y 1.0 with
    ''' ParInf.Lungh 1.5, LarghGF 1, mScala 360 and y0 480 lands on row 480 - 0.5 * 360 = 300.
    ''' </summary>
    Protected Function CoordFisToGraf(p() As Double) As Single()
        Dim s(1) As Single
        s(0) = x0 + p(0) * mScala
        s(1) = y0 - p(1) * mScala
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Then
            s(1) = y0 - (p(1) + LarghGF - mPonte.ParInf.Lungh) * mScala
        End If
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
            If mPonte.Bpianta = 1 Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then
                s(0) = x0 + (p(0) + LarghGF - mPonte.SolSx.Lungh) * mScala
            End If
        End If
        Return s
    End Function

    ''' <summary>Alla dichisrazione il LarghGF coincide con la profondità utente, può  cambiare in base alle scelte dell'utente. Poco
    ''' appropriato l'utilizzo di LarghGF su interfacce differenti</summary>
    ''' <param name="tipo"></param>
    ''' <remarks></remarks>
    Public Sub CalcMinMax(tipo As Byte)
        ' Sets the colour range for each tipo and copies it onto mPonte. For tipo 0 and 1 it spans
        ' Temper(0), Temper of later entries with Bint > -1, and every cavity T. For tipo 2 it
        ' scans interior pixels for the largest flux magnitude, with the minimum fixed at 0, so
        ' ImpostaGraf must have set the frame. Tipo 3 uses a fixed 40 to 100, and tipo 4 runs from
        ' 0 to Errore.Max.
        Dim pF() As Double
        If tipo = 0 Or tipo = 1 Then
            ' Temper(0) always seeds the range, whatever Bint(0) holds.
            mValMax = mPonte.cli.Temper(0) : mValMin = mPonte.cli.Temper(0)
            For i As Integer = 1 To 3
                If mPonte.cli.Bint(i) > -1 Then
                    If mValMax < mPonte.cli.Temper(i) Then mValMax = mPonte.cli.Temper(i)
                    If mValMin > mPonte.cli.Temper(i) Then mValMin = mPonte.cli.Temper(i)
                End If
            Next
            For i As Integer = 0 To mPonte.Cavita.Count - 1
                If mValMax < mPonte.Cavita(i).T Then mValMax = mPonte.Cavita(i).T
                If mValMin > mPonte.Cavita(i).T Then mValMin = mPonte.Cavita(i).T
            Next
            ' Equal extremes are widened by half their size each way, so 20 and 20 give 10 to 30
            ' and -4 and -4 give -6 to -2. If all values are zero the range stays 0 to 0, and
            ' ColPonte then paints everything white.
            If mValMax = mValMin Then
                mValMin = mValMin - 0.5 * Math.Abs(mValMin) : mValMax = mValMax + 0.5 * Math.Abs(mValMax)
            End If
            ' The range becomes both the default and the current scale limits on mPonte.
            mPonte.defTMax = mValMax : mPonte.defTmin = mValMin
            mPonte.TMaxScala = mValMax : mPonte.TMinScala = mValMin
        ElseIf tipo = 2 Then
            mValMin = 0 : mValMax = 0
            Dim press, tem As Double, x, y As Single
            Dim flusso(2) As Double
            Dim mod1 As Double
            ' Physical coordinates are derived inline as in CoordGrafToFis: row j is (j - 1) /
            ' mScala up from y0, and column i is i / mScala right of x0, plus the -2 shifts.
            For j As Integer = 1 To hPix
                y = y0 - j + 1
                tem = (j - 1) / mScala
                If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Then
                    tem = tem + mPonte.ParInf.Lungh - LarghGF
                End If
                For i As Integer = 1 To wPix
                    x = x0 + i
                    press = i / mScala
                    If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
                        If (mPonte.Bpianta = 1) Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then
                            press = press + mPonte.SolSx.Lungh - LarghGF
                        End If
                    End If
                    If Not PuntoEsterno(x, y) Then 'IndTempSupMin il punto deve appartenere al dominio
                        flusso = mPonte.FluXY(press, tem)
                        mod1 = ZenvozoUtil.Modulo(flusso(0), flusso(1))
                        If mValMax < mod1 Then
                            mValMax = mod1
                        End If
                    End If
                Next
            Next


            mPonte.defFmax = mValMax : mPonte.FMin = 0 : mPonte.FMax = mValMax
        ElseIf tipo = 3 Then
            mValMax = 100 : mValMin = 40
            mPonte.UMin = 40 : mPonte.UMax = 100
        ElseIf tipo = 4 Then
            mValMin = 0 : mValMax = mPonte.Errore.Max
            mPonte.ErrMin = 0 : mPonte.ErrMax = mValMax
        End If

    End Sub

    ''' <summary>
    ''' Marks the pixels listed in IndTempSupMin. It draws dots at the first and last entries, a 4
    ''' px line between consecutive entries that Adiac reports adjacent, and dots at both ends of
    ''' any gap. Any exception is swallowed, keeping what was drawn so far.
    ''' </summary>
    Private Sub DisegnaTmin(ByRef g As Graphics)
        Try


            Dim s0, s1 As Single()
            Dim p As Double()
            Dim indRif As Integer = mPonte.IndTempSupMin(0), indPrec As Integer
            indPrec = indRif
            s0 = CoordFisToGraf(mPonte.IndToCoord(indRif))
            s1 = s0
            g.FillEllipse(Brushes.Black, s1(0) - 4, s1(1) - 4, 8, 8)
            For i As Integer = 1 To mPonte.IndTempSupMin.Count - 1
                indRif = mPonte.IndTempSupMin(i)
                s0 = CoordFisToGraf(mPonte.IndToCoord(indRif))
                If mPonte.Adiac(indRif, indPrec) Then
                    Using pn As New Pen(Brushes.Black, 4)
                        g.DrawLine(pn, s1(0), s1(1), s0(0), s0(1))
                    End Using
                Else
                    g.FillEllipse(Brushes.Black, s0(0) - 4, s0(1) - 4, 8, 8)
                    g.FillEllipse(Brushes.Black, s1(0) - 4, s1(1) - 4, 8, 8)

                End If
                indPrec = indRif
                s1 = s0
            Next
            g.FillEllipse(Brushes.Black, s0(0) - 4, s0(1) - 4, 8, 8)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>Determina se un punto è su un bordo restituendo un valore booleano  09/02/2022</summary>
    ''' <param name="sx">Coordinate su schermo in pixel (grafo)</param>
    ''' <param name="sy">Coordinate su schermo in pixel (grafo)</param>
    ''' <param name="bSB">0 se non si opera su strutture, 1 se si opera su strutture</param>
    ''' <returns>True o False a seconda della condizione verificata</returns>
    Protected Function PuntoBordo(sx As Single, sy As Single, Optional bSB As Byte = 0) As Boolean
        ' A border pixel is an interior pixel with at least one exterior pixel among its eight
        ' neighbours. Pixels exactly on the frame lines are never border pixels. bSB is passed on
        ' to every PuntoEsterno test.
        Dim Res As Boolean = False
        'Filtraggio dei casi per cui il punto non è  sul bordo inviamo false
        If sx = x0 Or sx = x0 + wPix Then Return Res
        If sy = y0 Or sy = y0 - hPix Then Return Res
        If PuntoEsterno(sx, sy, bSB) Then Return Res
        'Caso di punto o intorno del punto in calcolo  sul bordo
        If PuntoEsterno(sx - 1, sy, bSB) Or PuntoEsterno(sx + 1, sy, bSB) Or PuntoEsterno(sx, sy - 1, bSB) Or PuntoEsterno(sx, sy + 1, bSB) Then Res = True
        If PuntoEsterno(sx - 1, sy - 1, bSB) Or PuntoEsterno(sx + 1, sy + 1, bSB) Or PuntoEsterno(sx + 1, sy - 1, bSB) Or PuntoEsterno(sx - 1, sy + 1, bSB) Then Res = True
        Return Res
    End Function
    ''' <summary>Disegna il formato raster dell'insieme matriciale specializzandolo per valori della temperatura puntuale e superficiale</summary>
    ''' <param name="dimX">larghezza dell'immagine da creare</param>
    ''' <param name="dimY">altezza dell'immagine da creare</param>
    ''' <param name="tipo">0 = T; 1 = Tsup; 2 = Flusso; 3 = Umid; 4 = Errore</param>
    ''' <param name="VMax">Scelta dell'utente</param>
    ''' <param name="VMin">Scelta dell'utente</param> 
    ''' <remarks>In VMax o VMin un valore di zero indicahe utilizzo automatico dei valori estremi mentre un valore non zero rappresenta la scelta dell'utente</remarks>
    Public Sub DisegnaRis(dimX As Integer, dimY As Integer, tipo As Byte, VMax As Double, VMin As Double)
        ' Colours every interior pixel through ColPonte, then adds overlays by tipo. CalcMinMax
        ' supplies the range only when VMax and VMin are both 0; any other pair is used as given.
        ' Rows run from y0 up to y0 - hPix + 2 and columns from x0 + 1 to x0 + wPix. Pixels are
        ' tested with bSB 1, so -5000 pixels keep the white background.
        Dim g As Graphics = ImpostaGraf(dimX, dimY)
        If VMax = 0 And VMin = 0 Then
            CalcMinMax(tipo)
        Else
            mValMax = VMax : mValMin = VMin
        End If
        Dim col As Color
        Dim press, tem, p4, p5, p6 As Double, x, y As Single
        Dim pF(1) As Double
        For j As Integer = 1 To hPix - 1
            y = y0 - j + 1
            For i As Integer = 1 To wPix
                x = x0 + i
                pF = CoordGrafToFis(x, y)
                If PuntoEsterno(x, y, 1) = False Then
                    ' For tipo 3 the value is computed inside the Select instead.
                    If tipo <> 3 Then press = mPonte.ValXY(pF(0), pF(1), tipo, 1)
                    Try
                        Select Case tipo
                            Case 1
                                ' Tipo 1 is drawn in greyscale (bGr 1).
                                DisegnaPunto(g, x, y, 1, ColPonte(press, mValMax, mValMin, 0, 1))
                            Case 3
                                p4 = mPonte.ValXY(pF(0), pF(1), 1, 1)
                                p5 = mPonte.ValXY(pF(0), pF(1), 3, 1)
                                p6 = ZenvozoUtil.PressSat(p4, 0)
                                press = 100 * p5 / p6
                                If press >= 100 Then
                                    DisegnaPunto(g, x, y, 1, Color.DarkGray)
                                Else
                                    ' The value is mirrored within the range so the colour order
                                    ' reverses; with 40 to 100, for example, 90 is passed as 50.
                                    ' ColLegenda applies the same mirror.
                                    col = ColPonte(mValMin + mValMax - press, mValMax, mValMin, 1)
                                    DisegnaPunto(g, x, y, 1, col)
                                End If
                            Case Else
                                DisegnaPunto(g, x, y, 1, ColPonte(press, mValMax, mValMin, 0))
                        End Select
                    Catch ex As Exception
                        ' A failure disposes g and abandons the drawing, leaving img partly
                        ' painted and without overlays.
                        If g IsNot Nothing Then g.Dispose()
                        Exit Sub
                    End Try
                End If
            Next
        Next

        ' Tipo 0 adds the IndTempSupMin marks and isolines at TemperSupMin100 (white) and
        ' TemperSupMin80 (black). Tipo 1 adds the same isolines in cyan and spring green. Both
        ' then outline the layers, as do tipo 3 and 4; tipo 2 traces flow lines instead.
        ' DisegnaPonteMat disposes g through CompletaGraf.
        Select Case tipo
            Case 0
                DisegnaTmin(g)
                DisegnaVcost(g, mPonte.cli.TemperSupMin100, 0, Color.White)
                DisegnaVcost(g, mPonte.cli.TemperSupMin80, 0, Color.Black)
                DisegnaPonteMat(dimX, dimY, 0, g)
            Case 1
                DisegnaVcost(g, mPonte.cli.TemperSupMin100, 0, Color.Cyan)
                DisegnaVcost(g, mPonte.cli.TemperSupMin80, 0, Color.SpringGreen)
                DisegnaPonteMat(dimX, dimY, 0, g)
            Case 2
                DisegnaLineeFlusso(g)
                If g IsNot Nothing Then g.Dispose()
            Case 3, 4
                DisegnaPonteMat(dimX, dimY, 0, g)
        End Select

    End Sub
    ''' <summary>
    ''' Marks where the field crosses val, first scanning each row rightward and then each column
    ''' upward, each from its first interior pixel. A 2 px point goes on any pixel where val lies
    ''' strictly between the previous interior value and the current one; for example, val 12
    ''' between 11.8 and 12.3. With bUr 1, the compared quantity is 100 * ValXY kind 3 / PressSat
    ''' instead.
    ''' </summary>
    Private Sub DisegnaVcost(ByRef g As Graphics, val As Double, bUr As Byte, col As Color)
        Dim press, tem, lt, lp, temT(), PressSat As Double, y, x As Single
        ReDim temT(1)
        For j As Integer = 1 To hPix - 1
            Dim i As Integer = 1
            y = y0 - j + 1
            x = x0 + i
            Dim sb As Boolean = PuntoEsterno(x, y)
            Do While sb And i < wPix
                i += 1
                x = x0 + i
                sb = PuntoEsterno(x, y)
            Loop
            ' A failure within a row silently skips the rest of that row.
            Try


                If Not sb Then
                    temT = CoordGrafToFis(x, y)
                    tem = mPonte.ValXY(temT(0), temT(1), 1, 1)
                    If bUr = 1 Then
                        press = mPonte.ValXY(temT(0), temT(1), 3, 1)
                        PressSat = ZenvozoUtil.PressSat(tem, 0)
                        tem = 100 * press / PressSat
                    End If
                    For hor As Integer = i To wPix - 1
                        x = x0 + hor
                        temT = CoordGrafToFis(x, y)
                        If Not PuntoEsterno(x, y) Then
                            lt = mPonte.ValXY(temT(0), temT(1), 1, 1)
                            If bUr = 1 Then
                                press = mPonte.ValXY(temT(0), temT(1), 3, 1)
                                PressSat = ZenvozoUtil.PressSat(lt, 0)
                                lt = 100 * press / PressSat
                            End If
                            ' On a rise, the new value must also be below 1000 for a crossing to
                            ' be marked.
                            If lt > tem And lt < 1000 Then 'cambiato da <999 a <1000 il 17/12/2017
                                If tem < val And val < lt Then
                                    DisegnaPunto(g, x, y, 2, col)
                                End If
                            ElseIf lt < val And val < tem Then
                                DisegnaPunto(g, x, y, 2, col)
                            End If
                            tem = lt
                        End If
                    Next

                End If
            Catch ex As Exception

            End Try

        Next
        For hor As Integer = 1 To wPix - 1
            Dim j As Integer = 1
            y = y0 - j + 1
            x = x0 + hor
            Dim sb As Boolean = PuntoEsterno(x, y)
            Do While sb And j < hPix
                j = j + 1
                y = y0 - j + 1
                sb = PuntoEsterno(x, y)
            Loop
            If Not sb Then

                temT = CoordGrafToFis(x, y)
                tem = mPonte.ValXY(temT(0), temT(1), 1, 1)
                If bUr = 1 Then
                    press = mPonte.ValXY(temT(0), temT(1), 3, 1)
                    PressSat = ZenvozoUtil.PressSat(tem, 0)
                    tem = 100 * press / PressSat
                End If
                Try

                    ' Columns are walked upward, from the first interior row to hPix - 1.
                    For vert As Integer = j To hPix - 1
                        y = y0 - vert + 1
                        temT = CoordGrafToFis(x, y)
                        If Not PuntoEsterno(x, y) Then
                            lp = mPonte.ValXY(temT(0), temT(1), 1, 1)

                            If bUr = 1 Then
                                press = mPonte.ValXY(temT(0), temT(1), 3, 1)
                                PressSat = ZenvozoUtil.PressSat(lp, 0)
                                lp = 100 * press / PressSat
                            End If
                            If lp > tem And lp < 1000 Then 'cambiato da <999 a <1000 il 17/12/2017
                                If tem < val And val < lp Then
                                    DisegnaPunto(g, x, y, 2, col)
                                End If
                            ElseIf lp < val And val < tem Then
                                DisegnaPunto(g, x, y, 2, col)
                            End If
                            tem = lp

                        End If
                    Next
                Catch ex As Exception
                    ' A failure shows the message with the last physical point and then leaves the
                    ' For hor loop, ending the whole column pass.
                    MessageBox.Show(ex.Message + " " & temT(0) & " " & temT(1))
                    Exit For
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills a spess by spess square whose top-left corner is one pixel up and left of (x, y). The
    ''' raster uses size 1 and the isolines size 2.
    ''' </summary>
    Private Sub DisegnaPunto(g As Graphics, x As Single, y As Single, spess As Integer, c As Color)
        Using br As New SolidBrush(c)
            g.FillRectangle(br, x - 1, y - 1, spess, spess)
        End Using
    End Sub
    ''' <summary>
    ''' For bCol 1 or 4, the cell is filled and outlined in black. For other modes only cells whose
    ''' brush is not Transparent are outlined, so transparent materials leave no outline there.
    ''' </summary>
    Protected Sub DisegnaMat(ByRef g As Graphics, bCol As Byte, br As SolidBrush, x1 As Single, x2 As Single, y1 As Single, y2 As Single)
        If bCol = 1 Or bCol = 4 Then
            g.FillRectangle(br, x1, y1, x2 - x1, y2 - y1)
            g.DrawRectangle(Pens.Black, x1, y1, x2 - x1, y2 - y1)
        Else
            If br.Color <> Color.Transparent Then
                g.DrawRectangle(Pens.Black, x1, y1, x2 - x1, y2 - y1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hatched cells are filled only for bCol 1, but they are outlined in every mode.
    ''' </summary>
    Protected Sub DisegnaMat(ByRef g As Graphics, bCol As Byte, br As HatchBrush, x1 As Single, x2 As Single, y1 As Single, y2 As Single)
        If bCol = 1 Then g.FillRectangle(br, x1, y1, x2 - x1, y2 - y1)
        g.DrawRectangle(Pens.Black, x1, y1, x2 - x1, y2 - y1)
    End Sub
    ''' <summary>
    ''' Maps v onto vMin..vMax: purple at and below vMin, then blue, blue-cyan, green, yellow and
    ''' orange, up to red at vMax and above. Normally there are six equal bands (delta = range / 6).
    ''' With bUr 1, delta is range / 10 and the last two bands are each 3 delta wide. An empty range
    ''' returns White. For example, vMin 0, vMax 6 and v 3.5 give (128, 191, 0).
    ''' </summary>
    Public Function ColPonte(v As Double, vMax As Double, vMin As Double, bUr As Byte, Optional bGr As Byte = 0) As System.Drawing.Color
        Dim c(7) As Double
        Dim delta As Double
        Dim Ac As Color = Color.White
        Dim r, g, b As Integer
        If vMax - vMin = 0 Then Return Ac
        If bUr = 1 Then
            delta = (vMax - vMin) / 10
            For i As Integer = 0 To 4
                c(i) = vMin + i * delta
            Next
            c(5) = c(4) + 3 * delta : c(6) = vMax

        Else
            delta = (vMax - vMin) / 6
            For i As Integer = 0 To 6
                c(i) = vMin + i * delta
            Next
        End If

        ' Cases are tested in order, so a v on a breakpoint takes the lower band. A v below -1000
        ' matches no range and falls to Case Else, which is red.
        Select Case v
            Case -1000 To c(0)
                Ac = Color.FromArgb(127, 0, 127)
            Case c(0) To c(1)
                r = 255 * (0.5 - 0.5 * ((v - c(0)) / delta)) : If r < 0 Then r = 0
                If r > 255 Then r = 255
                b = 255 * (0.5 + 0.5 * ((v - c(0)) / delta)) : If b < 0 Then b = 0
                If b > 255 Then b = 255
                Ac = Color.FromArgb(r, 0, b)
            Case c(1) To c(2)
                r = 255 * (0.5 * ((v - c(1)) / delta)) : If r < 0 Then r = 0
                If r > 255 Then r = 255
                Ac = Color.FromArgb(0, r, 255)
            Case c(2) To c(3)
                r = 255 * (1 - (v - c(2)) / delta) : If r < 0 Then r = 0
                If r > 255 Then r = 255
                Ac = Color.FromArgb(0, 127, r)
            Case c(3) To c(4)
                r = 255 * (((v - c(3)) / delta)) : If r < 0 Then r = 0
                If r > 255 Then r = 255
                g = 255 * (0.5 + 0.5 * ((v - c(3)) / delta)) : If g < 0 Then g = 0
                If g > 255 Then g = 255
                Ac = Color.FromArgb(r, g, 0)
            Case c(4) To c(5)
                If bUr = 1 Then
                    r = 255 * (1 - 0.5 * (((v - c(4)) / (3 * delta))))
                Else
                    r = 255 * (1 - 0.5 * (((v - c(4)) / delta)))
                End If
                If r < 0 Then r = 0
                If r > 255 Then r = 255
                Ac = Color.FromArgb(255, r, 0)
            Case c(5) To c(6)
                If bUr = 1 Then
                    r = 255 * (0.5 - 0.5 * ((v - c(5)) / (3 * delta)))
                Else
                    r = 255 * (0.5 - 0.5 * ((v - c(5)) / delta))
                End If
                If r < 0 Then r = 0
                If r > 255 Then r = 255
                Ac = Color.FromArgb(255, r, 0)
            Case Else
                Ac = Color.FromArgb(255, 0, 0)
        End Select

        ' Grey replaces the band colour in proportion to v between vMin and 1.1 * vMax; vMin 10,
        ' vMax 20 and v 16 give 255 * 6 / 12, grey 128. A level outside 0..255 makes FromArgb
        ' throw, and the band colour is kept.
        If bGr = 1 Then
            Dim grad As Integer
            Try
                If v < vMin Then
                    grad = 0
                ElseIf v > vMax * 1.1 Then
                    grad = 255
                Else
                    grad = 255 * (v - vMin) / (vMax * 1.1 - vMin)
                End If
                Ac = Color.FromArgb(grad, grad, grad)
            Catch ex As Exception

            End Try
        End If
        Return Ac
    End Function
    ''' <summary>
    ''' Fills the first cell of rows 0 to 24 with a 25-step scale from ValMax down to ValMin; 20 to
    ''' 8, for example, gives steps of 0.5, and row 4 reads 18.0. Tipo 1 uses the greyscale, tipo 3
    ''' the mirrored scale as in DisegnaRis, and the rest the normal scale. Tipo 4 prints three
    ''' decimals. The grid must already have at least 25 rows.
    ''' </summary>
    Public Sub ColLegenda(tipo As Byte, ByRef grd As DataGridView)
        Dim c, rif As Double
        Dim indR, indG As Integer
        indR = -1 : indG = -1
        If tipo = 1 Then
            Dim difR As Double = ValMax - ValMin, difG As Double = ValMax - ValMin
            For i As Integer = 0 To 24
                c = ValMax - i * (ValMax - ValMin) / 24
                If difR > Math.Abs(c - mPonte.cli.TemperSupMin80) Then
                    difR = Math.Abs(c - mPonte.cli.TemperSupMin80)
                    indR = i
                End If
                If difG > Math.Abs(c - mPonte.cli.TemperSupMin100) Then
                    difG = Math.Abs(c - mPonte.cli.TemperSupMin100)
                    indG = i
                End If
                grd.Rows(i).Cells(0).Style.BackColor = ColPonte(c, ValMax, ValMin, 0, 1)
                grd.Rows(i).Cells(0).Value = c.ToString("0.0")
            Next
        Else
            For i As Integer = 0 To 24
                c = ValMax - i * (ValMax - ValMin) / 24
                If tipo = 3 Then
                    grd.Rows(i).Cells(0).Style.BackColor = ColPonte(ValMax + ValMin - c, ValMax, ValMin, 1)
                Else
                    grd.Rows(i).Cells(0).Style.BackColor = ColPonte(c, ValMax, ValMin, 0)
                End If
                If tipo = 4 Then
                    grd.Rows(i).Cells(0).Value = c.ToString("0.000")
                Else
                    grd.Rows(i).Cells(0).Value = c.ToString("0.0")
                End If
            Next
        End If
        ' With UMax 100 and tipo 3, the top row is painted light grey.
        If mPonte.UMax = 100 And tipo = 3 Then
            With grd.Rows(0).Cells(0)
                .Style.BackColor = System.Drawing.Color.LightGray
                .Style.ForeColor = Color.Black
            End With
        End If
        ' Text is white on cells whose red component is below 128. Selection colours copy the
        ' normal ones, so a selected cell looks unchanged, and clearing CurrentCell removes the
        ' selection.
        For i As Integer = 0 To 24
            grd.Rows(i).Cells(0).Style.SelectionBackColor = grd.Rows(i).Cells(0).Style.BackColor
            If grd.Rows(i).Cells(0).Style.BackColor.R < 128 Then
                grd.Rows(i).Cells(0).Style.ForeColor = Color.White
            Else
                grd.Rows(i).Cells(0).Style.ForeColor = Color.Black
            End If
            grd.Rows(i).Cells(0).Style.SelectionForeColor = grd.Rows(i).Cells(0).Style.ForeColor
        Next
        grd.CurrentCell = Nothing
    End Sub
    Public Function GrafCav(Index As Integer) As Image
        ' Builds a 50 x 20 swatch of the DefStileCav hatch labelled with Index / 10 rounded. A
        ' clone is returned, and the working bitmap is disposed here.
        Dim bmt As New Bitmap(50, 20)
        Dim g As Graphics = Graphics.FromImage(bmt)
        Dim hb As HatchBrush = DefStileCav(Index)
        Dim brT As New SolidBrush(Color.Black)
        Dim font As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        g.FillRectangle(hb, 0, 0, 50, 20)
        g.DrawString(CInt(Index / 10).ToString, font, brT, 18, 4)
        g.Dispose()
        hb.Dispose() : brT.Dispose() : font.Dispose()
        Dim res As Image = CType(bmt.Clone, Image)
        bmt.Dispose()
        Return res
    End Function

    ''' <summary>
    ''' Converts SpessX and SpessY into pixel boundaries from the bottom-left corner, then applies
    ''' the -2 shifts. All ny move by ParInf.Lungh - LarghGF for nAmb(0) or nAmb(1), and ny(2) alone
    ''' by the ParSup difference for nAmb(3) or nAmb(2). All nx move by LarghGF - SolSx.Lungh, and
    ''' nx(2) alone by the SolDx difference. Must run after ImpostaGraf.
    ''' </summary>
    Protected Sub CalcNxy()
        For i As Integer = 0 To 2
            nx(i) = x0 + mPonte.SpessX(i) * mScala
            ny(i) = y0 - mPonte.SpessY(i) * mScala
        Next
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Then
            For i As Integer = 0 To 2
                ny(i) += (mPonte.ParInf.Lungh - LarghGF) * mScala
            Next
        End If
        If (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = -2) Then
            ny(2) += (mPonte.ParSup.Lungh - LarghGF) * mScala
        End If
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
            If mPonte.Bpianta = 1 Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then
                For i As Integer = 0 To 2
                    nx(i) += (LarghGF - mPonte.SolSx.Lungh) * mScala
                Next
            End If
        End If
        If (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = -2) Then
            If mPonte.Bpianta = 1 Or Not ((mPonte.cli.Bint(mPonte.nAmb(1) - 1) = 2) Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = 2)) Then
                nx(2) += (LarghGF - mPonte.SolDx.Lungh) * mScala
            End If
        End If
    End Sub

    ''' <summary>Definisce alcuni parametri di visualizzazione e crea 1 oggetto grafico in memoria</summary>
    ''' <param name="dimX">Larghezza immagine</param>
    ''' <param name="dimY">Altezza immagine</param>
    ''' <returns>Un oggetto graphics</returns>
    ''' <remarks></remarks>
    Protected Function ImpostaGraf(dimX As Integer, dimY As Integer, Optional ofX As Integer = 40, Optional ofY As Integer = 40) As Graphics
        ' Creates img, clears it to white and fits the domain inside the margins ofX and ofY. The
        ' extent is SpessX(2) by SpessY(2), adjusted by LarghGF - Lungh on each side coded -2. For
        ' example, an 800 x 600 image with 40 px margins and a 2 by 1 extent gives sY 520 and sX
        ' 360, hence mScala 360, wPix 720, hPix 360, x0 40 and y0 480.
        Dim g As Graphics
        wImg = dimX : hImg = dimY
        Try
            img = New Bitmap(wImg, hImg)
        Catch ex As Exception
            Return Nothing
        End Try
        g = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, 0, 0, wImg, hImg)
        Dim Altezza, Larghezza, sX, sY As Double
        Altezza = mPonte.SpessY(2)
        Larghezza = mPonte.SpessX(2)

        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Then
            Altezza += LarghGF - mPonte.ParInf.Lungh
        End If
        If (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = -2) Then
            Altezza += LarghGF - mPonte.ParSup.Lungh
        End If
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
            If mPonte.Bpianta = 1 Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then
                Larghezza += LarghGF - mPonte.SolSx.Lungh
            End If
        End If
        If (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = -2) Then
            If mPonte.Bpianta = 1 Or Not ((mPonte.cli.Bint(mPonte.nAmb(1) - 1) = 2) Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = 2)) Then
                Larghezza += LarghGF - mPonte.SolDx.Lungh
            End If
        End If
        ' When this returns Nothing, img has already been replaced, but mScala and the frame keep
        ' their previous values.
        If Larghezza * Altezza = 0 Then Return Nothing
        sY = (hImg - 2 * ofY) / Altezza : sX = (wImg - 2 * ofX) / Larghezza
        If sY < sX Then
            mScala = sY
        Else
            mScala = sX
        End If
        wPix = Larghezza * mScala : hPix = Altezza * mScala
        y0 = hPix + (hImg - hPix) / 2
        x0 = (wImg - wPix) / 2
        Return g
    End Function
    ''' <summary>
    ''' Only stores the reference; nothing is drawn until ImpostaGraf runs through DisegnaRis or
    ''' DisegnaPonteMat.
    ''' </summary>
    Sub New(ByRef po As ClsPonte)
        mPonte = po
    End Sub
End Class

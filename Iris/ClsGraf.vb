Imports System.IO
Imports System.Drawing.Imaging
Imports it.zenvozo.base

''' <summary>
''' Base for drawing a thermal bridge in screen coordinates. The origin (x0, y0) is the bottom-left
''' of a wPix × hPix area, and mScala is in px/m.
''' </summary>
Public MustInherit Class ClsGraf

    ''' <summary>
    ''' Istanza di ClsPonte alla quale è associato il disegno
    ''' </summary>
    Protected mPonte As ClsPonte

    ''' <summary>
    ''' Coordinate del vertice in alto a sinistra dello spazio che contiene il grafico, in coord. grafich
    ''' </summary>
    Protected x0 As Integer
    ''' <summary>
    ''' Coordinate del vertice in alto a sinistra dello spazio che contiene il grafico, in coord. grafich
    ''' </summary>
    Protected y0 As Integer

    ''' <summary>
    ''' Altezza del grafico in pixel
    ''' </summary>
    Protected hPix As Integer
    ''' <summary>
    ''' Larghezza del grafico in pixel
    ''' </summary>
    Protected wPix As Integer

    ''' <summary>
    ''' Altezza dell'immagine in pixel
    ''' </summary>
    Protected hImg As Integer
    ''' <summary>
    ''' Larghezza dell'immagine in pixel
    ''' </summary>
    Protected wImg As Integer

    ''' <summary>
    ''' Scala del grafico: pixel/metro
    ''' </summary>
    Protected mScala As Double

    ''' <summary>
    ''' Immagine del disegno, tipo bitmap
    ''' </summary>
    Public img As Image = Nothing
    ''' <summary>
    ''' Immagine del disegno, tipo metafile
    ''' </summary>
    Public MF As Metafile = Nothing

    ''' <summary>
    ''' Set by CalcMinMax or taken from the VMax/VMin passed to DisegnaRis.
    ''' </summary>
    Private mValMax As Double   'Massimo valore della grandezza da rappresentare
    Private mValMin As Double   'Minimo valore della grandezza da rappresentare

    ''' <summary>
    ''' Three node lines per axis, computed by CalcNxy.
    ''' </summary>
    Protected nx(2) As Single   'Coordinata grafica dei nodi lungo x (misurate dal bordo sinistro dell'immagine)
    Protected ny(2) As Single   'Coordinata grafica dei nodi lungo y, in coord. grafiche
    ''' <summary>
    ''' One entry per side 0..3, filled by CalcSxy.
    ''' </summary>
    Protected sxIni(3), syIni(3) As Single 'Coordinate dei punti sul bordo che delimita l'ingombro planimetrico, ad ogni parete
    Protected sxFin(3), syFin(3) As Single

    ''' <summary>
    ''' Lista di punti evidenziati. Ogni punto è individuato dalle coordinate relative agli indici nella matrice
    ''' </summary>
    Public SelMat As New List(Of Integer())


    ''' <summary>
    ''' Larghezza di gronda fittizia. Se l'ambiente di una parete è al contorno, in affaccio all'esterno o
    ''' in affaccio a gronda, si assegna a quell'ambiente lo spessore costante LarghGF
    ''' </summary>
    Protected LarghGF As Double = 1.0
    ''' <summary>
    ''' Disegna numero nodo ambiente
    ''' </summary>
    Protected MustOverride Sub ScriviNumAmb(ByRef g As Graphics, AltFont As Integer)
    ''' <summary>
    ''' Scrive il valore delle entalpie interne ai nodi
    ''' </summary>
    ''' <param name="g"></param>
    Protected MustOverride Sub DisegnaEstInt(ByRef g As Graphics)
    ''' <summary>
    ''' Disegna il terreno, simbolicamente
    ''' </summary>
    Protected MustOverride Sub DisegnaTerreno(ByRef g As Graphics)

    ''' <summary>
    ''' Calcola le coordinate del punto sul bordo, sinistro e destro, da cui partono le linee di flusso,
    ''' ad ogni parete.
    ''' </summary>
    ''' <remarks>Legge la condizione al bordo (<see cref="ClsBordo.Bint">Bint</see>) di ogni ambiente</remarks>
    Protected Overridable Sub CalcSxy()
        ' For each side it finds the start (Ini) and end (Fin) of the outline facing that room.
        ' The search walks from one pixel inside a frame corner along the frame until PuntoBordo
        ' holds. Side 0 starts from the bottom-left corner, 1 from bottom-right, 2 from top-right
        ' and 3 from top-left. If the adjacent wall has zero length, the point stays at the
        ' corner.
        Dim p As Double() 'Coordinate in metri
        Dim pg As Single() 'Coordinate punto sullo schermo

        'Determinazione punti (sx,sy)
        '-----------------------------------
        'Sommità
        sxIni(0) = x0 + 1   'Determinazione prima coppia di coordinate da cui partono le linee di flusso
        ' For "Caso 1" the start uses nx(0), so CalcNxy must already have run.
        syIni(0) = y0 - 1

        'Caso 1
        If mPonte.bVal And mPonte.Descr = "Caso 1" Then sxIni(0) = nx(0) + 1

        ' Walks up the left edge; stops at the first border pixel or once y drops below 0.
        If mPonte.SolSx.Lungh > 0 Then
            Do
                If PuntoBordo(sxIni(0), syIni(0)) Then Exit Do
                syIni(0) -= 1
                If syIni(0) < 0 Then Exit Do
            Loop
        End If

        sxFin(0) = x0 + 1
        syFin(0) = y0 - 1
        ' Walks right along the bottom edge; gives up past the right frame line.
        If mPonte.ParInf.Lungh > 0 Then
            Do
                If PuntoBordo(sxFin(0), syFin(0)) Then Exit Do
                sxFin(0) += 1
                If sxFin(0) > x0 + wPix Then Exit Do
            Loop
        End If

        '
        sxIni(1) = x0 + wPix - 1
        syIni(1) = y0 - 1
        If mPonte.ParInf.Lungh > 0 Then
            Do
                If PuntoBordo(sxIni(1), syIni(1)) Then Exit Do
                sxIni(1) -= 1
                If sxIni(1) < 0 Then Exit Do
            Loop
        End If

        '
        sxFin(1) = x0 + wPix - 1
        syFin(1) = y0 - 1
        ' Walks up the right edge.
        If mPonte.SolDx.Lungh > 0 Then
            Do
                If PuntoBordo(sxFin(1), syFin(1)) Then Exit Do
                syFin(1) -= 1
                If syFin(1) < 0 Then Exit Do
            Loop
        End If

        '
        sxIni(2) = x0 + wPix - 1
        syIni(2) = y0 - hPix + 1
        If mPonte.SolDx.Lungh > 0 Then
            Do
                If PuntoBordo(sxIni(2), syIni(2)) Then Exit Do
                syIni(2) += 1
                If syIni(2) > y0 Then Exit Do
            Loop
        End If
        '
        sxFin(2) = x0 + wPix - 1
        syFin(2) = y0 - hPix + 1
        ' Walks left along the top edge.
        If mPonte.ParSup.Lungh > 0 Then
            Do
                If PuntoBordo(sxFin(2), syFin(2)) Then Exit Do
                sxFin(2) -= 1
                If sxFin(2) < 0 Then Exit Do
            Loop
        End If
        '
        sxIni(3) = x0 + 1
        syIni(3) = y0 - hPix + 1
        If mPonte.ParSup.Lungh > 0 Then
            Do
                If PuntoBordo(sxIni(3), syIni(3)) Then Exit Do
                sxIni(3) += 1
                If sxIni(3) > x0 + wPix Then Exit Do
            Loop
        End If
        '
        sxFin(3) = x0 + 1
        syFin(3) = y0 - hPix + 1
        If mPonte.SolSx.Lungh > 0 Then
            Do
                If PuntoBordo(sxFin(3), syFin(3)) Then Exit Do
                syFin(3) += 1
                If syFin(3) > y0 Then Exit Do
            Loop
        End If

        'Modifica per tenere conto delle condizioni al bordo imposte nell'edificio
        For i = 0 To 3
            ' For rooms with boundary condition -2, the scanned points are replaced by the stored
            ' physical corners, converted to pixels. They are then clamped into the frame so
            ' tracing starts inside the drawing.
            If mPonte.cli.Bint(mPonte.nAmb(i) - 1) = -2 Then
                'Determina le coordinate negli angoli, in metri
                p = {mPonte(i), mPonte.PyIni(i)}
                'Le trasforma in coordinate grafiche
                pg = CoordFisToGraf(p)
                sxIni(i) = pg(0)
                syIni(i) = pg(1)
                '
                p = {mPonte.PxFin(i), mPonte.PyFin(i)}
                pg = CoordFisToGraf(p)
                sxFin(i) = pg(0)
                syFin(i) = pg(1)
                'Aggiusta le coordinate in modo che non escano fuori dal bordo
                If sxIni(i) < x0 Then sxIni(i) = x0
                If sxIni(i) > x0 + wPix Then sxIni(i) = x0 + wPix
                If sxFin(i) < x0 Then sxFin(i) = x0
                If sxFin(i) > x0 + wPix Then sxFin(i) = x0 + wPix
                '
                If syIni(i) > y0 Then syIni(i) = y0
                If syIni(i) < y0 - hPix Then syIni(i) = y0 - hPix
                If syFin(i) > y0 Then syFin(i) = y0
                If syFin(i) < y0 - hPix Then syFin(i) = y0 - hPix
            End If
        Next

    End Sub

    ''' <summary>
    ''' Disegna i simboli delle strutture adiacenti al ponte termico
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub ScriviNumStrutt(ByRef g As Graphics)
        ' Numbers 1..4 go only to existing walls, in the order left, bottom, right, top. A missing
        ' wall shifts the later numbers down.
        Dim numStr As Integer
        Dim lab As String
        Dim x As Single
        Dim y As Single
        Dim pen As Brush = Brushes.Black
        Using fnt As New Font("Microsoft Sans Serif", 20, FontStyle.Bold)

            numStr = 0
            If mPonte.SolSx.Lungh > 0 Then
                numStr += 1
                x = x0 - 20
                y = (ny(0) + ny(1)) / 2 - 20
                lab = numStr.ToString
                g.DrawString(lab, fnt, pen, x, y)
            End If
            '
            If mPonte.ParInf.Lungh > 0 Then
                numStr += 1
                x = (nx(0) + nx(1)) / 2 - 10
                y = y0
                lab = numStr.ToString
                g.DrawString(lab, fnt, pen, x, y)
            End If
            '
            If mPonte.SolDx.Lungh > 0 Then
                numStr += 1
                x = x0 + wPix
                y = (ny(0) + ny(1)) / 2 - 20
                lab = numStr.ToString
                g.DrawString(lab, fnt, pen, x, y)
            End If
            '
            If mPonte.ParSup.Lungh > 0 Then
                numStr += 1
                x = (nx(0) + nx(1)) / 2 - 10
                y = y0 - hPix - 30
                lab = numStr.ToString
                g.DrawString(lab, fnt, pen, x, y)
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Disegna i numeri che identificano i nodi della matrice
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Protected Sub ScriviNumeri(ByRef g As Graphics)
        ' Row labels step 10 px leftward and column labels 10 px upward, so labels on thin layers
        ' do not overlap.
        Dim num As String
        Dim fnt As New Font("Microsoft Sans Serif", 8)
        Dim x As Single
        Dim y As Single
        Dim sy, sx As Single
        Dim i As Integer

        'verso interno, quindi gli indici variano dal basso verso l'alto
        x = x0 + wPix - 10
        sy = ny(1)
        ' Rows follow nodo.M but take their heights from SolSx layer thicknesses.
        For i = 1 To mPonte.nodo.M
            y = sy
            sy = y + CType(mPonte.SolSx, ClsPareteBase).materiali(i - 1).Spess * mScala
            x = x - 10
            num = i.ToString
            g.DrawString(num, fnt, Brushes.Black, x, (y + sy) / 2 - fnt.Size)
        Next
        '
        y = y0 - 10
        sx = nx(0)
        For i = 1 To CType(mPonte.ParInf, ClsPareteBase).materiali.Count
            x = sx
            sx = x + CType(mPonte.ParInf, ClsPareteBase).materiali(i - 1).Spess * mScala
            y = y - 10
            num = i.ToString
            g.DrawString(num, fnt, Brushes.Black, (x + sx) / 2 - fnt.Size / 2, y)
        Next
        fnt.Dispose()

        'Scrive il numero dei nodi ambiente e della struttura in adiacenza
        ScriviNumStrutt(g)
        ScriviNumAmb(g, 20)

    End Sub

    ''' <summary>
    ''' Converte le coordinate grafiche in metri
    ''' </summary>
    ''' <param name="pX">Ascissa (orizzontale, dal lato sinistro dello schermo), in pixel</param>
    ''' <param name="pY">Ordinata (verticale, dall'alto' dello schermo), in pixel</param>
    ''' <returns>Array contenente le coordinate (ascissa, ordinata), in metri</returns>
    Public Function CoordGrafToFis(ByVal pX As Single, ByVal pY As Single) As Double()

        ' Inverse of CoordFisToGraf, with the origin at (x0, y0), bottom-left. Example with mScala
        ' ≈ 346.7, x0 = 54, y0 = 560: pixel (400, 214) gives about (1.0 m, 1.0 m) before any
        ' shift. Only the left and bottom substitutions move the origin; the right and top ones
        ' change only the extent.
        Dim y, x As Double
        y = (y0 - pY) / mScala
        x = (pX - x0) / mScala

        ' The real bottom floor length minus LarghGF is added back so y matches the model.
        ' CoordFisToGraf subtracts the same amount.
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) _
            Or (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Then y += mPonte.ParInf.Lungh - LarghGF 'Aggiunge larghezza solaio fintizio

        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) _
            Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
            If (mPonte.Bpianta = 1) _
                Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) _
                        Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then x += mPonte.SolSx.Lungh - LarghGF 'Aggiunge larghezza parete sinistra fintizia
        End If


        CoordGrafToFis = {x, y}
    End Function

    ''' <summary>
    ''' Labels the start (A) and end (B) of each side with Bint &gt;= 0. It calls DefCol for the
    ''' same sides, in the same order and with counters starting at zero, as DisegnaBordi does. Each
    ''' label therefore takes its outline's colour.
    ''' </summary>
    Protected Sub ScriviAB(ByRef g As Graphics)
        Dim fnt As New Font("Microsoft Sans Serif", 10, FontStyle.Bold) 'Font per l'etichetta del nodo
        Dim x, y As Single
        Dim b As SolidBrush
        Dim v1, v2, v3 As Integer ' Indici per la scelta del colore
        Dim indice As Integer
        Try
            '
            b = New SolidBrush(Color.Black)
            '
            For i = 0 To 3 'Ciclo sulle superfici


                If mPonte.cli.Bint(i) >= 0 Then
                    b.Dispose()
                    b = New SolidBrush(DefCol(mPonte.cli.Bint(i), v1, v2, v3))
                    'Scrive il nome del punto A
                    indice = AmbIni(i)
                    x = sxIni(indice)
                    y = syIni(indice)
                    ' Labels near the right or bottom frame move 10 px inward so the text stays
                    ' inside the drawing.
                    If x > x0 + wPix - 10 Then x -= 10
                    If y > y0 - 10 Then y -= 10
                    g.DrawString("A", fnt, b, x, y)

                    'Scrive il nome del punto B
                    indice = AmbFin(i)
                    x = sxFin(indice)
                    y = syFin(indice)
                    If x > x0 + wPix - 10 Then x -= 10
                    If y > y0 - 10 Then y -= 10
                    g.DrawString("B", fnt, b, x, y)
                End If
            Next
            '
            b.Dispose()
        Finally
            If fnt IsNot Nothing Then fnt.Dispose()
        End Try
    End Sub

    'Disegna un rettangolo intorno al materiale evidenziato nella matrice mPonte.nodo
    Private Sub EvidMat(ByVal indX As Integer, ByVal indY As Integer, ByRef g As Graphics)
        ' Index 0 and N+1 (or M+1) are the bands outside the layers. Columns 1..N follow the
        ' ParInf widths from nx(0); rows 1..M follow the SolDx thicknesses, counting downward from
        ' ny(1). Negative indices draw nothing.
        If indX < 0 OrElse indY < 0 Then Exit Sub

        Dim x1, x2, y1, y2 As Single
        Dim ampiezza As Double
        With mPonte.nodo
            'Coordinate x
            Select Case indX
                Case 0
                    x1 = x0
                    x2 = nx(0)
                Case 1 To .N
                    'Calcola le coordinate x1 e x2 che individuano in coord. grafiche il rettangolo
                    ampiezza = 0
                    For i = 0 To indX - 2
                        ampiezza += CType(mPonte.ParInf, ClsPareteBase).materiali(i).Spess
                    Next
                    x1 = nx(0) + ampiezza * mScala
                    x2 = x1 + CType(mPonte.ParInf, ClsPareteBase).materiali(indX - 1).Spess * mScala
                Case .N + 1
                    x1 = nx(1)
                    x2 = nx(2)
            End Select
            'Coordinate y
            Select Case indY
                Case 0
                    y1 = ny(2)
                    y2 = ny(1)
                Case 1 To .M
                    'Calcola le coordinate y1 e y2 che individuano in coord. grafiche il rettangolo
                    ampiezza = 0
                    For i = 0 To indY - 2
                        ampiezza += CType(mPonte.SolDx, ClsPareteBase).materiali(i).Spess
                    Next
                    y1 = ny(1) + mScala * ampiezza
                    y2 = y1 + mScala * CType(mPonte.SolDx, ClsPareteBase).materiali(indY - 1).Spess
                Case .M + 1
                    y1 = ny(0)
                    y2 = y0
            End Select
        End With

        'Disegna un rettangolo sulla matrice del ponte termico
        'le coordinate dei vertici di questo rettangolo e quelle corrispondenti parallele agli assi della matrice
        Using br As New SolidBrush(Color.FromArgb(50, Color.LightSkyBlue))
            ' Alpha 50 keeps the material colour visible under the highlight.
            g.FillRectangle(br, x1, y1, x2 - x1, y2 - y1)
        End Using

        'aggiunge un contorno al rettangolo
        Using myPen As New Pen(Color.Blue, 2.5)
            g.DrawRectangle(myPen, x1, y1, x2 - x1, y2 - y1)
        End Using
    End Sub

    Public ReadOnly Property ValMin() As Double
        Get
            Return mValMin
        End Get
    End Property

    Public ReadOnly Property ValMax() As Double
        Get
            Return mValMax
        End Get
    End Property

    ''' <summary>
    ''' Only sides with Bint &gt;= 1 get flux lines. The Bint value is passed as bFlusso, so a value
    ''' of 2 lets lines run against the flux.
    ''' </summary>
    Private Sub DisegnaLineeFlusso(ByRef g As Graphics)
        Dim pg As Single() 'Coordinate punto sullo schermo
        Dim indice As Integer

        CalcSxy()

        For i = 0 To 3 'Ciclo sulle superfici
            If mPonte.cli.Bint(i) >= 1 Then
                '
                indice = AmbIni(i)
                pg = {sxIni(indice), syIni(indice)}

                '
                SeguiBordo(pg(0), pg(1), g, CByte(mPonte.cli.Bint(i)), Nothing)
                '
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restituisce l'indice, da utilizzare nell'ambito della classe, in luogo dell'indice delle condizioni al bordo
    ''' (indice in senso orario dell'ambiente)
    ''' </summary>
    ''' <param name="Index">Indice in senso orario dell'ambiente</param>
    ''' <returns>Indice da utilizzare al posto dell'indice in senso orario, nell'ambito della classe</returns>
    ''' <remarks></remarks>
    Protected Overridable Function AmbIni(ByVal Index As Integer) As Integer
        ' Maps a side to the corner whose Ini point is used when a neighbouring wall is missing,
        ' because that side's own scan then stopped at the frame corner. Example: side 0 with no
        ' left wall uses corner 3 if a top wall exists, otherwise corner 2.
        AmbIni = Index 'Default
        Select Case Index
            Case 0
                'Verifica se esistono ambiente attigui a sinistra oppure in sommità
                If mPonte.SolSx.Lungh = 0 Then
                    If mPonte.ParSup.Lungh = 0 Then 'S-D _ _
                        AmbIni = 2
                    Else
                        AmbIni = 3
                    End If
                End If
            Case 1
                'Verifica se esiste almeno un piano sotto al solaio destro
                If mPonte.ParInf.Lungh = 0 Then AmbIni = 2
            Case 2
                'Verifica se esiste ambiente attiguo a sinistra
                If mPonte.ParInf.Lungh = 0 Then AmbIni = 3
        End Select
    End Function

    ''' <summary>
    ''' Restituisce l'indice, da utilizzare nell'ambito della classe, in luogo dell'indice delle condizioni al bordo
    ''' (indice in senso orario dell'ambiente)
    ''' </summary>
    ''' <param name="Index">Indice in senso orario dell'ambiente</param>
    ''' <returns>Indice da utilizzare al posto dell'indice in senso orario, nell'ambito della classe</returns>
    ''' <remarks></remarks>
    Protected Overridable Function AmbFin(ByVal Index As Integer) As Integer
        ' Same mapping for Fin points. A product of two lengths equal to 0 means at least one of
        ' the two walls is missing.
        AmbFin = Index 'Default
        Select Case Index
            Case 0
                'Verifica se esiste almeno un piano sotto al solaio sinistro
                If mPonte.ParInf.Lungh = 0 Then AmbFin = 1
            Case 1
                'Modifica le coordinate di partenza in modo da tenere conto 
                'di un ambiente=interno/esterno al piano inferiore/sinistro (caso questo in cui la matrice sia stata
                'sviluppata secondo la regola di accostamento)
                If mPonte.ParInf.Lungh * mPonte.SolDx.Lungh = 0 Then
                    'Non esistono ambienti attigui in basso o a destra
                    If mPonte.ParSup.Lungh = 0 Then
                        'Non esistono ambienti attigui in sommità
                        AmbFin = 3
                    Else
                        AmbFin = 2
                    End If
                End If
            Case 2
                'Modifica le coordinate di partenza in modo da tenere conto di un ambiente=interno/esterno in basso
                If mPonte.ParInf.Lungh * mPonte.ParSup.Lungh = 0 Then AmbFin = 3
        End Select
    End Function

    Protected Sub DisegnaBordi(ByRef g As Graphics)
        Dim pen As New Pen(Color.Black, 2)
        Dim n1, n2, n3 As Integer
        Dim indice As Integer

        Try

            CalcSxy()
            If mPonte.bVal And mPonte.Descr = "Caso 1" Then
                pen.Color = Color.Red
                g.DrawLine(pen, nx(0), ny(0), nx(1), ny(0))
                pen.Color = Color.Blue
                g.DrawLine(pen, nx(0), ny(1), nx(1), ny(1))
                g.DrawLine(pen, nx(0), ny(0), nx(0), ny(1))
                '
            Else
                For i = 0 To 3 'Ciclo sulle superfici
                    If mPonte.cli.Bint(i) >= 0 Then
                        indice = AmbIni(i)
                        ' n1..n3 persist across the loop, so a second side in the same family gets
                        ' the next shade.
                        Using myPen As New Pen(DefCol(mPonte.cli.Bint(i), n1, n2, n3), 2)
                            SeguiBordo(sxIni(indice), syIni(indice), g, 0, myPen)
                        End Using
                        '
                    End If
                Next

            End If
        Finally
            If pen IsNot Nothing Then pen.Dispose()
        End Try

        ' Labels are drawn after the outlines so they sit on top.
        ScriviAB(g)

    End Sub

    'Simulazione per il calcolo dell'ingombro  le linee di flusso
    Protected Sub SeguiBordo(ByVal xIni As Single, ByVal yIni As Single, ByRef g As Graphics, ByVal bFlusso As Byte, ByVal penna As Pen)
        ' Traces the structure outline starting from (xIni, yIni). With bFlusso = 0 it draws the
        ' outline with penna and follows the welded materials (sb = 1). With bFlusso > 0, penna is
        ' unused and may be Nothing, and each straight run is handed to DisegnaLinee.
        Dim x, Y As Single
        Dim xm, ym As Single
        Dim csf As Boolean 'Condizione: True se si è ritornati nel punto d'inizio
        Dim sb As Byte 'Denota se si segue il bordo dell'ingomnbro planimetrico o i materiali saldati
        Dim i As Integer

        'Determina il punto iniziale del percorso, sul bordo
        x = xIni
        Y = yIni
        xm = xIni
        ym = yIni
        csf = False
        sb = 0
        If bFlusso = 0 Then sb = 1
        i = 0
        ' The loop is capped at 10001 direction changes in case the outline never closes.
        Do While Not (csf Or i > 10000)
            'Determina lo spostamento lungo il bordo (x,y)
            i += 1
            'Verifica le diverse casistiche
            If PuntoEsterno(x + 1, Y + 1) And Not PuntoEsterno(x + 1, Y - 1) Then
                'Spostamento verso destra
                Do While PuntoBordo(x + 1, Y, sb)
                    ' Stepping onto the pixel just left (xm, ym) means the walk has folded back on
                    ' itself, so tracing stops.
                    If x + 1 = xm And Y = ym Then
                        csf = True
                        Exit Do
                    End If
                    xm = x
                    x += 1
                Loop
                '
            ElseIf PuntoEsterno(x - 1, Y - 1) And Not PuntoEsterno(x - 1, Y + 1) Then
                'Spostamento verso sinistra
                Do While PuntoBordo(x - 1, Y, sb)
                    If x - 1 = xm And Y = ym Then
                        csf = True
                        Exit Do
                    End If
                    xm = x
                    x -= 1
                Loop
                '
            ElseIf PuntoEsterno(x - 1, Y + 1) And Not PuntoEsterno(x + 1, Y + 1) Then
                'Spostamento verso il basso
                Do While PuntoBordo(x, Y + 1, sb)
                    If x = xm And Y + 1 = ym Then
                        csf = True
                        Exit Do
                    End If
                    ym = Y
                    Y += 1
                Loop
                '
            ElseIf PuntoEsterno(x + 1, Y - 1) And Not PuntoEsterno(x - 1, Y - 1) Then
                'Spostamento verso l'alto
                Do While PuntoBordo(x, Y - 1, sb)
                    If x = xm And Y - 1 = ym Then
                        csf = True
                        Exit Do
                    End If
                    ym = Y
                    Y -= 1
                Loop
                '
            End If
            'Disegna la retta
            If bFlusso > 0 Then
                ' Each straight run from the last corner to the current point becomes one segment.
                DisegnaLinee(xIni, yIni, x, Y, g, bFlusso)
            Else
                g.DrawLine(penna, xIni, yIni, x, Y)
            End If
            'Condizione che si ha quando viene uscire dal ciclo. Verifica che non sia tra quella esterna ed il bordo dell'immagine
            If x <= x0 + 1 Or x >= x0 + wPix - 1 Or Y >= y0 - 1 Or Y <= y0 - hPix + 1 Then csf = True
            'Stessa condizione. Verifica che non ci sia zona neutra confinata con una sola colonna o riga
            If xIni = x And yIni = Y Then csf = True
            '
            xIni = x
            ' Tracing also stops within one pixel of the frame, after a pass with no progress, or
            ' once the point is outside the structure.
            yIni = Y
            'Ha raggiunto l'esterno del ponte termico
            If PuntoEsterno(x, Y) Then csf = True

        Loop

    End Sub

    ''' <summary>
    ''' Funzione che restituisce True se il punto è esterno al ponte termico
    ''' </summary>
    ''' <param name="x">Ascissa del punto, in coord. grafiche</param>
    ''' <param name="y">Ordinata del punto, in coord. grafiche</param>
    ''' <returns></returns>
    ''' <remarks>Nella versione prec. era formulata secondo la condizione di controllo interno
    ''' a partire dall'interno: per cui restituiva False se il punto  era compreso all'interno del bordo dell'intero ponte termico
    ''' </remarks>
    Protected Function PuntoEsterno(ByVal x As Single, ByVal y As Single, Optional ByVal bSB As Byte = 0) As Boolean
        Dim p As Double()

        'Converte le coordinate disegno in metri (coordinate assolute)
        p = CoordGrafToFis(x, y)

        ' Points on the frame lines x0, x0 + wPix, y0 and y0 - hPix count as inside the frame;
        ' only ValXY decides whether they lie in the structure.
        PuntoEsterno = False
        'Verifica se il punto è dentro o fuori al bordo di ciò che rappresenta l'ingombro planimetrico
        If x < x0 Or x > x0 + wPix Then
            PuntoEsterno = True
            Exit Function
        End If
        '
        If y > y0 Or y < y0 - hPix Then
            PuntoEsterno = True
            Exit Function
        End If

        'Al di fuori delle strutture o saldamenti  non propriamente
        'definiti (es. tra solaio e parete, nella matrice)
        PuntoEsterno = (mPonte.ValXY(p(0), p(1), 1, 1) = -1000)
        ' ValXY returns -1000 outside any structure. With bSB = 1, a result of -5000 (outside the
        ' welded materials) also counts as outside. Every map and isoline pixel passes through
        ' here, with up to two ValXY calls.
        If bSB = 1 And mPonte.ValXY(p(0), p(1), 1, 1) = -5000 Then 'Al di fuori dei materiali saldati
            PuntoEsterno = True
        End If

    End Function

    Private Sub DisegnaPonteMat(ByVal bCol As Byte, ByRef g As Graphics)

        'bCol indica quale grandezza colorare:
        'bCol = 0 solo strutture
        'bCol = 1 solo materiali
        'bCol = 2 materiali e parete estrazione
        'bCol = 3 solo bordi
        'bCol = 4 disegna i numeri degli ambienti
        'bCol = 5,6 disegna la zona 1Bis

        'Funzione disegno strutture, aggiunta 4/11/2020
        Dim x1, x2, y1, y2 As Single

        ' Without g there is nothing to draw. CalcNxy must run before any use of nx and ny below.
        If g Is Nothing Then Exit Sub
        '
        CalcNxy()
        '

        'Disegna il terreno, simbolicamente
        If bCol = 1 Or bCol = 4 Then DisegnaTerreno(g)

        'Disegna i materiali della parete di fondazione
        'Verso interno ed esterno
        x1 = nx(0)
        y1 = ny(0)
        y2 = y0
        If mPonte.ParInf.Lungh > 0 Then
            For i = 0 To mPonte.nodo.N - 1
                x2 = x1 + CType(mPonte.ParInf, ClsPareteBase).materiali(i).Spess * mScala
                'Disegna ogni singolo materiale della struttura. La definizione parete che immagazzina è letta da DB
                Using br As New SolidBrush(CType(mPonte.ParInf, ClsPareteBase).materiali(i).Colore)
                    DisegnaMat(g, bCol, br, x1, x2, y1, y2)
                End Using
                '
                x1 = x2
            Next
        End If

        'Disegna i materiali delle pareti laterali
        'Verso interno da y1y2 = ny(0); verso esterno da ny(0) a y0
        y2 = ny(0)
        ' For category "SB" the layers reach the bottom frame y0 instead of ny(0).
        If mPonte.Cat = "SB" Then y2 = y0
        ' Layers stack upward from layer M-1 to layer 0. Every column of a layer uses that layer's
        ' SolDx thickness, so SolSx and SolDx need at least M materials.
        For j = mPonte.nodo.M - 1 To 0 Step -1
            y1 = y2 - CType(mPonte.SolDx, ClsPareteBase).materiali(j).Spess * mScala 'parete destra
            'Coordinata x
            x1 = x0
            x2 = nx(0)
            'Disegna il materiale della parete sx
            If mPonte.SolSx.Lungh > 0 Then
                Using br As New SolidBrush(CType(mPonte.SolSx, ClsPareteBase).materiali(j).Colore)
                    DisegnaMat(g, bCol, br, x1, x2, y1, y2)
                End Using
            End If

            'Disegna ogni singolo materiale della struttura La definizione parete che immagazzina è letta da DB
            x1 = x2
            For i = 0 To CType(mPonte.ParInf, ClsPareteBase).materiali.Count - 1
                x2 = x1 + CType(mPonte.ParInf, ClsPareteBase).materiali(i).Spess * mScala
                'Usa una procedura differente per disgnare l'intercapedine, se presente
                If mPonte.nodo.mat(j)(i).Lambda <= -10 Then
                    Using br As Drawing2D.HatchBrush = DefStileCav(CInt(-mPonte.nodo.mat(j)(i).Lambda))
                        DisegnaMat(g, bCol, br, x1, x2, y1, y2)
                    End Using
                Else
                    Using br As New SolidBrush(mPonte.nodo.mat(j)(i).Colore)
                        DisegnaMat(g, bCol, br, x1, x2, y1, y2)
                    End Using
                End If
                x1 = x2
            Next
            If mPonte.SolDx.Lungh > 0 Then
                x2 = x0 + wPix
                Using br As New SolidBrush(CType(mPonte.SolDx, ClsPareteBase).materiali(j).Colore)
                    DisegnaMat(g, bCol, br, x1, x2, y1, y2)
                End Using
            End If

            y2 = y1
        Next
        'disegna materiali parete sommitale, da alto verso il basso, quindi da esterno verso interno
        If mPonte.ParSup.Lungh > 0 Then
            ' The top wall spans from the frame top down to y2, which is now the top of the last
            ' layer.
            y1 = y0 - hPix
            x1 = nx(0)
            For i = 0 To CType(mPonte.ParSup, ClsPareteBase).materiali.Count - 1
                x2 = x1 + CType(mPonte.ParSup, ClsPareteBase).materiali(i).Spess * mScala
                '
                Using br As New SolidBrush(CType(mPonte.ParSup, ClsPareteBase).materiali(i).Colore)
                    DisegnaMat(g, bCol, br, x1, x2, y1, y2)
                End Using
                '
                x1 = x2
            Next
        End If

        'Disegna i riquadri di evidenziazione delle celle selezionate
        For Each xy As Integer() In SelMat
            ' Highlights are drawn after all materials so they stay visible.
            EvidMat(xy(0), xy(1), g)
        Next

        ' The labels for each bCol are drawn last, over materials and highlights.
        Select Case bCol
            Case 0 'Disegna le strutture adiacenti al ponte termico
                ScriviNumStrutt(g)
            Case 1 'numera gli indici della matrice
                ScriviNumeri(g)
            Case 2 'scrive la variabile entalpia interna
                DisegnaEstInt(g)
            Case 3, 5
                DisegnaBordi(g)
            Case 4
                ScriviNumAmb(g, 10)
        End Select

    End Sub

    ''' <summary>
    ''' Index packs two digits. The tens pick the hatch style (tens + 1). The units pick the colour
    ''' from the boundary condition of room units - 1, with 0 giving black. Example: 23 gives style
    ''' value 3 and the colour for Bint(2).
    ''' </summary>
    Public Function DefStileCav(ByVal Index As Integer) As Drawing2D.HatchBrush
        Dim stile As Drawing2D.HatchStyle
        Dim colore As Color
        Dim I, J As Integer
        I = CInt(Index / 10) 'Stile
        J = Index - 10 * I 'Colore
        stile = I + 1
        If J = 0 Then
            colore = Color.Black
        Else
            Select Case mPonte.cli.Bint(J - 1)
                Case 0 : colore = Color.Blue
                Case 1 : colore = Color.Green
                Case Else : colore = Color.Red
            End Select
        End If
        DefStileCav = New Drawing2D.HatchBrush(stile, colore, Color.White)
    End Function
    ''' <summary>
    ''' Picks the colour family by boundary condition: 0 gives blues, 1 greens, any other value
    ''' reds. The ByRef counter for that family selects the shade and is then incremented. The first
    ''' three sides in a family get distinct shades, and any further side is black.
    ''' </summary>
    Protected Function DefCol(ByVal bInt As Integer, ByRef nR As Integer, ByRef nG As Integer, ByRef nB As Integer) As Color
        DefCol = Color.Black
        Select Case bInt
            Case 0
                Select Case nB
                    Case 0
                        DefCol = Color.Blue
                    Case 1
                        DefCol = Color.SteelBlue
                    Case 2
                        DefCol = Color.DodgerBlue
                End Select
                nB += 1
            Case 1
                Select Case nG
                    Case 0
                        DefCol = Color.Green
                    Case 1
                        DefCol = Color.LimeGreen
                    Case 2
                        DefCol = Color.LawnGreen
                End Select
                nG += 1
            Case Else
                Select Case nR
                    Case 0
                        DefCol = Color.Red
                    Case 1
                        DefCol = Color.Coral
                    Case 2
                        DefCol = Color.DarkRed
                End Select
                nR += 1
        End Select

    End Function

    ''' <summary>
    ''' Starts a streamline every dIntervallo = 10 px along a traced run, beginning 5 px from its
    ''' start. Only the longer axis of the run counts. Example: a 47 px horizontal run gives starts
    ''' at 5, 15, 25, 35 and 45 px.
    ''' </summary>
    Protected Sub DisegnaLinee(ByVal xIni As Single, ByVal yIni As Single, ByVal xFin As Single, ByVal yFin As Single, _
                               ByVal g As Graphics, ByVal bFlusso As Byte)
        Dim x, y As Double
        Dim p(1) As Double
        Dim dIntervallo As Integer
        Dim dtu As Integer
        Dim xint, yint As Single
        Dim delx, dely As Single
        Dim xtr, ytr As Single
        Dim rotta As Boolean = False
        Dim crot As Boolean
        Dim intera As Integer
        Dim imax As Integer = 1000
        Dim i As Integer
        Dim dist As Single
        Dim dspl As Double

        dIntervallo = 10 'in pixel 
        dtu = 3   'semiapertura della punta della tupla
        intera = 5 'lunghezza caratteristica compresa tra (xint yint) e la linea di flusso
        'Determina il punto iniziale ed il punto finale delle linee di flusso.
        'Limita gli spostamenti in modo che l'una si sposti lungo un solo asse
        'Quindi, sarà: delX=0 oppure delY=0
        'determina lo spostamento secondo l'asse x o y
        If Math.Abs(yFin - yIni) < Math.Abs(xFin - xIni) Then
            dist = Math.Abs(xFin - xIni)
        Else
            dist = Math.Abs(yFin - yIni)
        End If

        Do While intera < dist
            'Per ogni coppia di punti (xIni, yIni) (xFin, yFin) determina il punto in cui far partire le tuple
            'In particolare, sposta il punto iniziale dell'asse della perpendicolare n mistura pari a intera.
            'Tale misura viene incrementata di un intervallo dIntervallo
            If Math.Abs(yFin - yIni) < Math.Abs(xFin - xIni) Then
                yint = yIni
                'Verso da sinistra verso destra
                If xFin > xIni Then
                    xint = xIni + intera
                Else
                    'Verso da destra verso sinistra
                    xint = xIni - intera
                End If
            Else
                xint = xIni
                'Verso dall'alto verso il basso
                If yFin > yIni Then
                    yint = yIni + intera
                Else
                    'Verso dal basso verso l'alto
                    yint = yIni - intera
                End If
            End If
            'Disegno le tuple su linee perpendicolari a quelle inziale-finale
            crot = False
            rotta = False 'La riutilizzo come flag che indica se è avvenuta il giro della tupla
            ' Each streamline advances dtu = 3 px at a time along the FluXY direction, until the
            ' next point leaves the structure or imax steps pass.
            Do While Not rotta
                'converte in coordinate fisiche
                p = CoordGrafToFis(xint, yint)
                x = p(0)
                y = p(1)
                '
                p = mPonte.FluXY(x, y)
                'modulo del vettore, che poi divide
                dspl = ZenvozoUtil.Modulo(p(0), p(1))

                'proiezione x
                delX = dtu * p(0) / dspl
                'proiezione y
                delY = dtu * p(1) / dspl
                ' Screen y grows downward, so the y component is subtracted when following the
                ' flux.
                If crot Then
                    xtr = xint - delX
                    ytr = yint + delY
                Else
                    xtr = xint + delX
                    ytr = yint - delY
                End If
                rotta = PuntoEsterno(xtr, ytr)
                ' If the first step already leaves the structure and bFlusso = 2, the direction is
                ' reversed and the line is drawn in white.
                If i = 0 And rotta And bFlusso = 2 Then
                    crot = True
                    rotta = False
                    xtr = xint - delX
                    ytr = yint + delY
                End If
                If Not rotta Then
                    If crot Then
                        g.DrawLine(Pens.White, xint, yint, xtr, ytr)
                    Else
                        g.DrawLine(Pens.Black, xint, yint, xtr, ytr)
                    End If
                End If
                xint = xtr
                yint = ytr
                i += 1
                If i > imax Then Exit Do
            Loop
            ' i counts the steps of one streamline. Resetting it lets the i = 0 test see the first
            ' step of the next line.
            i = 0
            intera += dIntervallo
        Loop

    End Sub

    ''' <summary>
    ''' Returns the value under a pixel, or 1000 outside the structure or the welded materials. Tipo
    ''' 3 gives relative humidity capped at 100.
    ''' </summary>
    Public Function ValPunto(ByVal xGraf As Single, ByVal yGraf As Single, ByVal bTipo As Byte) As Double

        Dim p As Double() 'Coordinate in metri
        Dim x, Y As Double
        Dim pu As Double

        p = CoordGrafToFis(xGraf, yGraf)
        x = p(0)
        Y = p(1)
        'Verifica se il punto è dentro o al di fuori de ciò che può rapprsentare l'ingombro planimetrico
        '
        If Not PuntoEsterno(xGraf, yGraf, 1) Then
            Select Case bTipo
                Case 0
                    ValPunto = mPonte.ValXY(x, Y, 1, 1)
                Case 3
                    ValPunto = mPonte.ValXY(x, Y, 1, 1)
                    pu = mPonte.ValXY(x, Y, 3, 1)
                    ValPunto = 100 * pu / ZenvozoUtil.PressSat(ValPunto, 0)
                    If ValPunto > 100 Then ValPunto = 100
                Case Else
                    ValPunto = mPonte.ValXY(x, Y, bTipo, 1)
            End Select
        Else
            ValPunto = 1000
        End If

    End Function
    ''' <summary>
    ''' Converte le coordinate definite in metri (sistema fisico) a coordinate grafiche
    ''' </summary>
    ''' <param name="p">Coordinate da convertire</param>
    ''' <returns>Coordinate definite in un sistema grafico(pixel)</returns>
    Protected Function CoordFisToGraf(ByVal p() As Double) As Single()
        ' Converts metres to pixels and must stay the exact inverse of CoordGrafToFis.
        Dim pg(1) As Single

        pg(0) = x0 + p(0) * mScala
        pg(1) = y0 - p(1) * mScala

        'Realizzazione locale sotto solaio, a sinistra
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) _
            Or (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Then pg(1) = y0 - (p(1) + LarghGF - mPonte.ParInf.Lungh) * mScala 'Aggiunge larghezza solaio fintizio
        '
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) _
            Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
            If (mPonte.Bpianta = 1) _
                Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) _
                        Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then pg(0) = x0 + (p(0) + LarghGF - mPonte.SolSx.Lungh) * mScala 'Aggiunge larghezza parete sinistra fintizia
        End If

        CoordFisToGraf = pg
    End Function

    ''' <summary>
    ''' Sets the scale limits for the given quantity and writes them into the bridge.
    ''' </summary>
    Public Sub CalcMinMax(ByVal tipo As Byte)
        Dim i, j As Integer
        Dim cf As Double
        Dim p(2) As Double
        Dim px, py As Double
        Dim x As Single
        Dim y As Single

        Select Case tipo
            Case 0, 1
                'Ricerca dei valori massimi e minimi della temperatura
                'Sia i valori superficiali che i valori interni alle strutture

                'Valori superficiali
                mValMax = mPonte.cli.Temper(0)
                ' The temperature range comes from the boundary temperatures and the cavities, not
                ' from the computed field. Index 0 is always taken; the other sides only if Bint >
                ' -1.
                mValMin = mPonte.cli.Temper(0)
                For i = 1 To 3
                    If mPonte.cli.Bint(i) > -1 Then
                        If mValMax < mPonte.cli.Temper(i) Then mValMax = mPonte.cli.Temper(i)
                        If mValMin > mPonte.cli.Temper(i) Then mValMin = mPonte.cli.Temper(i)
                    End If
                Next
                'Cavità
                For i = 0 To mPonte.Cavita.Count - 1
                    If mValMax < mPonte.Cavita(i).T Then mValMax = mPonte.Cavita(i).T
                    If mValMin > mPonte.Cavita(i).T Then mValMin = mPonte.Cavita(i).T
                Next

                ' A flat range is widened to 50 %..150 %, so 20 gives 10..30. A flat range at 0
                ' stays 0..0, and ColPonte then paints everything white.
                If mValMax = mValMin Then
                    mValMin = mValMin - Math.Abs(mValMin) * 0.5
                    mValMax = mValMax + Math.Abs(mValMax) * 0.5
                End If
                mPonte.defTMax = mValMax
                mPonte.defTmin = mValMin
                mPonte.TMaxScala = mValMax
                mPonte.TMinScala = mValMin

            Case 2 'Modulo flusso di calore
                '
                mValMin = 0
                mValMax = 0

                ' For flux the minimum is fixed at 0 and the maximum is the largest modulus over
                ' all inside pixels. This scans the whole drawing, so the cost grows with wPix ×
                ' hPix.
                For j = 1 To hPix 'Righe
                    y = y0 - j + 1
                    py = (j - 1) / mScala
                    ' The same fictitious-width shifts as in CoordGrafToFis keep px and py matched
                    ' to the tested pixel.
                    If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) _
                        Or (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) Then py += mPonte.ParInf.Lungh - LarghGF 'Aggiunge la differenza di larghezza solaio
                    For i = 1 To wPix 'Colonne
                        x = x0 + i
                        px = i / mScala
                        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) _
                            Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
                            If (mPonte.Bpianta = 1) _
                                Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) _
                                        Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then px += mPonte.SolSx.Lungh - LarghGF 'Aggiunge la differenza di larghezza parete sx
                        End If
                        'Verifica se il punto è al di fuori dell'ingomnbro planimetrico dio quello simbolico
                        If Not PuntoEsterno(x, y) Then
                            p = mPonte.FluXY(px, py)
                            cf = ZenvozoUtil.Modulo(p(0), p(1))
                            If mValMax < cf Then
                                mValMax = cf
                            End If
                        End If
                    Next
                Next
                mPonte.defFmax = mValMax
                mPonte.FMin = 0
                mPonte.FMax = mValMax
            Case 3 'Umidità relativa percentuale
                ' The humidity scale is fixed at 40..100 %.
                mValMax = 100
                mValMin = 40
                mPonte.UMin = 40
                mPonte.UMax = 100
            Case 4 'Errore
                mValMin = 0
                ' Errore must not be empty, because Enumerable.Max throws on an empty sequence.
                mValMax = CType(mPonte.Errore, IEnumerable(Of Double)).Max()
                mPonte.ErrMin = 0
                mPonte.ErrMax = mValMax
        End Select

    End Sub

    ''' <summary>
    ''' Marks the IndTempSupMin nodes. Consecutive adjacent nodes are joined by a 4 px line; other
    ''' nodes are shown as 8 px dots. Any exception, including one from an empty list, ends the
    ''' drawing silently.
    ''' </summary>
    Private Sub DisegnaTmin(ByRef g As Graphics)
        Try
            Dim indPrec As Integer ' Indice del nodo precedente nella sequenza
            Dim indice As Integer 'indice della sequenza dei nodi
            Dim pgsx, pgcx As Single() 'Coordinate schermo, del passo presente e del precedente
            ' Determina l'indice del nuovo elemento in sequenza
            indice = mPonte.IndTempSupMin(0)
            indPrec = indice
            Dim p As Double() = mPonte.IndToCoord(indice)
            pgsx = CoordFisToGraf(p)
            pgcx = CoordFisToGraf(p)
            g.FillEllipse(Brushes.Black, pgcx(0) - 4, pgcx(1) - 4, 8, 8)
            'Disegna gli altri punti
            For i = 1 To mPonte.IndTempSupMin.Count - 1
                indice = mPonte.IndTempSupMin(i)
                p = mPonte.IndToCoord(indice)
                pgsx = CoordFisToGraf(p)
                If mPonte.Adiac(indice, indPrec) Then
                    Using myPen As New Pen(Brushes.Black, 4)
                        g.DrawLine(myPen, pgcx(0), pgcx(1), pgsx(0), pgsx(1))
                    End Using
                Else
                    g.FillEllipse(Brushes.Black, pgsx(0) - 4, pgsx(1) - 4, 8, 8)
                    g.FillEllipse(Brushes.Black, pgcx(0) - 4, pgcx(1) - 4, 8, 8)
                End If
                indPrec = indice
                'Aggiorna il punto precedente con quello attuale
                pgcx = pgsx
            Next
            g.FillEllipse(Brushes.Black, pgsx(0) - 4, pgsx(1) - 4, 8, 8)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Calcola se il punto è coincidente con uno di quelli sul bordo dello schermo, al di là di quello esterno
    ''' e non eguale ad uno dei punti esterni agli spigoli
    ''' </summary>
    ''' <param name="sx">Ascissa, coord. grafiche</param>
    ''' <param name="sy">Ordinata, coord. grafiche</param>
    ''' <param name="bSB">Selezione: vale 1 se è selezionata la casella dei materiali saldati, 0 in caso contrario</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function PuntoBordo(ByVal sx As Single, ByVal sy As Single, Optional ByVal bSB As Byte = 0) As Boolean
        ' A border pixel is an inside pixel with at least one of its eight neighbours outside, so
        ' diagonal contact counts. Pixels on the frame lines are never border pixels, which keeps
        ' tracing off the image edge.
        PuntoBordo = False
        If sx = x0 Or sx = x0 + wPix Then Exit Function
        If sy = y0 Or sy = y0 - hPix Then Exit Function
        'Il punto non è esterno
        If PuntoEsterno(sx, sy, bSB) Then Exit Function

        'Verifica se il punto è adiacente ad un punto dentro la matrice
        If PuntoEsterno(sx - 1, sy, bSB) _
            Or PuntoEsterno(sx + 1, sy, bSB) _
            Or PuntoEsterno(sx, sy - 1, bSB) _
            Or PuntoEsterno(sx, sy + 1, bSB) _
            Then PuntoBordo = True

        If PuntoEsterno(sx - 1, sy - 1, bSB) _
            Or PuntoEsterno(sx + 1, sy + 1, bSB) _
            Or PuntoEsterno(sx + 1, sy - 1, bSB) _
            Or PuntoEsterno(sx - 1, sy + 1, bSB) _
            Then PuntoBordo = True

    End Function

    ''' <summary>
    ''' Records into an EMF+ metafile tied to the main form's device context. ReleaseHdc must run
    ''' even when drawing fails.
    ''' </summary>
    Public Sub DisegnaRisVett(ByVal dimX As Integer, ByVal dimY As Integer, ByVal tipo As Byte, ByVal VMax As Double, ByVal VMin As Double)
        wImg = dimX
        hImg = dimY

        'Imposta la scala in base alla dimensione dell'immagine
        'Visualizza la griglia della matrice dei rapporti d'area
        Call ImpostaScala()

        Dim re As New Rectangle(0, 0, CInt(wImg), CInt(hImg))
        '
        Using ms As New MemoryStream()

            '
            Using g As Graphics = My.Forms.FrmMainIris.CreateGraphics()

                Dim hdc As IntPtr = g.GetHdc()

                Try

                    Using mf As New Metafile(ms, hdc, re, MetafileFrameUnit.Pixel, EmfType.EmfPlusOnly)

                        Using gr As Graphics = Graphics.FromImage(mf)

                            gr.FillRectangle(Brushes.White, re)

                            'Chiama la subroutine disegni grafici 
                            DisegnaRis(tipo, VMax, VMin, gr)

                        End Using

                    End Using

                Finally
                    g.ReleaseHdc(hdc)
                End Try


            End Using

            ' The recording metafile is already disposed here, so ms holds the finished recording.
            ' The previous MF is released before it is replaced.
            If MF IsNot Nothing Then MF.Dispose()
            Using ms2 As New MemoryStream(ms.ToArray())

                MF = New Metafile(ms2)

            End Using


        End Using

    End Sub

    ''' <summary>
    ''' If the bitmap cannot be created, the method exits and img keeps its previous value.
    ''' </summary>
    Public Sub DisegnaRisBmp(ByVal dimX As Integer, ByVal dimY As Integer, ByVal tipo As Byte, ByVal VMax As Double, ByVal VMin As Double)
        wImg = dimX
        hImg = dimY

        'Imposta la scala in base alla dimensione dell'immagine
        'Visualizza la griglia della matrice dei rapporti d'area
        Call ImpostaScala()

        Dim re As New Rectangle(0, 0, CInt(wImg), CInt(hImg))
        Dim g As Graphics
        Try
            img = New Bitmap(wImg, hImg)
        Catch ex As Exception
            Exit Sub
        End Try

        g = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, New Rectangle(0, 0, CInt(wImg), CInt(hImg)))
        'Chiama la subroutine disegni grafici 
        DisegnaRis(tipo, VMax, VMin, g)
        '
        Try
            g.Flush()
            g.Dispose()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' VMax = VMin = 0 requests an automatic range through CalcMinMax; any other pair is used as
    ''' given.
    ''' </summary>
    Private Sub DisegnaRis(ByVal tipo As Byte, ByVal VMax As Double, ByVal VMin As Double, ByRef g As Graphics)

        Dim p(1) As Double
        Dim v As Double
        Dim cs, sat, uu As Double
        Dim x As Single
        Dim y As Single

        'Richiama la funzione per calcolarela dimensione dell'immagine
        If VMax = 0 And VMin = 0 Then
            CalcMinMax(tipo)
        Else
            mValMax = VMax
            mValMin = VMin
        End If

        ' Rows run from the bottom line y0 upward; the top frame line is not painted.
        For j = 1 To hPix - 1 'Righe
            y = y0 - j + 1
            For i = 1 To wPix 'Colonne
                x = x0 + i

                'Verifica se il punto è al di fuori dell'ingomnbro planimetrico dio quello simbolico
                p = CoordGrafToFis(x, y)
                '
                If Not PuntoEsterno(x, y, 1) Then
                    ' Relative humidity is built from quantities 1 and 3, so tipo 3 makes no
                    ' direct ValXY call here.
                    If Not tipo = 3 Then v = mPonte.ValXY(p(0), p(1), tipo, 1)
                    Try
                        Select Case tipo
                            Case 1  'disegno temperature
                                ' The tipo 1 map uses the greyscale scale (bGr = 1).
                                DisegnaPunto(g, x, y, 1, ColPonte(v, ValMax, ValMin, 0, 1))
                            Case 3  'dsegno umiidità relativa percentuale
                                cs = mPonte.ValXY(p(0), p(1), 1, 1)
                                sat = mPonte.ValXY(p(0), p(1), 3, 1)
                                uu = ZenvozoUtil.PressSat(cs, 0)
                                v = 100 * sat / uu
                                ' Points at 100 % or above are dark grey. Below that the value is
                                ' mirrored (ValMin + ValMax - v), so high humidity falls at the
                                ' low end of the colour scale, as in ColLegenda for tipo 3.
                                If v >= 100 Then
                                    DisegnaPunto(g, x, y, 1, Color.DarkGray)
                                Else
                                    DisegnaPunto(g, x, y, 1, ColPonte(ValMin + ValMax - v, ValMax, ValMin, 1, 0))
                                End If
                            Case Else
                                DisegnaPunto(g, x, y, 1, ColPonte(v, ValMax, ValMin, 0, 0))
                        End Select

                    Catch ex As Exception
                        ' Any exception here stops the whole map and also skips the overlays
                        ' below.
                        Exit Sub
                    End Try

                End If

            Next

        Next


        ' Overlays come after the colour map so they lie on top. Tipo 0 adds the
        ' minimum-surface-temperature path and isotherms at TemperSupMin100 (white) and
        ' TemperSupMin80 (black). Tipo 1 draws the same isotherms in cyan and spring green.
        Select Case tipo
            Case 0 'Temperatura
                DisegnaTmin(g)
                '
                DisegnaVcost(g, mPonte.cli.TemperSupMin100, 0, Color.White)
                DisegnaVcost(g, mPonte.cli.TemperSupMin80, 0, Color.Black)
                DisegnaPonteMat(0, g)
            Case 1
                '
                DisegnaVcost(g, mPonte.cli.TemperSupMin100, 0, Color.Cyan)
                DisegnaVcost(g, mPonte.cli.TemperSupMin80, 0, Color.SpringGreen)
                DisegnaPonteMat(0, g)

            Case 2  'Isolinee flusso
                DisegnaLineeFlusso(g)
            Case 3  'Umidità relativa percentuale
                DisegnaPonteMat(0, g)
            Case 4  'errori
                DisegnaPonteMat(0, g)
        End Select

    End Sub

    ''' <summary>
    ''' Marks pixels where the field crosses val, first along each row and then along each column,
    ''' so a crossing parallel to one scan direction is caught by the other. A pixel is marked when
    ''' val lies strictly between consecutive inside samples. A sample of 1000 or more always goes
    ''' to the decreasing branch.
    ''' </summary>
    Private Sub DisegnaVcost(ByRef g As Graphics, ByVal val As Double, ByVal bUr As Byte, ByVal col As Color)
        'Disegna le isoterme di ugual temperatura

        Dim p(1) As Double 'Coordinate in metri
        Dim v1 As Double 'Valori che bisogna raggiungere
        Dim v2 As Double 'Valore che viene raggiunto
        Dim cs, sat As Double
        Dim y1 As Single

        For j = 1 To hPix - 1
            'In corrispondenza di ciascuna riga della matrice dei rapporti d'area, se in corrispondenza di una cella
            'è individuato un punto interno come i-esimo (computazionale), allora determina i punti successivi (successivi
            'all'interno ditale riga j-esima)
            Dim i As Integer = 1
            Dim x As Single
            y1 = y0 - j + 1
            x = x0 + i

            ' Outside pixels at the start of the row are skipped to find the first inside sample,
            ' which seeds v1.
            Dim fin As Boolean = PuntoEsterno(x, y1, 0)

            Do While fin And i < wPix
                i += 1
                x = x0 + i
                fin = PuntoEsterno(x, y1, 0)
            Loop

            Try
                If Not fin Then 'Trova un punto interno
                    'Calcola le coordinate del punto all'interno della riga, che dovrà far sì che il successivo
                    'soddisfi la condizione
                    p = CoordGrafToFis(x, y1)
                    v1 = mPonte.ValXY(p(0), p(1), 1, 1)
                    If bUr = 1 Then ' umidità relativa percentuale
                        cs = mPonte.ValXY(p(0), p(1), 3, 1)
                        sat = ZenvozoUtil.PressSat(v1, 0)
                        v1 = 100 * cs / sat
                    End If

                    'Cerca il prossimo all'interno della retta
                    For ig = i To wPix - 1
                        x = x0 + ig
                        p = CoordGrafToFis(x, y1)
                        If Not PuntoEsterno(x, y1, 0) Then
                            v2 = mPonte.ValXY(p(0), p(1), 1, 1)
                            If bUr = 1 Then ' umidità relativa percentuale
                                cs = mPonte.ValXY(p(0), p(1), 3, 1)
                                sat = ZenvozoUtil.PressSat(v2, 0)
                                v2 = 100 * cs / sat
                            End If

                            If v2 > v1 And v2 < 1000 Then
                                If v1 < val And val < v2 Then
                                    DisegnaPunto(g, x, y1, 2, col)
                                End If
                            Else
                                If v2 < val And val < v1 Then
                                    DisegnaPunto(g, x, y1, 2, col)
                                End If
                            End If
                            ' Outside pixels do not reset v1, so a crossing can be marked across a
                            ' gap.
                            v1 = v2
                        End If

                    Next

                End If
            Catch ex As Exception
            End Try
        Next

        'verso x crescente
        For i = 1 To wPix - 1
            'In corrispondenza di ciascuna colonna della matrice dei rapporti d'area, se in corrispondenza di una cella
            'è individuato un punto interno come j-esimo (computazionale), allora determina i punti successivi (successivi
            'all'interno di tale colonna i-esima)
            Dim j As Integer = 1
            y1 = y0 - j + 1
            Dim x As Single = x0 + i
            Dim fin As Boolean = PuntoEsterno(x, y1, 0)
            Do While fin And j < hPix
                j += 1
                y1 = y0 - j + 1
                fin = PuntoEsterno(x, y1, 0)
            Loop
            If Not fin Then 'Trova un punto interno
                'Calcola le coordinate del punto all'interno della colonna, che dovrà far sì che il successivo
                'soddisfi la condizione
                p = CoordGrafToFis(x, y1)
                v1 = mPonte.ValXY(p(0), p(1), 1, 1)
                If bUr = 1 Then ' umidità relativa percentuale
                    cs = mPonte.ValXY(p(0), p(1), 3, 1)
                    sat = ZenvozoUtil.PressSat(v1, 0)
                    v1 = 100 * cs / sat
                End If
                'Cerca il prossimo all'interno della retta
                '
                Try

                    For ig = j To hPix - 1
                        y1 = y0 - ig + 1
                        p = CoordGrafToFis(x, y1)
                        If Not PuntoEsterno(x, y1, 0) Then
                            v2 = mPonte.ValXY(p(0), p(1), 1, 1)

                            If bUr = 1 Then ' umidità relativa percentuale
                                cs = mPonte.ValXY(p(0), p(1), 3, 1)
                                sat = ZenvozoUtil.PressSat(v2, 0)
                                v2 = 100 * cs / sat
                            End If
                            If v2 > v1 And v2 < 1000 Then
                                If v1 < val And val < v2 Then
                                    DisegnaPunto(g, x, y1, 2, col)
                                End If
                            Else
                                If v2 < val And val < v1 Then
                                    DisegnaPunto(g, x, y1, 2, col)
                                End If
                            End If
                            v1 = v2
                        End If
                    Next
                Catch e As Exception
                    ' In the column pass an exception shows a message box and ends the whole pass;
                    ' in the row pass it is swallowed for that row only.
                    MessageBox.Show(e.Message & " " & CStr(p(0)) & " " & CStr(p(1)))
                    Exit For
                End Try
            End If
        Next


    End Sub

    ''' <summary>
    ''' The square is offset one pixel up-left. Size 1 covers only (x-1, y-1); size 2 also covers
    ''' the point itself.
    ''' </summary>
    Private Sub DisegnaPunto(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal spess As Integer, ByVal c As Color)

        Using br As New SolidBrush(c)
            g.FillRectangle(br, x - 1, y - 1, spess, spess)
        End Using

    End Sub

    ''' <summary>
    ''' Fills only for bCol 1 or 4. Otherwise it draws outlines only, and skips transparent
    ''' materials entirely.
    ''' </summary>
    Protected Sub DisegnaMat(ByRef g As Graphics, ByVal bCol As Byte, ByVal br As SolidBrush, ByVal x1 As Single, ByVal x2 As Single, ByVal y1 As Single, ByVal y2 As Single)
        If bCol = 1 Or bCol = 4 Then
            g.FillRectangle(br, x1, y1, x2 - x1, y2 - y1)
            g.DrawRectangle(Pens.Black, x1, y1, x2 - x1, y2 - y1)
        Else
            If br.Color = Color.Transparent Then Exit Sub
            g.DrawRectangle(Pens.Black, x1, y1, x2 - x1, y2 - y1)
        End If
    End Sub

    ''' <summary>
    ''' Hatched cavities are filled only for bCol 1, not 4, and are always outlined.
    ''' </summary>
    Protected Sub DisegnaMat(ByRef g As Graphics, ByVal bCol As Byte, ByVal br As Drawing2D.HatchBrush, ByVal x1 As Single, ByVal x2 As Single, ByVal y1 As Single, ByVal y2 As Single)
        If bCol = 1 Then
            g.FillRectangle(br, x1, y1, x2 - x1, y2 - y1)
        End If
        g.DrawRectangle(Pens.Black, x1, y1, x2 - x1, y2 - y1)
    End Sub

    ''' <summary>
    ''' Restituisce il colore relativo al punto da visualizzare, in funzione del valore e del range di variabilità
    ''' </summary>
    ''' <param name="v">Valore che deve essere restituito con un colore sulla base del range definito con vMax-vMin</param>
    ''' <param name="vMax">Valore massimo del range</param>
    ''' <param name="vMin">Valore minimo del range</param>
    ''' <param name="bUr">Se vale 1 indica che il grafico in corso di costruzione si riferisce 
    ''' al parametro umidità relativa percentuale</param>
    ''' <returns>Il colore del punto in 3 misure, secondo lo standard RGB</returns>
    ''' <remarks></remarks>
    Public Function ColPonte(ByVal v As Double, ByVal vMax As Double, ByVal vMin As Double, ByVal bUr As Byte, Optional bGr As Byte = 0) As Color

        'bGr è usato specificatamente per disegnare il bordo del ponte termico: 
        'il bordo è nella scala dei grigi
        Dim v1(7) As Double
        ' v1 holds seven breakpoints from vMin to vMax. In normal mode there are six equal bands
        ' with d = range/6; e.g. 0..20 gives 0, 3.33, 6.67, 10, 13.33, 16.67, 20. In humidity mode
        ' d = range/10, the first four bands are d wide and the last two are 3d wide; e.g. 40..100
        ' gives 40, 46, 52, 58, 64, 82, 100.
        Dim d As Double 'Salto di valore del colore
        Dim R As Integer
        Dim B As Integer
        Dim G As Integer
        'Valore di default
        ColPonte = Color.White

        ' Equal limits return white, avoiding a division by zero in d.
        If vMax - vMin = 0 Then Exit Function

        'Assegna un colore in funzione di due linee di flusso adiacenti
        'I valori appartengono a 7 fili
        'd determina la distanza tra due reltte
        'v1 è il valore di tali rette

        If bUr = 1 Then
            d = (vMax - vMin) / 10
            For i = 0 To 4
                v1(i) = vMin + i * d
            Next
            v1(5) = v1(4) + 3 * d
            v1(6) = vMax
            '
        Else
            d = (vMax - vMin) / 6
            For i = 0 To 6
                v1(i) = vMin + i * d
            Next
        End If

        ' The Case ranges share their ends and the first match wins, so a value on a breakpoint
        ' takes the lower band. Values from -1000 up to v1(0) are purple. Values above vMax or
        ' below -1000 fall to Case Else and are pure red.
        Select Case v
            Case -1000 To v1(0)
                ColPonte = Color.FromArgb(127, 0, 127)
            Case v1(0) To v1(1)
                R = CInt(255 * (0.5 - 1 / 2 * (v - v1(0)) / d))
                If R < 0 Then R = 0
                If R > 255 Then R = 255
                B = CInt(255 * (0.5 + 1 / 2 * (v - v1(0)) / d))
                If B < 0 Then B = 0
                If B > 255 Then B = 255
                ColPonte = Color.FromArgb(R, 0, B)
            Case v1(1) To v1(2)
                R = CInt(255 * (0.5 * (v - v1(1)) / d))
                If R < 0 Then R = 0
                If R > 255 Then R = 255
                ColPonte = Color.FromArgb(0, R, 255)
            Case v1(2) To v1(3)
                R = CInt(255 * (1 - (v - v1(2)) / d))
                If R < 0 Then R = 0
                If R > 255 Then R = 255
                ColPonte = Color.FromArgb(0, 127, R)
            Case v1(3) To v1(4)
                R = CInt(255 * ((v - v1(3)) / d))
                If R < 0 Then R = 0
                If R > 255 Then R = 255
                B = CInt(255 * (0.5 + 1 / 2 * (v - v1(3)) / d))
                If B < 0 Then B = 0
                If B > 255 Then B = 255
                ColPonte = Color.FromArgb(R, B, 0)
            Case v1(4) To v1(5)
                'verifica se è UR o no
                If bUr = 1 Then
                    ' In humidity mode the last two bands are 3d wide, so the fraction is divided
                    ' by 3d.
                    R = CInt(255 * (1 - (1 / 2) * (v - v1(4)) / (3 * d)))
                Else
                    R = CInt(255 * (1 - (1 / 2) * (v - v1(4)) / d))
                End If
                If R < 0 Then R = 0
                If R > 255 Then R = 255
                ColPonte = Color.FromArgb(255, R, 0)
            Case v1(5) To v1(6)
                'verifica se è UR o no
                If bUr = 1 Then
                    R = CInt(255 * (1 / 2 - (1 / 2) * (v - v1(5)) / (3 * d)))
                Else
                    R = CInt(255 * (1 / 2 - (1 / 2) * (v - v1(5)) / d))
                End If
                If R < 0 Then R = 0
                If R > 255 Then R = 255
                ColPonte = Color.FromArgb(255, R, 0)
            Case Else : ColPonte = Color.FromArgb(255, 0, 0)
        End Select

        ' Greyscale replaces the colour, running from black at vMin to white at 1.1 × vMax.
        ' Example with 0..20: v = 11 gives 255 × 11 / 22 ≈ 128.
        If bGr = 1 Then
            Try
                Dim dc As Integer
                If v < vMin Then
                    dc = 0
                ElseIf v > vMax * 1.1 Then
                    dc = 255
                Else
                    dc = CInt(255 * (v - vMin) / (vMax * 1.1 - vMin))
                End If
                ColPonte = Color.FromArgb(dc, dc, dc)

            Catch ex As Exception
            End Try

        End If

    End Function
    ''' <summary>
    ''' Scrive le etichette ed evidenzia i colori in una colonna della data grid view, grd
    ''' </summary>
    ''' <param name="tipo">Tipo di variabile associato alla data grid view</param>
    ''' <param name="grd">Data Grid View considerata</param>
    ''' <remarks></remarks>
    Public Sub ColLegenda(ByVal tipo As Byte, ByRef grd As DataGridView)
        'scrive le etichette ed evidenzia i colori
        'grd è il datagridview che contine la colonna per il valori
        Dim VVal As Double
        ' The grid needs at least 25 rows. Row 0 shows ValMax and row 24 shows ValMin, in steps of
        ' (ValMax - ValMin)/24, so 0..24 gives steps of 1. ValMin and ValMax must already be set
        ' by CalcMinMax or DisegnaRis.
        Dim nt80 As Integer = -1
        Dim nt100 As Integer = -1
        Dim dt1, dt2 As Double

        'Determina le linee di livello 80 e 100%
        If tipo = 1 Then
            'determina i valori intermedi per le isoterne corrispondenti
            dt1 = ValMax - ValMin
            dt2 = ValMax - ValMin

            For i = 0 To 24
                VVal = ValMax - i * (ValMax - ValMin) / 24
                'determina la distanza e se fosse minore dell'attuale, aggiorna la variabile dt1
                If Math.Abs(VVal - mPonte.cli.TemperSupMin80) < dt1 Then
                    dt1 = Math.Abs(VVal - mPonte.cli.TemperSupMin80) ' tSupMin80
                    nt80 = i
                End If
                If Math.Abs(VVal - mPonte.cli.TemperSupMin100) < dt2 Then
                    dt2 = Math.Abs(VVal - mPonte.cli.TemperSupMin100)
                    nt100 = i
                End If
                ' The temperature legend uses greyscale, like the tipo 1 map.
                grd.Rows(i).Cells(0).Style.BackColor = ColPonte(VVal, ValMax, ValMin, 0, 1)
                grd.Rows(i).Cells(0).Value = VVal.ToString("0.0")

            Next

        Else
            For i = 0 To 24 'Disegna la scala colore come consueto
                VVal = ValMax - i * (ValMax - ValMin) / 24
                If tipo = 3 Then
                    ' Humidity values are mirrored as in DisegnaRis so the legend matches the map.
                    grd.Rows(i).Cells(0).Style.BackColor = ColPonte(ValMax + ValMin - VVal, ValMax, ValMin, 1)
                Else
                    grd.Rows(i).Cells(0).Style.BackColor = ColPonte(VVal, ValMax, ValMin, 0)
                End If
                If tipo = 4 Then
                    grd.Rows(i).Cells(0).Value = VVal.ToString("0.000")
                Else

                    grd.Rows(i).Cells(0).Value = VVal.ToString("0.0")
                End If
            Next
        End If

        ' With a 100 % top, the first row is grey like the saturated pixels.
        If mPonte.UMax = 100 And tipo = 3 Then

            grd.Rows(0).Cells(0).Style.BackColor = Color.LightGray
            grd.Rows(0).Cells(0).Style.ForeColor = Color.Black
        End If
        'Inserisce i colori contrastate in selezione e non
        For i = 0 To 24
            ' Selection colours copy the normal ones so a selected cell keeps its legend colour.
            ' Text turns white where the red component is below 128.
            grd.Rows(i).Cells(0).Style.SelectionBackColor = grd.Rows(i).Cells(0).Style.BackColor
            If grd.Rows(i).Cells(0).Style.BackColor.R < 128 Then
                grd.Rows(i).Cells(0).Style.ForeColor = Color.White
            Else
                grd.Rows(i).Cells(0).Style.ForeColor = Color.Black
            End If
            grd.Rows(i).Cells(0).Style.SelectionForeColor = grd.Rows(i).Cells(0).Style.ForeColor
        Next
        ' Clearing CurrentCell removes the default highlight on the first cell.
        grd.CurrentCell = Nothing

    End Sub

    ''' <summary>
    ''' Builds a 50 × 20 swatch of the cavity hatch, labelled with Index / 10, and returns a clone.
    ''' </summary>
    Public Function GrafCav(ByVal Index As Integer) As Image
        'Crea un'immagine con pattern relativo all'indetificatore della cavità
        Dim bit As Bitmap
        Dim g As Graphics
        bit = New Bitmap(50, 20)
        g = Graphics.FromImage(bit)
        Using onPaint As Drawing2D.HatchBrush = DefStileCav(Index)
            Using br As New SolidBrush(Color.Black)
                Using fnt As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
                    g.FillRectangle(onPaint, 0, 0, 50, 20)
                    g.DrawString(CInt(Index / 10).ToString, fnt, br, 18, 4)
                End Using
            End Using
        End Using
        g.Dispose()
        '
        GrafCav = CType(bit.Clone, Image)
        bit.Dispose()
    End Function

    ''' <summary>
    ''' Places the node lines from SpessX/SpessY, then corrects them for fictitious widths.
    ''' </summary>
    Protected Sub CalcNxy()
        'Calcola le coordinate dei nodi in coord grafiche
        For i = 0 To 2
            nx(i) = x0 + mPonte.SpessX(i) * mScala
            ny(i) = y0 - mPonte.SpessY(i) * mScala
        Next
        'Verifica se le condizioni al bordo sono saldate
        'sotto al solaio si modifica ny
        If mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2 _
            Or mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2 Then
            'Apertura verso l'esterno
            For i = 0 To 2
                ' All three ny move by (real floor length - LarghGF); e.g. 1.5 m against 1.0 m at
                ' 300 px/m moves them 150 px down.
                ny(i) += (mPonte.ParInf.Lungh - LarghGF) * mScala 'Aggiunge larghezza solaio fantasma
            Next
        End If
        '
        If (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) _
            Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = -2) Then
            ' Only ny(2) moves for the top.
            ny(2) += (mPonte.ParSup.Lungh - LarghGF) * mScala
        End If

        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) _
            Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
            If (mPonte.Bpianta = 1) _
                Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) _
                        Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then
                For i = 0 To 2
                    nx(i) += (LarghGF - mPonte.SolSx.Lungh) * mScala
                Next
            End If
        End If

        If (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) _
           Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = -2) Then
            If (mPonte.Bpianta = 1) _
               Or Not ((mPonte.cli.Bint(mPonte.nAmb(1) - 1) = 2) _
                        Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = 2)) Then
                ' Only nx(2) moves for the right.
                nx(2) += (LarghGF - mPonte.SolDx.Lungh) * mScala
            End If
        End If

    End Sub

    Public Sub DisegnaPonteBmp(ByVal dimX As Integer, _
                           ByVal dimY As Integer, ByVal bcol As Byte)

        wImg = dimX
        hImg = dimY
        'Imposta la scala in base alla dimensione dell'immagine
        'Visualizza la griglia della matrice dei rapporti d'area
        If bcol > 1 Then
            Call ImpostaScala(2, 2)
        Else
            Call ImpostaScala()
        End If

        Dim re As New Rectangle(0, 0, wImg, hImg)
        Dim g As Graphics
        Try
            img = New Bitmap(wImg, hImg)
        Catch ex As Exception
            Exit Sub
        End Try

        g = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, New Rectangle(0, 0, wImg, hImg))

        'Chiama la subroutine disegni grafici 
        'che segnature grafiche per ogni pparete 
        DisegnaPonteMat(bcol, g)
        '
        Try
            g.Flush()
            g.Dispose()
        Catch ex As Exception
        End Try

    End Sub

    Public Sub DisegnaPonteVett(ByVal dimX As Integer, ByVal dimY As Integer, ByVal bCol As Byte)
        wImg = dimX
        hImg = dimY
        'Imposta la scala in base alla dimensione dell'immagine
        'Visualizza la griglia della matrice dei rapporti d'area
        If bCol > 1 And bCol < 5 Then
            Call ImpostaScala(2, 2) 'materiali
        Else
            Call ImpostaScala()  'strutture
        End If
        Dim re As New Rectangle(0, 0, wImg, hImg)
        Using ms As New MemoryStream()
            'Creazione del metafile stream
            '
            Using g As Graphics = My.Forms.FrmMainIris.CreateGraphics()

                Dim hdc As IntPtr = g.GetHdc()

                Try

                    Using mf As New Metafile(ms, hdc, re, MetafileFrameUnit.Pixel, EmfType.EmfPlusOnly)

                        Using gr As Graphics = Graphics.FromImage(mf)

                            gr.FillRectangle(Brushes.White, re)

                            'Chiama la subroutine disegni grafici 
                            'che segnature grafiche per ogni pparete 
                            DisegnaPonteMat(bCol, gr)

                        End Using

                    End Using

                Catch ex As Exception
                Finally
                    g.ReleaseHdc(hdc)
                End Try

            End Using
            'chiude lo stream
            If MF IsNot Nothing Then MF.Dispose()

            Try

                Using ms2 As New MemoryStream(ms.ToArray())
                    MF = New Metafile(ms2)
                End Using

            Catch ex As Exception
            End Try

        End Using

    End Sub

    ''' <summary>
    ''' Fits the bridge extent into the image minus ofX/ofY margins on each side, with one scale for
    ''' both axes. Example: an 800x600 image with margins of 40 and an extent of 2 m by 1.5 m gives
    ''' 720/2 = 360 and 520/1.5 ≈ 346.7 px/m. The smaller value wins, so wPix = 693 and hPix = 520.
    ''' </summary>
    Protected Sub ImpostaScala(Optional ByVal ofX As Integer = 40, Optional ByVal ofY As Integer = 40)
        Dim f1, f2 As Double
        Dim bbY As Double
        Dim bbX As Double
        'Definisce le dimensioni del bordo esterno
        'Bordo inferiore-Bordo sinistro
        bbY = mPonte.SpessY(2)
        bbX = mPonte.SpessX(2)
        '
        If mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2 _
           Or mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2 Then
            bbY += LarghGF - mPonte.ParInf.Lungh ' orizzontale.
        End If
        '
        If mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2 _
            Or mPonte.cli.Bint(mPonte.nAmb(2) - 1) = -2 Then
            bbY += LarghGF - mPonte.ParSup.Lungh
        End If

        'Per il lato sinistro
        If (mPonte.cli.Bint(mPonte.nAmb(0) - 1) = -2) _
            Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = -2) Then
            ' The left shift applies only when Bpianta = 1 or when neither adjacent room has
            ' boundary condition 2. This exact test is repeated in CalcNxy, CoordGrafToFis,
            ' CoordFisToGraf and CalcMinMax.
            If (mPonte.Bpianta = 1) _
                Or Not ((mPonte.cli.Bint(mPonte.nAmb(0) - 1) = 2) _
                        Or (mPonte.cli.Bint(mPonte.nAmb(3) - 1) = 2)) Then
                bbX += LarghGF - mPonte.SolSx.Lungh
            End If
        End If
        '
        If (mPonte.cli.Bint(mPonte.nAmb(1) - 1) = -2) _
            Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = -2) Then
            If (mPonte.Bpianta = 1) _
                Or Not ((mPonte.cli.Bint(mPonte.nAmb(1) - 1) = 2) _
                        Or (mPonte.cli.Bint(mPonte.nAmb(2) - 1) = 2)) Then
                bbX += LarghGF - mPonte.SolDx.Lungh
            End If
        End If

        ' A zero extent leaves mScala, wPix, hPix, x0 and y0 at their previous values instead of
        ' dividing by zero.
        If bbY * bbX = 0 Then Exit Sub
        'Determina la risoluzione grafica del ponte termico in funzione di quella dell'immagine

        'Effettua la proporzione
        f1 = (wImg - 2 * ofX) / bbX
        f2 = (hImg - 2 * ofY) / bbY
        '
        If f2 < f1 Then
            'Esce dell'immagine
            mScala = f2
        Else
            mScala = f1
        End If

        'Calcola la dimensione del ponte termico, in pixel, nelle due direzioni
        wPix = CInt(bbX * mScala)
        hPix = CInt(bbY * mScala)

        ' y0 is the bottom edge of the drawing, not the top, because physical y grows upward while
        ' screen y grows downward. With the numbers above, y0 = 520 + 40 = 560 and x0 = CInt(53.5)
        ' = 54.
        y0 = CInt(hPix + (hImg - hPix) / 2)
        x0 = CInt((wImg - wPix) / 2)
    End Sub

    ''' <summary>
    ''' Only keeps the reference. Scale and origin are set when a Disegna method calls ImpostaScala,
    ''' so the coordinate helpers give meaningful results only after that.
    ''' </summary>
    Public Sub New(ByRef po As ClsPonte)
        mPonte = po
    End Sub

End Class

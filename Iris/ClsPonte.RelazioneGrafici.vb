' Writes the graphical chapters of a thermal-bridge report into a MigraDocCore section: a
' materials page, then result pages for temperature, heat flux, relative humidity and
' mould/condensation isotherms. Every result page follows the same order: page break, heading and
' intro text, the conditions table from ScriviTabCond, a drawing made by a ClsGraf obtained
' through modIris.AssociaPonteGraf, and a two-column table with a 25-step colour legend beside the
' image. All methods read shared bridge state (cli, the material lists, nodo, the scale bounds)
' and append to the section in call order without returning anything.
Imports System.Drawing.Imaging
Imports it.zenvozo.base

Partial Public MustInherit Class ClsPonte
    Inherits ClsInvolucro

    ''' <summary>
    ''' Starts a new page with the materials drawing. Then writes one table per wall group (ParInf,
    ''' ParSup, SolDx) listing only materials with Lambda above zero, then a table of distinct
    ''' materials in the node grid, then the note. Being Overridable, a derived class may replace
    ''' this whole page.
    ''' </summary>
    Public Overridable Sub ScriviDescrMat(ByRef sec As MigraDocCore.DocumentObjectModel.Section)

        'aggiunge una pagina di descrizione dei materiali:
        Dim tab As MigraDocCore.DocumentObjectModel.Tables.Table
        Dim row As MigraDocCore.DocumentObjectModel.Tables.Row
        sec.AddPageBreak()
        sec.AddParagraph("Descrizione materiali", "Heading4")
        'aggiunge immagine:

        Dim grafo As ClsGraf = Nothing

        ' The call is expected to fill grafo; the With block below uses it at once, so a Nothing
        ' left here would throw.
        modIris.AssociaPonteGraf(Me, grafo)

        With grafo
            ' The drawing is rendered first so that .img holds it when the next line inserts it 17
            ' cm wide, the same total width as the tables below.
            .DisegnaPonteMat(975, 600, 1, Nothing)
            ZenvozoRtfRep.AddImageToParagraph(.img, sec.AddParagraph, 17.0, MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center)
        End With

        ' The lower-wall table needs some material with Lambda above zero and some material whose
        ' category is not "TRN"; the two tests are separate and may be met by different materials.
        If Me.ParInf.materiali.Any(Function(x) x.Lambda > 0.0) AndAlso Me.ParInf.materiali.Any(Function(x) x.cat <> "TRN") Then
            'almeno un materiale ha lambda > 0 e dunque rilevante
            sec.AddParagraph()
            ' With any upper material, whatever its Lambda, and Cat not "GF", the heading is
            ' "Parete inferiore". Otherwise Cat picks the name, so Cat "GF" gives "Parete
            ' interrata" even when upper materials exist. And evaluates both operands.
            If Me.ParSup.materiali.Any And Me.Cat <> "GF" Then
                sec.AddParagraph("Parete inferiore").Format.Font.Italic = True
            Else
                If Me.Cat = "IWb" Then
                    sec.AddParagraph("Parete interna").Format.Font.Italic = True
                ElseIf Me.Cat = "GF" Then
                    sec.AddParagraph("Parete interrata").Format.Font.Italic = True
                Else
                    sec.AddParagraph("Parete").Format.Font.Italic = True
                End If
            End If

            ' Four columns totalling 17 cm: colour swatch with index, description, thickness,
            ' conductivity.
            tab = sec.AddTable()
            tab.Borders.Width = 1
            tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center

            tab.AddColumn("1cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
            tab.AddColumn("10cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left
            tab.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
            tab.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right

            row = tab.AddRow
            row.Shading.Color = ZenvozoRtfRep.lightGray
            row.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
            ' Header cell 0 stays empty above the swatch column.
            row.Cells.Item(1).AddParagraph("Materiale")
            row.Cells.Item(2).AddParagraph("s" & vbNewLine & "[m]")
            With row.Cells.Item(3).AddParagraph()
                ' The symbol letter uses the document's "sym" style, with the unit on a second
                ' line.
                .AddFormattedText("l", "sym")
                .AddText("" & vbNewLine & "[W/mK]")
            End With

            ' n advances for every material, including those skipped for zero Lambda, so the
            ' printed index is the list position: lambdas 0.5, 0, 0.04 give rows numbered 1 and 3.
            Dim n As Integer = 0
            For Each m As ClsMateriale In Me.ParInf.materiali
                n += 1
                If m.Lambda > 0 Then
                    row = tab.AddRow
                    ' The swatch keeps the material's alpha as well as its RGB.
                    row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(m.Colore.A, m.Colore.R, m.Colore.G, m.Colore.B)
                    row.Cells.Item(0).AddParagraph(n.ToString)

                    row.Cells.Item(1).AddParagraph(m.Descr)
                    ' Three decimals, with the current culture's decimal separator.
                    row.Cells.Item(2).AddParagraph(m.Spess.ToString("0.000"))
                    row.Cells.Item(3).AddParagraph(m.Lambda.ToString("0.000"))
                End If
            Next

        End If

        ' Unlike the lower wall, one material with Lambda above zero is enough here; there is no
        ' category test.
        If Me.ParSup.materiali.Any(Function(x) x.Lambda > 0.0) Then
            sec.AddParagraph()
            sec.AddParagraph("Parete superiore").Format.Font.Italic = True

            tab = sec.AddTable()
            tab.Borders.Width = 1
            tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center

            tab.AddColumn("1cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
            tab.AddColumn("10cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left
            tab.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
            tab.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right

            row = tab.AddRow
            row.Shading.Color = ZenvozoRtfRep.lightGray
            row.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
            row.Cells.Item(1).AddParagraph("Materiale")
            row.Cells.Item(2).AddParagraph("s" & vbNewLine & "[m]")
            With row.Cells.Item(3).AddParagraph()
                .AddFormattedText("l", "sym")
                .AddText("" & vbNewLine & "[W/mK]")
            End With

            Dim n As Integer = 0
            ' Same numbering rule as the lower wall: skipped materials still advance n.
            For Each m As ClsMateriale In Me.ParSup.materiali
                n += 1
                If m.Lambda > 0 Then
                    row = tab.AddRow()
                    row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(m.Colore.A, m.Colore.R, m.Colore.G, m.Colore.B)
                    row.Cells.Item(0).AddParagraph(n.ToString)

                    row.Cells.Item(1).AddParagraph(m.Descr)
                    row.Cells.Item(2).AddParagraph(m.Spess.ToString("0.000"))
                    row.Cells.Item(3).AddParagraph(m.Lambda.ToString("0.000"))
                End If
            Next
        End If

        ' Heading is "Parete esterna" for Cat "IWb" and "Solaio" for any other category.
        If Me.SolDx.materiali.Any(Function(x) x.Lambda > 0.0) Then
            'almeno un materiale ha lambda > 0 e dunque rilevante
            sec.AddParagraph()
            sec.AddParagraph(If(Me.Cat = "IWb", "Parete esterna", "Solaio")).Format.Font.Italic = True

            tab = sec.AddTable()
            tab.Borders.Width = 1
            tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center

            tab.AddColumn("1cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
            tab.AddColumn("10cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left
            tab.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
            tab.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right

            row = tab.AddRow
            row.Shading.Color = ZenvozoRtfRep.lightGray
            row.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
            row.Cells.Item(1).AddParagraph("Materiale")
            row.Cells.Item(2).AddParagraph("s" & vbNewLine & "[m]")
            With row.Cells.Item(3).AddParagraph()
                .AddFormattedText("l", "sym")
                .AddText("" & vbNewLine & "[W/mK]")
            End With

            Dim n As Integer = 0
            For Each m As ClsMateriale In Me.SolDx.materiali
                n += 1
                If m.Lambda > 0 Then
                    row = tab.AddRow()
                    row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(m.Colore.A, m.Colore.R, m.Colore.G, m.Colore.B)
                    row.Cells.Item(0).AddParagraph(n.ToString)

                    row.Cells.Item(1).AddParagraph(m.Descr)
                    row.Cells.Item(2).AddParagraph(m.Spess.ToString("0.000"))
                    row.Cells.Item(3).AddParagraph(m.Lambda.ToString("0.000"))
                End If
            Next

        End If


        'parte proveniente dalla descrizione nel nodo:
        sec.AddParagraph()
        ' Written on every call. When the node holds no material with Lambda above zero, only the
        ' header row appears.
        sec.AddParagraph("Descrizione materiali - nel nodo").Format.Font.Italic = True

        tab = sec.AddTable()
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center

        tab.AddColumn("1cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
        ' No thickness column here, so the description widens to 13 cm to keep 17 cm in total.
        tab.AddColumn("13cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left
        tab.AddColumn("3cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right

        row = tab.AddRow
        row.Shading.Color = ZenvozoRtfRep.lightGray
        row.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
        row.Cells.Item(1).AddParagraph("Materiale")
        With row.Cells.Item(2).AddParagraph()
            .AddFormattedText("l", "sym")
            .AddText("" & vbNewLine & "[W/mK]")
        End With

        ' descr holds descriptions already listed, so a material found in many node cells appears
        ' once, with the colour and Lambda of its first occurrence in row-by-row order. i counts
        ' only added rows, so this numbering has no gaps.
        Dim descr As New List(Of String)
        Dim i As Integer = 0
        For ii = 0 To Me.nodo.mat.Count - 1
            ' The inner bound comes from row 0, so each row of nodo.mat needs at least as many
            ' entries as the first. An empty nodo.mat skips both loops without reading mat(0).
            For jj = 0 To Me.nodo.mat(0).Count - 1
                If Me.nodo.mat(ii)(jj).Lambda > 0 AndAlso Not descr.Contains(Me.nodo.mat(ii)(jj).Descr) Then
                    descr.Add(Me.nodo.mat(ii)(jj).Descr)
                    i += 1

                    row = tab.AddRow
                    row.Cells.Item(0).AddParagraph(i.ToString)
                    With nodo.mat(ii)(jj)
                        row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(.Colore.A,
                                                                                                      .Colore.R,
                                                                                                      .Colore.G,
                                                                                                      .Colore.B)

                        row.Cells.Item(1).AddParagraph(.Descr)
                        row.Cells.Item(2).AddParagraph(.Lambda.ToString("0.000"))
                    End With

                End If
            Next
        Next


        ' Omitted when Nota is Nothing or empty; otherwise shown in one bordered 17 cm cell.
        If Not String.IsNullOrEmpty(Me.Nota) Then
            sec.AddParagraph()
            sec.AddParagraph("Nota").Format.Font.Italic = True

            tab = sec.AddTable()
            tab.Borders.Width = 1
            tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center

            tab.AddColumn("17cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left


            row = tab.AddRow
            row.Cells.Item(0).AddParagraph(Me.Nota)
        End If

    End Sub

    ''' <summary>
    ''' Writes the boundary-conditions table shared by the result pages. It has a header row, one
    ''' outside row, and one row per internal environment whose Bint entry is not negative.
    ''' "Condizioni interne" is merged down the first column of the internal rows, and two empty
    ''' paragraphs follow as spacing.
    ''' </summary>
    Public Sub ScriviTabCond(ByRef sec As MigraDocCore.DocumentObjectModel.Section)

        Dim tab As MigraDocCore.DocumentObjectModel.Tables.Table
        Dim row As MigraDocCore.DocumentObjectModel.Tables.Row
        Dim p As MigraDocCore.DocumentObjectModel.Paragraph

        tab = sec.AddTable()
        ' Looping over a one-element array sets the table's own border width once; the string "1"
        ' converts to a MigraDoc Unit.
        For Each tb As MigraDocCore.DocumentObjectModel.Borders In {tab.Borders}
            tb.Width = "1"
        Next
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center

        ' Widths total 17 cm; the first column is the grey label column.
        tab.AddColumn("5cm").Shading.Color = ZenvozoRtfRep.lightGray
        tab.AddColumn("4cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Left
        tab.AddColumn("4cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
        tab.AddColumn("4cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right


        row = tab.AddRow
        row.Shading.Color = ZenvozoRtfRep.lightGray
        row.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center


        ' The first header cell spans both label columns, leaving the temperature and humidity
        ' headings over columns 2 and 3.
        row.Cells.Item(0).MergeRight = 1

        p = row.Cells.Item(2).AddParagraph()
        p.AddFormattedText("q", "sym")
        p.AddText("" & vbNewLine & "[°C]")
        p = Nothing
        row.Cells.Item(3).AddParagraph("UR" & vbNewLine & "[%]")

        row = tab.AddRow
        row.Cells.Item(0).AddParagraph("Condizioni esterne")
        ' Values below 13 are passed to ZenvozoUtil.Mese as a month index. Anything from 13 up is
        ' shown as design conditions.
        If Me.cli.IndMese < 13 Then
            ' ProperCase capitalises the month name returned by ZenvozoUtil.Mese.
            row.Cells.Item(1).AddParagraph(StrConv(ZenvozoUtil.Mese(Me.cli.IndMese), VbStrConv.ProperCase))
        Else
            row.Cells.Item(1).AddParagraph("di progetto")
        End If

        row.Cells.Item(2).AddParagraph(cli.Test.ToString("0.0"))
        ' UrEst is held as a fraction and printed as a percentage: 0.65 becomes "65.0".
        row.Cells.Item(3).AddParagraph((100 * cli.UrEst).ToString("0.0"))

        ' Rows for negative Bint entries are skipped, but the label uses the array index, so Bint
        ' = {0, -1, 3} yields "Ambiente 1" and "Ambiente 3". Temper and UR are read at the same
        ' index, so they must be at least as long as Bint.
        For i = 0 To Me.cli.Bint.Length - 1
            If cli.Bint(i) >= 0 Then
                row = tab.AddRow

                row.Cells.Item(1).AddParagraph("Ambiente " & (i + 1).ToString())
                row.Cells.Item(2).AddParagraph(Me.cli.Temper(i).ToString("0.0"))
                row.Cells.Item(3).AddParagraph((100 * Me.cli.UR(i)).ToString("0.0"))
            End If
        Next

        ' Row 2 is the first internal row. With k internal rows the table has k + 2 rows, so
        ' Rows.Count - 3 = k - 1 rows are merged below it; two environments give 4 rows and
        ' MergeDown 1. At least one internal row must exist, since row 2 is addressed directly.
        tab(2, 0).AddParagraph("Condizioni interne")
        tab(2, 0).MergeDown = tab.Rows.Count - 3

        sec.AddParagraph()

        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Temperature page. The drawing and the legend both use the TMaxScala/TMinScala pair, so the
    ''' two stay in step only if both read the same bounds.
    ''' </summary>
    Public Sub ScriviGrafTemp(ByRef sec As MigraDocCore.DocumentObjectModel.Section)
        Dim tab As MigraDocCore.DocumentObjectModel.Tables.Table
        Dim row As MigraDocCore.DocumentObjectModel.Tables.Row
        Dim p As MigraDocCore.DocumentObjectModel.Paragraph

        sec.AddPageBreak()
        sec.AddParagraph("Grafico delle temperature", "Heading4")

        sec.AddParagraph("Il grafico rappresenta la distribuzione delle temperature per le seguenti condizioni al contorno:")
        sec.AddParagraph()

        Me.ScriviTabCond(sec)

        'aggiunge immagine:
        Dim grafo As ClsGraf = Nothing

        modIris.AssociaPonteGraf(Me, grafo)

        ' The image is drawn before the legend. ColPonte is then called on the same grafo and
        ' range to colour each legend step.
        grafo.DisegnaRis(975, 600, 0, Me.TMaxScala, Me.TMinScala)

        tab = sec.AddTable()
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        ' A narrow legend column and a 15.5 cm column that will hold the image, 17 cm together.
        tab.AddColumn("1.5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
        tab.AddColumn("15.5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
        row = tab.AddRow

        p = row.Cells.Item(0).AddParagraph()
        p.AddFormattedText("q", "sym")
        p.AddText("" & vbNewLine & "[°C]")
        p.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center


        Dim valx As Double
        Dim cx As System.Drawing.Color
        Dim str As String

        p = Nothing
        row = tab.AddRow
        ' Row 1 shows the top of the scale; the loop adds 24 steps down to TMinScala, 25 values in
        ' all.
        valx = Me.TMaxScala
        cx = grafo.ColPonte(valx, Me.TMaxScala, Me.TMinScala, 0, 0)
        ' Only RGB is copied, so the swatch ignores any alpha from ColPonte.
        row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(cx.R, cx.G, cx.B)
        str = valx.ToString("0.0")
        row.Cells.Item(0).AddParagraph(str)

        For i = 1 To 24
            row = tab.AddRow
            ' Each step is one 24th of the range. With TMaxScala 20 and TMinScala -5 the step is
            ' about 1.04, i = 12 gives 7.5 and i = 24 gives -5.0.
            valx = Me.TMaxScala - i * (Me.TMaxScala - Me.TMinScala) / 24
            cx = grafo.ColPonte(valx, Me.TMaxScala, Me.TMinScala, 0, 0)
            row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(cx.R, cx.G, cx.B)
            str = valx.ToString("0.0")
            row.Cells.Item(0).AddParagraph(str)
            ' Text turns white on swatches whose red channel is below 128.
            If cx.R < 128 Then
                row.Cells.Item(0).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.White
            End If
        Next
        ' This empty row brings the table to 27 rows (header, 25 values, this one). MergeDown = 26
        ' on row 0 of column 1 then spans every row without passing the last.
        tab.AddRow()
        tab(0, 1).MergeDown = 26
        ' The image fills the merged cell at 15.5 cm, its column's width.
        ZenvozoRtfRep.AddImageToParagraph(grafo.img, tab(0, 1).AddParagraph(), 15.5, MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center)

    End Sub

    ''' <summary>
    ''' Heat-flux page, built like the temperature page with drawing mode 2 over the FMax/FMin range
    ''' and W/m² as legend unit.
    ''' </summary>
    Public Sub ScriviGrafFlux(ByRef sec As MigraDocCore.DocumentObjectModel.Section)
        Dim tab As MigraDocCore.DocumentObjectModel.Tables.Table
        Dim row As MigraDocCore.DocumentObjectModel.Tables.Row
        Dim p As MigraDocCore.DocumentObjectModel.Paragraph

        sec.AddPageBreak()
        sec.AddParagraph("Grafico dei flussi", "Heading4")

        sec.AddParagraph("Il grafico rappresenta la distribuzione dei flussi per le seguenti condizioni al contorno:")
        sec.AddParagraph()

        Me.ScriviTabCond(sec)

        'aggiunge immagine:
        Dim grafo As ClsGraf = Nothing

        modIris.AssociaPonteGraf(Me, grafo)

        grafo.DisegnaRis(975, 600, 2, Me.FMax, Me.FMin)

        tab = sec.AddTable()
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.AddColumn("1.5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
        tab.AddColumn("15.5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center

        row = tab.AddRow

        p = row.Cells.Item(0).AddParagraph()
        p.AddFormattedText("F", "sym")
        p.AddText("" & vbNewLine & "[W/m²]")
        p.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center


        Dim valx As Double
        Dim cx As System.Drawing.Color
        Dim str As String

        p = Nothing
        row = tab.AddRow
        valx = Me.FMax
        cx = grafo.ColPonte(valx, Me.FMax, Me.FMin, 0, 0)
        row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(cx.R, cx.G, cx.B)
        str = valx.ToString("0.0")
        row.Cells.Item(0).AddParagraph(str)

        For i = 1 To 24
            row = tab.AddRow
            ' The step is (FMax - FMin) / 24; equal bounds give 25 identical legend values.
            valx = Me.FMax - i * (Me.FMax - Me.FMin) / 24
            cx = grafo.ColPonte(valx, Me.FMax, Me.FMin, 0, 0)
            row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(cx.R, cx.G, cx.B)
            str = valx.ToString("0.0")
            row.Cells.Item(0).AddParagraph(str)
            If cx.R < 128 Then
                row.Cells.Item(0).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.White
            End If
        Next
        tab.AddRow()
        tab(0, 1).MergeDown = 26
        ZenvozoRtfRep.AddImageToParagraph(grafo.img, tab(0, 1).AddParagraph(), 15.5, MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center)

    End Sub


    ''' <summary>
    ''' Relative-humidity page with drawing mode 3 over UMin..UMax. The legend colours use a
    ''' mirrored value and fourth ColPonte argument 1, and the top swatch may be grey.
    ''' </summary>
    Public Sub ScriviGrafUr(ByRef sec As MigraDocCore.DocumentObjectModel.Section)
        Dim tab As MigraDocCore.DocumentObjectModel.Tables.Table
        Dim row As MigraDocCore.DocumentObjectModel.Tables.Row

        sec.AddPageBreak()
        sec.AddParagraph("Grafico dell'umidità relativa", "Heading4")

        sec.AddParagraph("Il grafico mostra la distribuzione dell'umidità relativa considerando il solo effetto della diffusione del vapore tra i materiali " & _
                         "(non sono considerati tutti gli altri fenomeni igroscopici) a partire dalle condizioni al contorno riportate in tabella. Il risultato non vale come ""verifica"" " & _
                          "del rischio di condensa interstiziale nel ponte termico, ma semplicemente aiuta a capire se è necessaria o meno una maggiore attenzione al tema.")
        sec.AddParagraph()

        Me.ScriviTabCond(sec)

        'aggiunge immagine:
        Dim grafo As ClsGraf = Nothing

        modIris.AssociaPonteGraf(Me, grafo)

        grafo.DisegnaRis(975, 600, 3, Me.UMax, Me.UMin)

        tab = sec.AddTable()
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.AddColumn("1.5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
        tab.AddColumn("15.5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
        row = tab.AddRow

        ' UMax is compared with 100 below, so this scale is in percent, while ScriviTabCond scales
        ' its humidity fractions by 100.
        row.Cells.Item(0).AddParagraph("UR" & vbNewLine & "[%]").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center

        Dim valx As Double
        Dim cx As System.Drawing.Color
        Dim str As String

        row = tab.AddRow
        valx = Me.UMax
        ' UMax + UMin - valx mirrors the value within the range. With UMax 100 and UMin 40, label
        ' 100 is coloured as 40 and label 40 as 100.
        cx = grafo.ColPonte(Me.UMax + Me.UMin - valx, Me.UMax, Me.UMin, 1, 0)
        ' When the top of the scale is exactly 100, the first swatch is light grey; cx is computed
        ' but not used in that case.
        If valx = 100 Then
            row.Cells.Item(0).Shading.Color = ZenvozoRtfRep.lightGray
        Else
            row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(cx.R, cx.G, cx.B)
            If cx.R < 128 Then
                row.Cells.Item(0).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.White
            End If

        End If
        str = valx.ToString("0.0")
        row.Cells.Item(0).AddParagraph(str)

        For i = 1 To 24
            row = tab.AddRow
            valx = Me.UMax - i * (Me.UMax - Me.UMin) / 24
            cx = grafo.ColPonte(Me.UMax + Me.UMin - valx, Me.UMax, Me.UMin, 1, 0)
            row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(cx.R, cx.G, cx.B)
            str = valx.ToString("0.0")
            row.Cells.Item(0).AddParagraph(str)
            If cx.R < 128 Then
                row.Cells.Item(0).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.White
            End If
        Next
        tab.AddRow()
        tab(0, 1).MergeDown = 26
        ZenvozoRtfRep.AddImageToParagraph(grafo.img, tab(0, 1).AddParagraph(), 15.5, MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center)


    End Sub

    ''' <summary>
    ''' Isotherm page over the same temperature range as ScriviGrafTemp, but with drawing mode 1 and
    ''' ColPonte's last argument set to 1. Two extra legend rows follow below the image.
    ''' </summary>
    Public Sub ScriviGrafTempG(ByRef sec As MigraDocCore.DocumentObjectModel.Section)
        Dim tab As MigraDocCore.DocumentObjectModel.Tables.Table
        Dim row As MigraDocCore.DocumentObjectModel.Tables.Row
        Dim p As MigraDocCore.DocumentObjectModel.Paragraph

        sec.AddPageBreak()
        sec.AddParagraph("Grafico delle isoterme di rischio muffa e condensa", "Heading4")

        sec.AddParagraph("Il grafico rappresenta la distribuzione delle temperature valutata per le condizioni al contorno riportate in tabella. Sono messe in evidenza le isoterme relative alla temperatura del rischio di formazione di muffa (in verde) e del rischio di condensazione (in azzurro).")
        sec.AddParagraph()

        Me.ScriviTabCond(sec)

        'aggiunge immagine:
        Dim grafo As ClsGraf = Nothing

        modIris.AssociaPonteGraf(Me, grafo)

        grafo.DisegnaRis(975, 600, 1, Me.TMaxScala, Me.TMinScala)

        tab = sec.AddTable()
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.AddColumn("1.5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Right
        tab.AddColumn("15.5cm").Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center
        row = tab.AddRow

        p = row.Cells.Item(0).AddParagraph()
        p.AddFormattedText("q", "sym")
        p.AddText("" & vbNewLine & "[°C]")
        p.Format.Alignment = MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center


        Dim valx As Double
        Dim cx As System.Drawing.Color
        Dim str As String

        p = Nothing
        row = tab.AddRow
        valx = Me.TMaxScala
        cx = grafo.ColPonte(valx, Me.TMaxScala, Me.TMinScala, 0, 1)
        row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(cx.R, cx.G, cx.B)
        str = valx.ToString("0.0")
        row.Cells.Item(0).AddParagraph(str)

        For i = 1 To 24
            row = tab.AddRow
            valx = Me.TMaxScala - i * (Me.TMaxScala - Me.TMinScala) / 24
            cx = grafo.ColPonte(valx, Me.TMaxScala, Me.TMinScala, 0, 1)
            row.Cells.Item(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(cx.R, cx.G, cx.B)
            str = valx.ToString("0.0")
            row.Cells.Item(0).AddParagraph(str)
            If cx.R < 128 Then
                row.Cells.Item(0).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.White
            End If
        Next
        tab.AddRow()
        tab(0, 1).MergeDown = 26
        ZenvozoRtfRep.AddImageToParagraph(grafo.img, tab(0, 1).AddParagraph(), 15.5, MigraDocCore.DocumentObjectModel.ParagraphAlignment.Center)

        ' Rows 27 and 28 lie outside the merged image cell, so these swatches sit under it in the
        ' legend column. Spring green carries TemperSupMin80 and cyan carries TemperSupMin100,
        ' matching the green and light-blue isotherms named in the intro text.
        row = tab.AddRow
        row.Cells.Item(0).Shading.Color = MigraDocCore.DocumentObjectModel.Colors.SpringGreen
        row.Cells.Item(0).AddParagraph(Me.cli.TemperSupMin80.ToString("0.0"))

        row = tab.AddRow
        row.Cells.Item(0).Shading.Color = MigraDocCore.DocumentObjectModel.Colors.Cyan
        row.Cells.Item(0).AddParagraph(Me.cli.TemperSupMin100.ToString("0.0"))
    End Sub
End Class

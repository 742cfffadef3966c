' Writes the thermal bridge detail block of a report into a MigraDoc section: a heading and
' explanatory text, the bridge drawing produced by a ClsGraf object, a boundary conditions table,
' a results table of heat flows and linear transmittances, and a table of surface-temperature
' checks. The method only reads instance state (cli, Cat, FlInt1, FlInt2, FlEst1, FlEst2, the
' totals, L2D, TempSupIntMin, Bmuffa, Bcond), so those values must already be computed before it
' runs. Content is appended to sec in call order, so the order of the statements below is the
' order on the page.
Imports it.zenvozo.base.ZenvozoBase
Imports it.zenvozo.base.ZenvozoRif
Imports it.zenvozo.base.ZenvozoRegole
Imports it.zenvozo.base.ZenvozoMath
Imports it.zenvozo.base.ZenvozoRtfRep
Imports MigraDocCore.DocumentObjectModel
Imports MigraDocCore.DocumentObjectModel.Styles
Imports MigraDocCore.Rendering
Imports MigraDocCore.RtfRendering

Partial Public MustInherit Class ClsPonte
    Inherits it.zenvozo.base.ClsInvolucro

#Region "Istanza oggetti"
#End Region

    ''' <summary>
    ''' Every block adds its own blank paragraph before it for spacing, and the three tables are
    ''' created with sec.AddTable, so each one starts after the text that precedes it.
    ''' </summary>
    Public Overridable Sub ScriviDettaglioPon(ByRef sec As Section)

        sec.AddParagraph()
        sec.AddParagraph("Dettaglio ponte termico", "Heading4")

        sec.AddParagraph("Di seguito si riporta lo schema utilizzato per l'analisi agli elementi finiti. In arancione sono evidenziate le superfici adiabatiche del ponte termico. Le linee rosse rappresentano la lunghezza interna del nodo, mentre le linee blu rappresentano la lunghezza esterna; tali confini sono utilizzati per il calcolo delle trasmittanze lineari e dei flussi.")
        sec.AddParagraph()

        ' fl starts as Nothing, so AssociaPonteGraf must assign it; otherwise the DisegnaPonteMat
        ' call below fails on a null reference.
        Dim fl As ClsGraf = Nothing
        AssociaPonteGraf(Me, fl)
        Dim he = 600
        Dim ho = 300
        Dim hv As Byte = 2
        Dim gr As Graphics = Nothing

        ' he, ho, hv and an unset Graphics are passed straight to DisegnaPonteMat, and the image
        ' it leaves in fl.img is placed in a new centred paragraph.
        fl.DisegnaPonteMat(he, ho, hv, gr)
        AddImageToParagraph(fl.img, sec.AddParagraph, 0, ParagraphAlignment.Center)

        sec.AddParagraph()
        sec.AddParagraph("Condizioni al contorno").Format.Font.Italic = True
        Dim tab As Tables.Table
        tab = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center

        ' Four columns: boundary number, type, temperature and relative humidity; the header cell
        ' of column 0 is left empty.
        tab.AddColumn("1cm").Format.Alignment = ParagraphAlignment.Center
        tab.AddColumn("10cm").Format.Alignment = ParagraphAlignment.Left
        tab.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Right
        tab.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Right

        tab.AddRow()
        tab.Rows(0).Shading.Color = lightGray
        tab.Rows(0).Format.Alignment = ParagraphAlignment.Center

        tab(0, 1).AddParagraph("Tipologia")
        With tab(0, 2).AddParagraph()
            ' The temperature header is the character q in the document's "sym" style, followed by
            ' a line break and the unit.
            .AddFormattedText("q", "sym")
            .AddText(String.Format("{0}[°C]", vbNewLine))
        End With
        tab(0, 3).AddParagraph(String.Format("UR{0}[%]", vbNewLine))

        ' cnt is the table row index, kept apart from ii because boundaries with a negative Bint
        ' get no row; the printed number is still ii + 1, so Bint = {0, -1, 2} yields rows
        ' numbered 1 and 3.
        Dim cnt As Int32 = 0
        For ii As Int32 = 0 To cli.Bint.Length - 1
            If cli.Bint(ii) >= 0 Then
                tab.AddRow()
                cnt += 1
                tab(cnt, 0).AddParagraph(Convert.ToString(ii + 1))
                tab(cnt, 2).AddParagraph(cli.Temper(ii).ToString("0.0"))
                ' UR is held as a fraction and shown as a percentage, e.g. 0.65 prints as "65.0".
                tab(cnt, 3).AddParagraph((100 * cli.UR(ii)).ToString("0.0"))
                ' Only the values 0, 1 and 2 get a colour and a type label; any other non-negative
                ' value still gets its number, temperature and humidity but an empty type cell in
                ' the default colour.
                Select Case cli.Bint(ii)
                    Case 0
                        tab(cnt, 0).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.Blue
                        tab(cnt, 1).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.Blue
                        tab(cnt, 1).AddParagraph("Ambiente esterno")
                    Case 1
                        tab(cnt, 0).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.Green
                        tab(cnt, 1).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.Green
                        tab(cnt, 1).AddParagraph("Ambiente interno non riscaldato")
                    Case 2
                        tab(cnt, 0).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.Red
                        tab(cnt, 1).Format.Font.Color = MigraDocCore.DocumentObjectModel.Colors.Red
                        tab(cnt, 1).AddParagraph("Ambiente interno riscaldato")
                End Select
            End If
        Next

        sec.AddParagraph()
        sec.AddParagraph("Principali risultati del calcolo").Format.Font.Italic = True

        tab = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        ' Results table: a shaded label column, two partial columns and a total column.
        tab.AddColumn("7cm").Shading.Color = lightGray
        tab.AddColumn("4cm").Format.Alignment = ParagraphAlignment.Center
        tab.AddColumn("4cm").Format.Alignment = ParagraphAlignment.Center
        tab.AddColumn("2cm").Format.Alignment = ParagraphAlignment.Center
        Dim rig As Tables.Row
        rig = tab.AddRow()
        rig.Shading.Color = lightGray
        Dim txt1 As String = ""
        Dim txt2 As String = ""
        ' The two partial column headers depend on Cat and on which boundaries carry the value 2.
        ' VB And/Or do not short-circuit, so every index in a condition is read: the B and T
        ' groups need at least three Bint entries, the A group four. Example for Cat "T" with Bint
        ' = {2, 0, 0}: Bint(0) differs from Bint(1), the second test holds, and the headers are
        ' structures 1 and 2.
        Select Case Cat
            Case "B", "IF", "NF", "SF", "BW1", "BW2", "IWa", "IWb"
                ' Example for Cat "B" with Bint = {0, 2, 0}: Bint(1) differs from Bint(2), the
                ' second test holds, and the headers are structures 1 and 2; with Bint = {2, 0, 0}
                ' neither the second nor the third test holds, so the headers fall to structures 2
                ' and 3.
                If cli.Bint(1) = cli.Bint(2) Then
                    txt1 = "Attraverso struttura 1"
                    txt2 = "Attraverso struttura 3"
                ElseIf (cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2) Or (cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2) Then
                    txt1 = "Attraverso struttura 1"
                    txt2 = "Attraverso struttura 2"
                ElseIf (cli.Bint(0) < 12 And cli.Bint(1) = 12 And cli.Bint(2) < 12) Or (cli.Bint(0) = 12 And cli.Bint(1) < 12 And cli.Bint(2) = 12) Then
                    txt1 = "Attraverso struttura 1"
                    txt2 = "Attraverso struttura 2"
                Else
                    txt1 = "Attraverso struttura 2"
                    txt2 = "Attraverso struttura 3"
                End If
            Case "T"
                If cli.Bint(0) = cli.Bint(1) Then
                    txt1 = "Attraverso struttura 1"
                    txt2 = "Attraverso struttura 3"
                ElseIf (cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2) Or (cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2) Then
                    txt1 = "Attraverso struttura 1"
                    txt2 = "Attraverso struttura 2"
                Else
                    txt1 = "Attraverso struttura 2"
                    txt2 = "Attraverso struttura 3"
                End If
            ' Each branch pairs one condition with its mirror, where the values equal to 2 and
            ' below 2 swap; if none matches, txt1 and txt2 stay empty and the two headers are
            ' blank.
            Case "A", "Aa", "Ab"
                If (cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) < 2) Or (cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) = 2) Then
                    txt1 = "Attraverso struttura 1"
                    txt2 = "Attraverso struttura 3"
                ElseIf (cli.Bint(0) = 2 And cli.Bint(3) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2) Or (cli.Bint(0) < 2 And cli.Bint(3) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2) Then
                    txt1 = "Attraverso struttura 2"
                    txt2 = "Attraverso struttura 4"
                ElseIf (cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 And cli.Bint(3) < 2) Or (cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 And cli.Bint(3) = 2) Then
                    txt1 = "Attraverso struttura 1"
                    txt2 = "Attraverso struttura 2"
                ElseIf (cli.Bint(0) < 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) < 2) Or (cli.Bint(0) = 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) = 2) Then
                    txt1 = "Attraverso struttura 2"
                    txt2 = "Attraverso struttura 3"
                ElseIf (cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) = 2 And cli.Bint(3) < 2) Or (cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) < 2 And cli.Bint(3) = 2) Then
                    txt1 = "Attraverso struttura 3"
                    txt2 = "Attraverso struttura 4"
                ElseIf (cli.Bint(0) < 2 And cli.Bint(1) < 2 And cli.Bint(2) < 2 And cli.Bint(3) = 2) Or (cli.Bint(0) = 2 And cli.Bint(1) = 2 And cli.Bint(2) = 2 And cli.Bint(3) < 2) Then
                    txt1 = "Attraverso struttura 1"
                    txt2 = "Attraverso struttura 4"
                End If
            Case Else
                txt1 = "Attraverso struttura 1"
                txt2 = "Attraverso struttura 2"
        End Select
        rig(1).AddParagraph(txt1)
        rig(2).AddParagraph(txt2)
        rig(3).AddParagraph("Totale")

        ' Partial columns show the flows of FlInt1/FlInt2 and FlEst1/FlEst2, the total column
        ' shows FlussoInt and FlussoEst, all with three decimals.
        rig = tab.AddRow
        rig(0).AddParagraph("Flusso interno [W]")
        rig(1).AddParagraph(FlInt1.Flusso.ToString("0.000"))
        rig(2).AddParagraph(FlInt2.Flusso.ToString("0.000"))
        rig(3).AddParagraph(FlussoInt.ToString("0.000"))

        rig = tab.AddRow()
        rig(0).AddParagraph("Flusso esterno [W]")
        rig(1).AddParagraph(FlEst1.Flusso.ToString("0.000"))
        rig(2).AddParagraph(FlEst2.Flusso.ToString("0.000"))
        rig(3).AddParagraph(FlussoEst.ToString("0.000"))

        ' Like "SN*" matches any Cat starting with SN; for those and for P, W and BW1 the two
        ' linear transmittance rows are left out and the table goes straight from flows to the
        ' coupling coefficient.
        If Not (Cat Like "SN*" Or Cat = "P" Or Cat = "W" Or Cat = "BW1") Then
            rig = tab.AddRow()
            rig(0).AddParagraph("Trasmittanza lineare interna [W/mK]")
            rig(1).AddParagraph(FlInt1.Psi.ToString("0.000"))
            rig(2).AddParagraph(FlInt2.Psi.ToString("0.000"))
            rig(3).AddParagraph(PsiInt.ToString("0.000"))

            rig = tab.AddRow()
            rig(0).AddParagraph("Trasmittanza lineare esterna [W/mK]")
            rig(1).AddParagraph(FlEst1.Psi.ToString("0.000"))
            rig(2).AddParagraph(FlEst2.Psi.ToString("0.000"))
            rig(3).AddParagraph(PsiEst.ToString("0.000"))
        End If

        ' The coupling coefficient has only a total value, so both partial cells show a dash.
        rig = tab.AddRow
        rig(0).AddParagraph("Coefficiente di accoppiamento [W/mK]")
        rig(1).AddParagraph("-")
        rig(2).AddParagraph("-")
        rig(3).AddParagraph(L2D.ToString("0.000"))

        sec.AddParagraph()
        sec.AddParagraph("Verifiche igrotermiche").Format.Font.Italic = True

        ' Hygrothermal table: a shaded 12 cm label column and a centred 5 cm value column, one
        ' decimal for temperatures.
        tab = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.AddColumn("12cm").Shading.Color = lightGray
        tab.AddColumn("5cm").Format.Alignment = ParagraphAlignment.Center

        rig = tab.AddRow()
        rig(0).AddParagraph("Temperatura superficiale minima di progetto [°C]")
        rig(1).AddParagraph(TempSupIntMin.ToString("0.0"))

        rig = tab.AddRow()
        rig(0).AddParagraph("Temperatura superficiale minima per evitare il rischio di muffa [°C]")
        rig(1).AddParagraph(cli.TemperSupMin80.ToString("0.0"))

        rig = tab.AddRow()
        rig(0).AddParagraph("Temperatura superficiale minima per evitare condensa superficiale [°C]")
        rig(1).AddParagraph(cli.TemperSupMin100.ToString("0.0"))

        rig = tab.AddRow()
        rig(0).AddParagraph("Esito della verifica del rischio di formazione di muffa")
        ' Bmuffa = 0 converts to byte 1 and any other value to 0; the returned tuple supplies the
        ' text (Item1), a colour read through its R, G and B (Item2) and a font whose
        ' OriginalFontName is reused (Item3).
        Dim resMuff = SetComparisonResult(Convert.ToByte(Bmuffa = 0))
        With rig(1).AddParagraph
            ' A new MigraDoc font is built from those parts so the verdict keeps the returned
            ' colour and typeface inside the report cell.
            Dim fntMuff As New MigraDocCore.DocumentObjectModel.Font(resMuff.Item3.OriginalFontName)
            fntMuff.Color = New MigraDocCore.DocumentObjectModel.Color(resMuff.Item2.R, resMuff.Item2.G, resMuff.Item2.B)
            .AddFormattedText(CStr(resMuff.Item1), fntMuff)
        End With

        rig = tab.AddRow()
        rig(0).AddParagraph("Esito della verifica del rischio di condensa superficiale")
        ' Same construction as the mould check, driven by Bcond instead of Bmuffa.
        Dim resCond = SetComparisonResult(Convert.ToByte(Bcond = 0))
        With rig(1).AddParagraph
            Dim fntCond As New MigraDocCore.DocumentObjectModel.Font(resCond.Item3.OriginalFontName)
            fntCond.Color = New MigraDocCore.DocumentObjectModel.Color(resCond.Item2.R, resCond.Item2.G, resCond.Item2.B)
            .AddFormattedText(CStr(resCond.Item1), fntCond)
        End With

    End Sub
End Class

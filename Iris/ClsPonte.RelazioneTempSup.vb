' Builds the surface-temperature part of a thermal-bridge report and fills grid rows that describe
' the bridge. ScriviGrafTempSup writes a heading, the boundary-condition table and a layout table.
' That table puts the geometric drawing beside numbered interior environments, then adds a
' temperature chart. Both the environment borders and the chart colours come from the codes in
' cli.Bint. ScriviRiga and ScriviRigaComp copy the bridge's values, or one wall's first-layer
' thickness and U value, into existing DataGridView rows.
Imports Iris.modIris
Imports it.zenvozo.Base
Imports MigraDocCore.DocumentObjectModel
Imports MigraDocCore.DocumentObjectModel.Tables
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public MustInherit Class ClsPonte
    Inherits ClsInvolucro
    Public Sub ScriviGrafTempSup(ByRef sec As Section)
        'Titolo
        sec.AddPageBreak()
        sec.AddParagraph("Grafico della distribuzione delle temperature superficiali", "Heading4")
        'Commento
        sec.AddParagraph("Il grafico mostra la distribuzione delle temperature superficiali lungo il profilo A-B indicato nello schema di riferimento. Le condizioni al contorno considerate sono riportate nella seguente tabella:")
        sec.AddParagraph()
        ScriviTabCond(sec)
        sec.AddParagraph()
        'Schema geometrico
        Dim t As Table = sec.AddTable
        t.Rows.VerticalAlignment = VerticalAlignment.Center
        t.AddColumn("2.5cm")
        t.AddColumn("9cm")
        t.AddColumn("2.5cm")
        t.AddColumn("3cm")
        t.AddRow()
        Dim r As Row
        'Loop su N° ambienti interni
        For k = 0 To cli.Bint.Length - 1
            If cli.Bint(k) >= 0 Then
                r = t.AddRow()
                'Numerazione ambienti
                r(2).AddParagraph(String.Format("Ambiente {0}", (k + 1).ToString))
                Select Case cli.Bint(k)
                    Case 0
                        r(2).Borders.Bottom.Color = MigraDocCore.DocumentObjectModel.Colors.Blue
                    Case 1
                        r(2).Borders.Bottom.Color = MigraDocCore.DocumentObjectModel.Colors.Green
                    Case 2
                        r(2).Borders.Bottom.Color = MigraDocCore.DocumentObjectModel.Colors.Red
                End Select
                r(2).Borders.Bottom.Width = 2
            End If
        Next
        ' The trailing empty row is counted in the merge, so the drawing cell spans every row.
        ' With two environments there are 4 rows and MergeDown is 3.
        t.AddRow()
        t(0, 1).MergeDown = t.Rows.Count - 1
        'Aggiunge schema geometrico sulla seconda cella
        Dim disegnotecnico As ClsGraf = Nothing
        ' disegnotecnico starts as Nothing, so AssociaPonteGraf must assign it before it is drawn.
        AssociaPonteGraf(Me, disegnotecnico)
        disegnotecnico.DisegnaPonteMat(800, 600, 2, Nothing)
        AddImageToParagraph(disegnotecnico.img, t(0, 1).AddParagraph, 5, ParagraphAlignment.Center)
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        Dim Cmt As String = "Andamento delle temperature (l'asse verticale rappresenta le temperature superficiali [°C], l'asse orizzontale la distribuzione del dato lungo il profilo A-B)."
        sec.AddParagraph(Cmt)
        sec.AddParagraph()
        ' All four chart series are enabled.
        Dim SerieAbil As Boolean() = Enumerable.Repeat(True, 4).ToArray
        Dim c As System.Drawing.Color() = New System.Drawing.Color(3) {}
        Dim BlueColors As System.Drawing.Color() = {System.Drawing.Color.Blue, System.Drawing.Color.SteelBlue, System.Drawing.Color.DodgerBlue}
        Dim GreenColors As System.Drawing.Color() = {System.Drawing.Color.Green, System.Drawing.Color.LimeGreen, System.Drawing.Color.LawnGreen}
        Dim RedColors As System.Drawing.Color() = {System.Drawing.Color.Red, System.Drawing.Color.Coral, System.Drawing.Color.DarkRed}
        Dim iBlue = 0, iGreen = 0, iRed = 0
        ' cli.Bint is indexed 0 to 3 directly, so it needs at least four entries. Each code cycles
        ' through its own three shades, so codes 0,0,1,-1 give Blue, SteelBlue, Green and White. A
        ' fourth code-0 entry would wrap back to Blue, and a code outside -1 to 2 leaves the
        ' default colour.
        For i = 0 To 3
            Select Case cli.Bint(i)
                Case -1
                    c(i) = System.Drawing.Color.White
                Case 0
                    c(i) = BlueColors(iBlue)
                    iBlue = (iBlue + 1) Mod BlueColors.Length
                Case 1
                    c(i) = GreenColors(iGreen)
                    iGreen = (iGreen + 1) Mod GreenColors.Length
                Case 2
                    c(i) = RedColors(iRed)
                    iRed = (iRed + 1) Mod RedColors.Length
            End Select
        Next
        Dim chrt As New Chart With {.Width = 800, .Height = 600}
        DisegnaTempSup(chrt, SerieAbil, c, TSupMin, TSupMax)
        AddImageToParagraph(ChartToImage(chrt), sec.AddParagraph, 17, ParagraphAlignment.Center)
    End Sub
    Public Overridable Sub ScriviRiga(ByRef grd As DataGridView, ByVal Index As Integer)
        Dim r As DataGridViewRow = grd.Rows(Index)
        r.HeaderCell.Value = (Index + 1).ToString
        r.Cells(0).Value = Descr
        r.Cells(1).Value = Cat
        r.Cells(2).Value = PsiInt
        r.Cells(3).Value = PsiEst
        r.Cells(4).Value = BposIsoDescr
        r.Cells(5).Value = PsiLim
        ' A category whose Item2 is zero locks column 4 with a white background. Otherwise column
        ' 4 is editable and shaded light yellow.
        If categoriePonti(Cat).Item2 = 0 Then
            r.Cells(4).ReadOnly = True
            r.Cells(4).Style.BackColor = System.Drawing.Color.White
        Else
            r.Cells(4).ReadOnly = False
            r.Cells(4).Style.BackColor = System.Drawing.Color.LightYellow
        End If
        Dim PosValida As Byte
        ' If any environment has code 0, PosValida is 1 when Bmuffa is 0 and 0 otherwise, since
        ' Convert.ToByte(True) is 1. Without a code-0 environment it is 2.
        If Enumerable.Any(cli.Bint, Function(x) x = 0) Then
            PosValida = Convert.ToByte(Bmuffa = 0)
        Else
            PosValida = 2
        End If
        ' The same PosValida supplies the text, colour and font of column 7.
        r.Cells(7).Value = SetComparisonResult(PosValida).Item1
        r.Cells(7).Style.ForeColor = SetComparisonResult(PosValida).Item2
        r.Cells(7).Style.Font = SetComparisonResult(PosValida).Item3
        grd.CurrentCell = r.Cells(0)
        r = Nothing
    End Sub
    Public Overridable Sub ScriviRigaComp(ByRef GrdComp As DataGridView, Index As Integer, pa As ClsPareteIris)
        GrdComp.Rows(Index).Cells(1).Value = pa.Descr
        GrdComp.Rows(Index).Cells(2).Value = pa.SpessMat(0).ToString("0.000")
        ' A zero first-layer thickness shows "-" in place of the U value.
        GrdComp.Rows(Index).Cells(3).Value = If(pa.SpessMat(0) = 0, "-", pa.U.ToString("0.000"))
    End Sub
    ''' <summary>
    ''' The empty body leaves loading of component grids to derived classes that override it.
    ''' </summary>
    Public Overridable Sub ScriviComp(ByRef GrdComp As DataGridView, ByRef GrdRT As DataGridView)

    End Sub
    Public Overridable Sub CaricaComp(ByRef GrdComp As DataGridView)

    End Sub
    ''' <summary>
    ''' Returns the largest entry of Xsup(i). Enumerable.Max throws if that sequence is empty.
    ''' </summary>
    Private ReadOnly Property XsupMax(i As Integer) As Double
        Get
            Return Enumerable.Max(Xsup(i))
        End Get
    End Property
End Class

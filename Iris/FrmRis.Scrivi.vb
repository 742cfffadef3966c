' Fills the results form from the computed object `ponte`: summary labels, mould-condition checks,
' the flow and Psi grids, per-flow calculation detail, the iteration history and the graphs.
' ScriviRis, ScriviFlussi and ScriviPsi use the same category test: categories SN*, RD and SB get
' the aggregate view, and all other categories get the two-structure breakdown. Every graph goes
' through the shared `grafica` object. Each draw takes the picture size, a type (the graph tab
' index) and scale limits, and replaces grafica.img, so the image is copied into its picture box
' right after each call. The zoom and tab handlers find the controls on the selected tab by type
' and by name fragment. The KeyUp handlers write the new scale limits back into `ponte` and then
' redraw.
Imports System.Drawing.Drawing2D
Imports it.zenvozo.base

Partial Public Class FrmRis
    Inherits Form

    ''' <summary>
    ''' Both panels are hidden first so that exactly one is visible after the branch: the aggregate
    ''' panel for the SN*, RD and SB categories, and the Psi and flow panel for every other
    ''' category.
    ''' </summary>
    Private Sub ScriviRis()

        pnlRis.Visible = False
        pnlRisAgg.Visible = False

        ' `Like "SN*"` matches any category that starts with SN. ScriviFlussi and ScriviPsi repeat
        ' this test, so changing the category set means editing all three.
        If ponte.Cat Like "SN*" Or ponte.Cat = "RD" Or ponte.Cat = "SB" Then
            pnlRisAgg.Visible = True
            lblUm.Text = ponte.Um.ToString("0.000")
            lblRm.Text = ponte.Rm.ToString("0.000")
            lblA.Text = ponte.Area.ToString("0.000")
        Else
            pnlRis.Visible = True

            lblPsiInt.Text = ponte.PsiInt.ToString("0.000")
            lblPsiEst.Text = ponte.PsiEst.ToString("0.000")
            lblFlussoEst.Text = ponte.FlussoEst.ToString("0.000")
            lblL2D.Text = ponte.L2D.ToString("0.000")
            ' Sums Area × U × Btr over the two interior flows. For example, areas 10 and 4, U 0.5
            ' and 1, and Btr 1 and 0.5 give 5 + 2 = 7.000.
            lblUxAi.Text =
                (ponte.FlInt1.Area * ponte.FlInt1.U * ponte.FlInt1.Btr + ponte.FlInt2.Area * ponte.FlInt2.U * ponte.FlInt2.Btr).ToString(
                    "0.000")
            lblUxAe.Text =
                (ponte.FlEst1.Area * ponte.FlEst1.U * ponte.FlEst1.Btr + ponte.FlEst2.Area * ponte.FlEst2.U * ponte.FlEst2.Btr).ToString _
                    ("0.000")

        End If
    End Sub
    ''' <summary>
    ''' The 80% check takes its outcome from the Bmuffa flag being zero, while the 100% check
    ''' compares the minimum inner surface temperature with the climate threshold directly.
    ''' </summary>
    Private Sub ScriviCondMuffa()

        lblTmin.Text = ponte.TempSupIntMin.ToString("0.0")

        lblTmin80.Text = ponte.cli.TemperSupMin80.ToString("0.0")
        lblTmin100.Text = ponte.cli.TemperSupMin100.ToString("0.0")
        ' Convert.ToByte turns True into 1 and False into 0, and SetComparisonResult maps that to
        ' a symbol and a colour for the label.
        Dim ris As Tuple(Of Char, Color, Font) = ZenvozoRif.SetComparisonResult(Convert.ToByte(ponte.Bmuffa = 0))
        lblConfrTmin80.Text = ris.Item1
        lblConfrTmin80.ForeColor = ris.Item2


        ris = ZenvozoRif.SetComparisonResult(Convert.ToByte(ponte.TempSupIntMin >= ponte.cli.TemperSupMin100))
        lblConfrTmin100.Text = ris.Item1
        lblConfrTmin100.ForeColor = ris.Item2

    End Sub
    ''' <summary>
    ''' Rows 0 and 1 hold the two structures and row 2 holds the totals. In aggregate categories the
    ''' structure rows are hidden, but the totals are still written.
    ''' </summary>
    Private Sub ScriviFlussi()

        With grdFlussi
            If ponte.Cat Like "SN*" Or ponte.Cat = "RD" Or ponte.Cat = "SB" Then
                .Rows(0).Visible = False
                .Rows(1).Visible = False
            Else
                .Rows(0).Visible = True
                .Rows(1).Visible = True
                .Rows(0).HeaderCell.Value = "Struttura " & ponte.Strutt(0)
                .Rows(0).Cells(0).Value = ponte.FlInt1.Flusso
                .Rows(0).Cells(1).Value = ponte.FlEst1.Flusso

                .Rows(1).HeaderCell.Value = "Struttura " & ponte.Strutt(1)
                .Rows(1).Cells(0).Value = ponte.FlInt2.Flusso
                .Rows(1).Cells(1).Value = ponte.FlEst2.Flusso
            End If

            .Rows(2).HeaderCell.Value = "Totale"
            .Rows(2).Cells(0).Value = ponte.FlussoInt
            .Rows(2).Cells(1).Value = ponte.FlussoEst
        End With
    End Sub

    ''' <summary>
    ''' The detail grid is refreshed only through this branch, so it keeps its earlier content
    ''' whenever the category is aggregate.
    ''' </summary>
    Private Sub ScriviPsi()
        If ponte.Cat Like "SN*" Or ponte.Cat = "RD" Or ponte.Cat = "SB" Then
            pnlPsi.Visible = False
        Else
            pnlPsi.Visible = True
            With GrdPsi
                .Rows(0).HeaderCell.Value = "Struttura " & ponte.Strutt(0)
                .Rows(0).Cells(0).Value = ponte.FlInt1.Psi
                .Rows(0).Cells(1).Value = ponte.FlEst1.Psi

                .Rows(1).HeaderCell.Value = "Struttura " & ponte.Strutt(1)
                .Rows(1).Cells(0).Value = ponte.FlInt2.Psi
                .Rows(1).Cells(1).Value = ponte.FlEst2.Psi

                .Rows(2).HeaderCell.Value = "Totale"
                .Rows(2).Cells(0).Value = ponte.PsiInt
                .Rows(2).Cells(1).Value = ponte.PsiEst
            End With
            ScriviDettCalc()
        End If
    End Sub

    ''' <summary>
    ''' Delta T is read from FlInt1 alone. Rows 0 and 1 are the interior values for structures 0 and
    ''' 1, and rows 2 and 3 are the exterior values. Columns 3 to 7 are hidden here, and
    ''' ScriviFlusso only ever turns them back on, so this reset has to come before the four calls.
    ''' A column then stays visible if any row needs it.
    ''' </summary>
    Private Sub ScriviDettCalc()
        lblDT.Text = ponte.FlInt1.DeltaT.ToString("0.0")
        grdPsiDett.Rows(0).HeaderCell.Value = "Ψi struttura " & ponte.Strutt(0)
        grdPsiDett.Rows(1).HeaderCell.Value = "Ψi struttura " & ponte.Strutt(1)
        grdPsiDett.Rows(2).HeaderCell.Value = "Ψe struttura " & ponte.Strutt(0)
        grdPsiDett.Rows(3).HeaderCell.Value = "Ψe struttura " & ponte.Strutt(1)
        grdPsiDett.Rows(1).Visible = True
        grdPsiDett.Rows(3).Visible = True
        grdPsiDett.Columns(3).Visible = False
        grdPsiDett.Columns(4).Visible = False
        grdPsiDett.Columns(5).Visible = False
        grdPsiDett.Columns(6).Visible = False
        grdPsiDett.Columns(7).Visible = False
        ' When Bsb is 1 or more, the extra-area columns are shown and retitled for the box,
        ' whatever the rows contain.
        If ponte.Bsb >= 1 Then
            grdPsiDett.Columns(4).Visible = True
            grdPsiDett.Columns(5).Visible = True
            grdPsiDett.Columns(4).ToolTipText = "Area del cassonetto"
            grdPsiDett.Columns(5).ToolTipText = "Trasmittanza del cassonetto"
        End If


        ' The call order has to match the row headers set above: Int1, Int2, Est1, Est2.
        ScriviFlusso(ponte.FlInt1, 0)
        ScriviFlusso(ponte.FlInt2, 1)
        ScriviFlusso(ponte.FlEst1, 2)
        ScriviFlusso(ponte.FlEst2, 3)

    End Sub
    ''' <summary>
    ''' Cell 0 is the flow divided by its own temperature difference. For example, Flusso 20 with
    ''' DeltaT 20 shows 1. A DeltaT of zero gives Infinity or NaN from Double division rather than
    ''' an error. The remaining cells copy the area, U, Btr, the two optional area/U pairs and Psi.
    ''' </summary>
    Private Sub ScriviFlusso(ByRef flu As ClsFlusso, Index As Integer)
        With flu
            grdPsiDett.Rows(Index).Cells(0).Value = .Flusso / .DeltaT
            grdPsiDett.Rows(Index).Cells(1).Value = .Area
            grdPsiDett.Rows(Index).Cells(2).Value = .U
            grdPsiDett.Rows(Index).Cells(3).Value = .Btr
            ' The Btr column appears as soon as any of the four rows has Btr below 1.
            If .Btr < 1 Then grdPsiDett.Columns(3).Visible = True
            If .AreaX > 0 Or .Ux > 0 Then
                grdPsiDett.Rows(Index).Cells(4).Value = .AreaX
                grdPsiDett.Rows(Index).Cells(5).Value = .Ux
                grdPsiDett.Columns(4).Visible = True
                grdPsiDett.Columns(5).Visible = True
            Else
                ' Writing Nothing clears values left over from an earlier result in rows that now
                ' have no such data.
                grdPsiDett.Rows(Index).Cells(4).Value = Nothing
                grdPsiDett.Rows(Index).Cells(5).Value = Nothing
            End If

            If .AreaFin > 0 Or .Ufin > 0 Then
                grdPsiDett.Rows(Index).Cells(6).Value = .AreaFin
                grdPsiDett.Rows(Index).Cells(7).Value = .Ufin
                grdPsiDett.Columns(6).Visible = True
                grdPsiDett.Columns(7).Visible = True
            Else
                grdPsiDett.Rows(Index).Cells(6).Value = Nothing
                grdPsiDett.Rows(Index).Cells(7).Value = Nothing
            End If
            grdPsiDett.Rows(Index).Cells(8).Value = .Psi
        End With
    End Sub
    ''' <summary>
    ''' One grid row is added per risIter entry, with headers numbered from 1. Columns 0 to 3 are
    ''' copied as they are.
    ''' </summary>
    Private Sub ScriviIter()
        With grdIter.Rows
            .Clear()
            If ponte.risIter.Any Then
                .Add(ponte.risIter.Count)
                For i As Integer = 0 To .Count - 1

                    With .Item(i)
                        .HeaderCell.Value = (i + 1).ToString
                        .Cells(0).Value = ponte.risIter(i)(0)
                        .Cells(1).Value = ponte.risIter(i)(1)
                        .Cells(2).Value = ponte.risIter(i)(2)
                        .Cells(3).Value = ponte.risIter(i)(3)
                        ' The fifth value is shown multiplied by 100 and left empty on the first
                        ' row. For example, 0.025 shows as 2.5.
                        If i > 0 Then
                            .Cells(4).Value = 100 * ponte.risIter(i)(4)
                        End If
                    End With

                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Draws the material picture in mode 2 into picEstInt, then the type-0 temperature graph with
    ''' the current scale limits, then its legend. Each draw overwrites grafica.img, so each image
    ''' is taken before the next draw.
    ''' </summary>
    Private Sub DisegnaGrafici()
        grafica.DisegnaPonteMat(picEstInt.Width, picEstInt.Height, 2, Nothing)

        picEstInt.Image = grafica.img

        grafica.DisegnaRis(PicTemp.Width, PicTemp.Height, 0, ponte.TMaxScala, ponte.TMinScala)
        ' Shown here as well: under Mono Activated runs before tabGraf has a handle, so the
        ' SelectedIndexChanged that would show it does not fire.
        PicTemp.Image = grafica.img
        grafica.ColLegenda(0, grdTemp)

    End Sub

    ''' <summary>
    ''' The selected tab index serves both as the graph type and as the index into units, which
    ''' covers tabs 0 to 4. Values of 1000 or more are treated as no reading and clear the tooltip.
    ''' </summary>
    Private Sub Pic_MouseMove(sender As Object, e As Windows.Forms.MouseEventArgs) Handles PicTemp.MouseMove, PicTempG.MouseMove, picFlux.MouseMove, picUr.MouseMove, PicErr.MouseMove
        Dim pic As PictureBox = sender
        Dim units As String() = {"°C", "°C", "W/m²", "%", "°C"}
        Dim tipo As Byte = Convert.ToByte(tabGraf.SelectedIndex)
        Dim valore As Double = grafica.ValPunto(e.X, e.Y, tipo)
        If valore < 1000 Then
            ' Type 4 is shown with three decimals, and the other types with one.
            If tipo = 4 Then
                tipVal.SetToolTip(pic, String.Format("{0} {1}", valore.ToString("0.000"), units(tabGraf.SelectedIndex)))
            Else
                tipVal.SetToolTip(pic, String.Format("{0} {1}", valore.ToString("0.0"), units(tabGraf.SelectedIndex)))
            End If

        Else
            tipVal.SetToolTip(pic, "")
        End If
    End Sub

    Private Sub BtnZoomPiu_Click(sender As Object, e As EventArgs) Handles btnZoomPiuTemp.Click, btnZoomPiuTempG.Click, btnZoomPiuFlux.Click, btnZoomPiuUr.Click, BtnZoomPiuErr.Click
        ZoomPiu()
    End Sub

    ''' <summary>
    ''' Acts only while the zoom-in button is enabled, so repeated calls, for example from the mouse
    ''' wheel, do nothing once the view is zoomed. The picture becomes twice the panel size and is
    ''' redrawn at that resolution rather than stretched.
    ''' </summary>
    Private Sub ZoomPiu()

        Dim pag As TabPage
        Dim pan As Panel
        Dim pic As PictureBox
        Dim tipo As Byte
        Dim grd As DataGridView
        Dim grp As GroupBox
        Dim btnP As Button
        Dim btnM As Button
        ' Controls are found by type and name fragment, and First throws if the selected tab lacks
        ' any of them.
        pag = tabGraf.TabPages.OfType(Of TabPage).ElementAt(tabGraf.SelectedIndex)
        pan = pag.Controls.OfType(Of Panel)().First()
        pic = pan.Controls.OfType(Of PictureBox).First()
        tipo = Convert.ToByte(tabGraf.SelectedIndex)
        grd = pag.Controls.OfType(Of DataGridView)().First()
        grp = pag.Controls.OfType(Of GroupBox).First()
        btnP = pag.Controls.OfType(Of Button).Where(Function(x) x.Name.Contains("ZoomPiu")).First()
        btnM = pag.Controls.OfType(Of Button).Where(Function(x) x.Name.Contains("ZoomMeno")).First()
        If btnP.Enabled Then
            With pic
                .Width = (pan.Width * 2)
                .Height = (pan.Height * 2)
                Dim tempmax As Double
                ' If the text does not parse, TryParse leaves the limit at 0 and the graph is
                ' drawn with that limit.
                Double.TryParse(grp.Controls.OfType(Of TextBox).Where(Function(x) x.Name.Contains("Max")).First().Text,
                                tempmax)
                Dim tempmin As Double
                Double.TryParse(grp.Controls.OfType(Of TextBox).Where(Function(x) x.Name.Contains("Min")).First().Text,
                                tempmin)
                grafica.DisegnaRis(.Width, .Height, tipo, tempmax, tempmin)
                .Image = grafica.img
                Dim loc As Point
                ' Centres the view. For example, a 400×300 panel gives an 800×600 picture and a
                ' scroll position of 200,150.
                loc = New Point((.Width - pan.Width) / 2, (.Height - pan.Height) / 2)
                pan.AutoScrollPosition = loc
            End With
            btnP.Enabled = False
            btnM.Enabled = True
        End If
    End Sub


    Private Sub BtnZoomMeno_Click(sender As Object, e As EventArgs) Handles btnZoomMenoTemp.Click, btnZoomMenoTempG.Click, btnZoomMenoFlux.Click, btnZoomMenoUr.Click, BtnZoomMenoErr.Click
        ZoomMeno()
    End Sub

    ''' <summary>
    ''' The reverse of ZoomPiu: it runs only while zoom-out is enabled, shrinks the picture to 10
    ''' pixels less than the panel each way, and redraws it with the same Max/Min limits.
    ''' </summary>
    Private Sub ZoomMeno()
        Dim pag As TabPage
        Dim pan As Panel
        Dim pic As PictureBox
        Dim tipo As Byte
        Dim grd As DataGridView
        Dim grp As GroupBox
        Dim btnP As Button
        Dim btnM As Button

        pag = tabGraf.TabPages.OfType(Of TabPage).ElementAt(tabGraf.SelectedIndex)
        pan = pag.Controls.OfType(Of Panel)().First()
        pic = pan.Controls.OfType(Of PictureBox).First()
        tipo = Convert.ToByte(tabGraf.SelectedIndex)
        grd = pag.Controls.OfType(Of DataGridView)().First()
        grp = pag.Controls.OfType(Of GroupBox).First()
        btnP = pag.Controls.OfType(Of Button).Where(Function(x) x.Name.Contains("ZoomPiu")).First()
        btnM = pag.Controls.OfType(Of Button).Where(Function(x) x.Name.Contains("ZoomMeno")).First()
        If btnM.Enabled Then
            With pic
                .Width = (pan.Width - 10)
                .Height = (pan.Height - 10)
                Dim tempmax As Double
                Double.TryParse(grp.Controls.OfType(Of TextBox).Where(Function(x) x.Name.Contains("Max")).First().Text,
                                tempmax)
                Dim tempmin As Double
                Double.TryParse(grp.Controls.OfType(Of TextBox).Where(Function(x) x.Name.Contains("Min")).First().Text,
                                tempmin)
                grafica.DisegnaRis(.Width, .Height, tipo, tempmax, tempmin)
                .Image = grafica.img
                .Focus()


            End With
            ' The button states mirror ZoomPiu, so only one zoom direction is available at a time.
            btnP.Enabled = True
            btnM.Enabled = False
        End If
    End Sub

    Private Sub PnlView_MouseWheel(sender As Object, e As Windows.Forms.MouseEventArgs) Handles PnlTemp.MouseWheel, _
                pnlTempG.MouseWheel, pnlFlux.MouseWheel, pnlUr.MouseWheel, PnlErr.MouseWheel
        ' Only Ctrl on its own qualifies, because Ctrl+Shift does not equal Keys.Control. A
        ' positive delta zooms in and any other delta zooms out, and the Enabled guards make
        ' repeated wheel steps harmless.
        If ModifierKeys = Keys.Control Then
            If e.Delta > 0 Then
                ZoomPiu()
            Else
                ZoomMeno()
            End If

        End If
    End Sub

    Private Sub TxtT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMaxTemp.KeyPress, TxtMinTemp.KeyPress,
                                                                                TxtMaxTempG.KeyPress, TxtMinTempG.KeyPress,
                                                                                TxtMinTempSup.KeyPress, TxtMaxTempSup.KeyPress
        ' All six scale boxes pass each typed character through the same Reali filter before it
        ' reaches the text.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' An index of -1 means no tab is selected. Tab 5 has its own writer. The other tabs reset to
    ''' the unzoomed state, with zoom-in on and zoom-out off, and are redrawn from their own Max/Min
    ''' boxes.
    ''' </summary>
    Private Sub TabGraf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabGraf.SelectedIndexChanged
        If tabGraf.SelectedIndex = -1 Then Exit Sub
        If tabGraf.SelectedIndex = 5 Then
            ScriviTempSup()

        Else


            Dim pag As TabPage = tabGraf.TabPages.OfType(Of TabPage).ElementAt(tabGraf.SelectedIndex)
            Dim pan As Panel = pag.Controls.OfType(Of Panel)().First()
            Dim pic As PictureBox = pan.Controls.OfType(Of PictureBox).First
            Dim tipo As Byte = Convert.ToByte(tabGraf.SelectedIndex)
            Dim grd As DataGridView = pag.Controls.OfType(Of DataGridView)().First()
            Dim grp As GroupBox = pag.Controls.OfType(Of GroupBox).First()

            For Each btn As Button In pag.Controls.OfType(Of Button).Where(Function(x) x.Name.Contains("Zoom"))
                btn.Enabled = btn.Name.Contains("Piu")
            Next
            With pic
                .Width = (pan.Width - 10)
                .Height = (pan.Height - 10)

                Dim tempMax As Double
                Double.TryParse(grp.Controls.OfType(Of TextBox).Where(Function(x) x.Name.Contains("Max")).First().Text,
                                tempMax)
                Dim tempMin As Double
                Double.TryParse(grp.Controls.OfType(Of TextBox).Where(Function(x) x.Name.Contains("Min")).First().Text,
                                tempMin)
                grafica.DisegnaRis(.Width, .Height, tipo, tempMax, tempMin)
                ' Both threshold labels go back to the default colour, and only the tab-1 graph
                ' highlights them.
                lblTmin80.BackColor = ZenvozoGraf.colIris
                lblTmin100.BackColor = ZenvozoGraf.colIris
                If tipo = 2 Then
                    ' A flux maximum of zero is replaced by the default before the boxes are
                    ' filled. The graph above has already been drawn from the old box text, so the
                    ' refilled values take effect at the next redraw.
                    If ponte.FMax = 0 Then ponte.FMax = ponte.defFmax
                    txtMaxFlux.Text = ponte.FMax.ToString("0.0")
                    txtMinFlux.Text = ponte.FMin.ToString("0.0")
                ElseIf tipo = 1 Then
                    lblTmin80.BackColor = Color.SpringGreen
                    lblTmin100.BackColor = Color.Cyan
                End If
                .Image = grafica.img
                grafica.ColLegenda(tipo, grd)
            End With
        End If
    End Sub

    ''' <summary>
    ''' An empty box restores the default and writes it back into the box, so the box is never left
    ''' blank. TMaxScala and TMinScala are shared by the type-0 and type-1 graphs, but each handler
    ''' redraws only its own picture, so the other graph picks up the change at its next redraw.
    ''' </summary>
    Private Sub TxtMaxTemp_KeyUp(sender As Object, e As EventArgs) Handles TxtMaxTemp.KeyUp
        If TxtMaxTemp.Text.Length = 0 Then
            ponte.TMaxScala = ponte.defTMax
            TxtMaxTemp.Text = ponte.defTMax.ToString("0.0")
        Else
            ponte.TMaxScala = ZenvozoUtil.Val(TxtMaxTemp.Text)
        End If
        grafica.DisegnaRis(PicTemp.Width, PicTemp.Height, 0, ponte.TMaxScala, ponte.TMinScala)
        PicTemp.Image = grafica.img
        grafica.ColLegenda(0, grdTemp)
    End Sub

    Private Sub TxtMinTemp_KeyUp(sender As Object, e As EventArgs) Handles TxtMinTemp.KeyUp
        If TxtMinTemp.Text.Length = 0 Then
            ponte.TMinScala = ponte.defTmin
            TxtMinTemp.Text = ponte.defTmin.ToString("0.0")
        Else
            ponte.TMinScala = ZenvozoUtil.Val(TxtMinTemp.Text)
        End If
        grafica.DisegnaRis(PicTemp.Width, PicTemp.Height, 0, ponte.TMaxScala, ponte.TMinScala)
        PicTemp.Image = grafica.img
        grafica.ColLegenda(0, grdTemp)
    End Sub

    Private Sub TxtMaxTempG_KeyUp(sender As Object, e As EventArgs) Handles TxtMaxTempG.KeyUp
        If TxtMaxTempG.Text.Length = 0 Then
            ponte.TMaxScala = ponte.defTMax
            TxtMaxTempG.Text = ponte.defTMax.ToString("0.0")
        Else
            ponte.TMaxScala = ZenvozoUtil.Val(TxtMaxTempG.Text)
        End If
        grafica.DisegnaRis(PicTempG.Width, PicTempG.Height, 1, ponte.TMaxScala, ponte.TMinScala)
        PicTempG.Image = grafica.img
        grafica.ColLegenda(1, grdTempG)
    End Sub

    Private Sub TxtMinTempG_KeyUp(sender As Object, e As EventArgs) Handles TxtMinTempG.KeyUp
        If TxtMinTempG.Text.Length = 0 Then
            ponte.TMinScala = ponte.defTmin
            TxtMinTempG.Text = ponte.defTmin.ToString("0.0")
        Else
            ponte.TMinScala = ZenvozoUtil.Val(TxtMinTempG.Text)
        End If
        grafica.DisegnaRis(PicTempG.Width, PicTempG.Height, 1, ponte.TMaxScala, ponte.TMinScala)
        PicTempG.Image = grafica.img
        grafica.ColLegenda(1, grdTempG)
    End Sub

    ''' <summary>
    ''' Same pattern as the temperature boxes, but for the type-2 flux graph with its own FMax
    ''' limit.
    ''' </summary>
    Private Sub TxtMaxFlux_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMaxFlux.KeyUp
        If txtMaxFlux.Text.Length = 0 Then
            ponte.FMax = ponte.defFmax
            txtMaxFlux.Text = ponte.defFmax.ToString("0.0")
        Else
            ponte.FMax = ZenvozoUtil.Val(txtMaxFlux.Text)
        End If
        grafica.DisegnaRis(picFlux.Width, picFlux.Height, 2, ponte.FMax, ponte.FMin)
        picFlux.Image = grafica.img
        grafica.ColLegenda(2, grdFlux)
    End Sub

    Private Sub TxtMinFlux_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMinFlux.KeyUp
        If txtMinFlux.Text.Length = 0 Then
            ' The flux minimum falls back to a fixed 0 rather than to a stored default.
            ponte.FMin = 0
            txtMinFlux.Text = ponte.FMin.ToString("0.0")
        Else
            ponte.FMin = ZenvozoUtil.Val(txtMinFlux.Text)
        End If
        grafica.DisegnaRis(picFlux.Width, picFlux.Height, 2, ponte.FMax, ponte.FMin)
        picFlux.Image = grafica.img
        grafica.ColLegenda(2, grdFlux)
    End Sub

End Class

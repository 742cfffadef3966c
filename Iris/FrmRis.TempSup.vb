' Event handlers for the form's result views: relative humidity, error and surface temperature.
' The bound text boxes write their values into fields of ponte. The humidity and error pictures
' are then redrawn through grafica.DisegnaRis and ColLegenda, and the surface-temperature chart
' through ponte.DisegnaTempSup. Clearing a box restores a default bound and writes it back into
' the box. The bVisTsup flags are shared by ScriviTempSup, the grid checkbox handlers and each
' chart redraw. The tooltip text and colour are stored by MouseMove and read later by the
' owner-draw handler.
Imports System.Windows.Forms.DataVisualization.Charting
Imports it.zenvozo.base

Partial Public Class FrmRis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every key release, so each keystroke redraws with the partial value typed so far. An
    ''' empty box resets the maximum to 100 and shows "100.0".
    ''' </summary>
    Private Sub TxtMaxUr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMaxUr.KeyUp
        If txtMaxUr.Text.Length = 0 Then
            ponte.UMax = 100
            txtMaxUr.Text = ponte.UMax.ToString("0.0")
        Else
            ponte.UMax = ZenvozoUtil.Val(txtMaxUr.Text)
        End If
        ' The same index 3 is passed to both DisegnaRis and ColLegenda, and the picture is taken
        ' from grafica.img straight after drawing.
        grafica.DisegnaRis(picUr.Width, picUr.Height, 3, ponte.UMax, ponte.UMin)
        picUr.Image = grafica.img
        grafica.ColLegenda(3, grdUr)
    End Sub

    ''' <summary>
    ''' Works like the maximum handler, but an empty box resets the minimum to 40.
    ''' </summary>
    Private Sub TxtMinUr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMinUr.KeyUp
        If txtMinUr.Text.Length = 0 Then
            ponte.UMin = 40
            txtMinUr.Text = ponte.UMin.ToString("0.0")
        Else
            ponte.UMin = ZenvozoUtil.Val(txtMinUr.Text)
        End If
        grafica.DisegnaRis(picUr.Width, picUr.Height, 3, ponte.UMax, ponte.UMin)
        picUr.Image = grafica.img
        grafica.ColLegenda(3, grdUr)
    End Sub

    ''' <summary>
    ''' An empty box takes the largest value of ponte.Errore and shows it with three decimals, while
    ''' the other boxes use one.
    ''' </summary>
    Private Sub TxtMaxErr_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtMaxErr.KeyUp
        If TxtMaxErr.Text.Length = 0 Then
            ponte.ErrMax = ponte.Errore.Max
            TxtMaxErr.Text = ponte.ErrMax.ToString("0.000")
        Else
            ponte.ErrMax = ZenvozoUtil.Val(TxtMaxErr.Text)
        End If
        grafica.DisegnaRis(PicErr.Width, PicErr.Height, 4, ponte.ErrMax, ponte.ErrMin)
        PicErr.Image = grafica.img
        grafica.ColLegenda(4, GrdErr)
    End Sub

    ''' <summary>
    ''' An empty box resets the error minimum to 0. The error views use index 4 where the humidity
    ''' views use 3.
    ''' </summary>
    Private Sub TxtMinErr_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtMinErr.KeyUp
        If TxtMinErr.Text.Length = 0 Then
            ponte.ErrMin = 0
            TxtMinErr.Text = ponte.ErrMin.ToString("0.0")
        Else
            ponte.ErrMin = ZenvozoUtil.Val(TxtMinErr.Text)
        End If
        grafica.DisegnaRis(PicErr.Width, PicErr.Height, 4, ponte.ErrMax, ponte.ErrMin)
        PicErr.Image = grafica.img
        grafica.ColLegenda(4, GrdErr)
    End Sub

    ''' <summary>
    ''' An empty box recomputes the maximum from the rows' own maxima. Rows 0 and 1 always count,
    ''' and rows 2 and 3 count only when their cli.Bint is not negative. One degree is then added.
    ''' Example: maxima 18.2 and 19.5, with row 2 at 25.0 but a Bint of -1, give 19.5 + 1 = 20.5.
    ''' </summary>
    Private Sub TxtMaxTempSup_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtMaxTempSup.KeyUp
        If TxtMaxTempSup.Text.Length = 0 Then
            ponte.TSupMax = Math.Max(ponte.TempSupMax(0), ponte.TempSupMax(1))
            For _bi = 2 To 3
                If ponte.cli.Bint(_bi) >= 0 Then ponte.TSupMax = Math.Max(ponte.TSupMax, ponte.TempSupMax(_bi))
            Next
            ponte.TSupMax += 1
            TxtMaxTempSup.Text = (ponte.TSupMax).ToString("0.0")
        Else
            ponte.TSupMax = ZenvozoUtil.Val(TxtMaxTempSup.Text)
        End If
        ' The chart always gets both current bounds, so changing one box keeps the other bound.
        ponte.DisegnaTempSup(ChrTempSup, bVisTsup, aColors, ponte.TSupMin, ponte.TSupMax)
    End Sub

    ''' <summary>
    ''' The mirror of the maximum handler: the lowest minimum over the active rows, minus one.
    ''' Example: minima 12.4 and 11.0 give 10.0.
    ''' </summary>
    Private Sub TxtMinTempSup_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtMinTempSup.KeyUp
        If TxtMinTempSup.Text.Length = 0 Then
            ponte.TSupMin = Math.Min(ponte.TempSupMin(0), ponte.TempSupMin(1))
            For _bi = 2 To 3
                If ponte.cli.Bint(_bi) >= 0 Then ponte.TSupMin = Math.Min(ponte.TSupMin, ponte.TempSupMin(_bi))
            Next
            ponte.TSupMin -= 1
            TxtMinTempSup.Text = (ponte.TSupMin).ToString("0.0")
        Else
            ponte.TSupMin = ZenvozoUtil.Val(TxtMinTempSup.Text)
        End If
        ponte.DisegnaTempSup(ChrTempSup, bVisTsup, aColors, ponte.TSupMin, ponte.TSupMax)
    End Sub

    ''' <summary>
    ''' Fills grid rows 0 to 3, one per index used by cli.Bint, TempSupMin and TempSupMax. It uses
    ''' the same not-negative test as the bound handlers to show or hide each row. Every flag starts
    ''' False, matching the unchecked boxes.
    ''' </summary>
    Private Sub ScriviTempSup()
        For r = 0 To 3
            If ponte.cli.Bint(r) < 0 Then
                GrdTempSup.Rows(r).Visible = False
                bVisTsup(r) = False
            Else
                GrdTempSup.Rows(r).Visible = True
                bVisTsup(r) = False
                With GrdTempSup.Rows(r)
                    .HeaderCell.Style.ForeColor = aColors(r)
                    .Cells(0).Value = ponte.TempSupMin(r)
                    .Cells(1).Value = ponte.TempSupMax(r)
                    .Cells(2).Value = ponte.TempSupM(r)
                    ' Setting the checkbox value can raise CellValueChanged, which only writes the
                    ' same False flag and redraws.
                    .Cells(3).Value = False
                End With
            End If
        Next
        ' Leaves no current cell, so no cell starts selected or in edit mode.
        GrdTempSup.CurrentCell = Nothing

        ' disegno separazione zona di bordo
        grafica.DisegnaPonteMat(PicBordi.Width, PicBordi.Height, 3)
        PicBordi.Image = grafica.img

        ' Uses the TSupMin and TSupMax values already held by ponte. The boxes below only display
        ' them.
        ponte.DisegnaTempSup(ChrTempSup, bVisTsup, aColors, ponte.TSupMin, ponte.TSupMax)

        ' Setting Text in code raises no KeyUp, so the bounds are not recomputed here.
        TxtMaxTempSup.Text = ponte.TSupMax.ToString("0.0")
        TxtMinTempSup.Text = ponte.TSupMin.ToString("0.0")

    End Sub

    ''' <summary>
    ''' Hands ponte to FrmVal's default instance before showing that form modally.
    ''' </summary>
    Private Sub BtnVal_Click(sender As Object, e As EventArgs) Handles btnVal.Click
        FrmVal.ponte = ponte
        FrmVal.ShowDialog()
    End Sub

    Private Sub BtnExp_Click(sender As Object, e As EventArgs) Handles BtnExp.Click
        ' Only when Bdefault is 0 does the user have to confirm, because the mould check needs the
        ' critical month's boundary conditions. Answering No cancels the export.
        If ponte.cli.Bdefault = 0 Then
            Dim _ris As DialogResult = MessageBox.Show("Attenzione: la verifica di legge del rischio di formazione di muffa superficiale va eseguita con le condizioni al contorno del mese critico. Proseguire con l'esportazione?", "!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If _ris = DialogResult.No Then Exit Sub
        End If

        ' The export receives both the bridge data and the graphics object.
        CreaZip(ponte, grafica)
    End Sub

    Private Sub BtnInfoSim_Click(sender As Object, e As EventArgs) Handles BtnInfoSim.Click
        Dim msg As String = "Attenzione: la simulazione mostra la distribuzione dell'umidità relativa nel ponte termico" +
                            " considerando il solo effetto della diffusione del vapore nei materiali (non sono" +
                            " considerati fenomeni igroscopici inerziali e di risalita capillare)."
        MessageBox.Show(msg, "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub PicEstInt_Resize(sender As Object, e As EventArgs) Handles picEstInt.Resize
        ' Resize can fire before grafica is assigned, for example while the form is being built.
        ' The guard skips drawing until then.
        If grafica Is Nothing Then Exit Sub
        grafica.DisegnaPonteMat(picEstInt.Width, picEstInt.Height, 2)
        picEstInt.Image = grafica.img
    End Sub

    Private Sub GrdTempSup_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles GrdTempSup.CurrentCellDirtyStateChanged, GrdTempSup.CellContentClick
        ' CellValueChanged below depends on this commit; without it a checkbox click raises no
        ' event until the cell loses focus. Mono never marks a checkbox cell dirty, so the click
        ' on it commits too.
        If GrdTempSup.IsCurrentCellDirty OrElse GrdTempSup.IsCurrentCellInEditMode Then        'necessario x catturare il cambio stato del checkbox nella griglia
            GrdTempSup.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Header events (row -1) and every column except checkbox column 3 are ignored. The row index
    ''' is used directly as the bVisTsup index.
    ''' </summary>
    Private Sub GrdTempSup_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GrdTempSup.CellValueChanged
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex <> 3 Then Exit Sub
        ' CBool turns a missing cell value into False, so that series is hidden.
        bVisTsup(e.RowIndex) = CBool(GrdTempSup.Rows(e.RowIndex).Cells(3).Value)
        ponte.DisegnaTempSup(ChrTempSup, bVisTsup, aColors, ponte.TSupMin, ponte.TSupMax)
    End Sub

    ''' <summary>
    ''' Hit-tests on every mouse move. The text and colour go into form fields because the Draw
    ''' handler reads them later.
    ''' </summary>
    Private Sub Chr_MouseMove(sender As Object, e As MouseEventArgs) Handles ChrTempSup.MouseMove
        Dim _chr As Chart = CType(sender, Chart)
        Dim _result As HitTestResult = _chr.HitTest(e.X, e.Y)

        ' If the mouse is over a data point.
        If _result.ChartElementType = ChartElementType.DataPoint Then
            ' Set tooltip text for the data point:
            Dim _ser As Series = _result.Series
            Dim _dtp As DataPoint = _ser.Points(_result.PointIndex)
            Dim _xval As Double = _dtp.XValue
            Dim _yval As Double = _dtp.YValues(0)

            tooltipColor = _ser.Color
            ' Example: a point at 0.1234 m and 17.56 °C reads "Distanza: 0.123 m" and
            ' "Temperatura: 17.6 °C" on two lines.
            tooltipText = $"Distanza: {_xval.ToString("0.000")} m{vbCrLf}Temperatura: {_yval.ToString("0.0")} °C"

            ' Show ToolTip relative to the chart control
            TtpGrafico.Show(tooltipText, _chr, e.X + 15, e.Y + 15)
        Else
            ' Leaving the data points hides the tooltip.
            TtpGrafico.Hide(_chr)
        End If
    End Sub

    ''' <summary>
    ''' Centres the text inside a 5-pixel inset. Example: bounds 110×50 and text 80×30 give a 100×40
    ''' area at (5,5), so the text starts at left 15, top 10.
    ''' </summary>
    Private Sub TtpGrafico_Draw(sender As Object, e As DrawToolTipEventArgs) Handles TtpGrafico.Draw
        Dim _txt As SizeF
        Dim _txtRect As Rectangle
        Dim _txtLeft As Single
        Dim _txtTop As Single

        e.DrawBackground()

        ' Draw the text vertically and horizontally centered.
        _txtRect = New Rectangle(5, 5, e.Bounds.Width - 10, e.Bounds.Height - 10)

        _txt = e.Graphics.MeasureString(e.ToolTipText, e.Font)

        _txtLeft = (_txtRect.Left + ((_txtRect.Width - _txt.Width) / 2))
        _txtTop = (_txtRect.Top + ((_txtRect.Height - _txt.Height) / 2))

        e.Graphics.DrawString(tooltipText, e.Font, Brushes.Black, _txtLeft, _txtTop)
        ' A 5-pixel pen in the series colour frames the tip so it matches the hovered curve.
        ' DrawBorder then draws the standard border over it.
        Using _pen As New Pen(tooltipColor) With {.Width = 5}
            e.Graphics.DrawRectangle(_pen, New Rectangle(0, 0, e.Bounds.Width - 1, e.Bounds.Height - 1))
        End Using
        e.DrawBorder()
    End Sub

    Private Sub TtpGrafico_Popup(sender As Object, e As PopupEventArgs) Handles TtpGrafico.Popup
        ' Adds 10 pixels in each direction to make room for the 5-pixel inset used on every side
        ' in the Draw handler.
        e.ToolTipSize = New Size(e.ToolTipSize.Width + 10, e.ToolTipSize.Height + 10)
    End Sub

    Private Sub CboBiso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboBiso.SelectedIndexChanged
        ' SelectedIndex is zero-based and BposIso starts at 1, so item 0 stores 1. PsiLim is read
        ' only after BposIso is set.
        ponte.BposIso = CByte(CboBiso.SelectedIndex + 1)
        LblPsiLim.Text = ponte.PsiLim.ToString
    End Sub

End Class

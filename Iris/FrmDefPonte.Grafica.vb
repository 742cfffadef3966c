' Handles the editing form's interaction with a zoomed drawing of a grid of material cells:
' selecting cells with the mouse, showing tooltips, enabling context-menu items, and keeping the
' material being edited, the climate inputs and the description in sync with the controls. Every
' mouse position is divided by the zoom ratio Nzoom/Nzoom0, converted by grafica.CoordGrafToFis to
' physical coordinates, then turned by ponte.PuntoToInd into a {row, column} pair; a -1 in either
' entry stops the cell from being selected. The selection lives in grafica.SelMat as a list of
' two-element arrays. After each change the image is rebuilt in a fixed order: EvidGrd,
' DisegnaPonteMat, then EvidMat for each selected cell. MouseDown, MouseMove, Paint and MouseUp
' share pntStart, pntEnd and isSelecting to draw and apply a drag rectangle.
Imports it.zenvozo.base
Imports System.Drawing.Drawing2D


Partial Public Class FrmDefPonte
    Inherits System.Windows.Forms.Form

#Region "Variabili"

#End Region

#Region "Grafica"

    Private Sub PicGraf_MouseClick(ByVal sender As System.Object, ByVal e As MouseEventArgs) Handles PicGraf.MouseClick
        TipMat.SetToolTip(PicGraf, "")

        ' AutoScrollPosition reads back negative, so it is negated here; it is assigned back at
        ' the end so that focusing the picture box leaves the view where the user clicked.
        Dim offset As New Point(-PnlGraf.AutoScrollPosition.X, -PnlGraf.AutoScrollPosition.Y)
        ' Converts zoomed pixels to unzoomed image pixels, e.g. Nzoom0 = 1, Nzoom = 2, e.X = 300
        ' gives 150.
        Dim pmouse As New Point(CInt(Nzoom0 * e.X / Nzoom), CInt(Nzoom0 * e.Y / Nzoom))
        Dim pgraf#() = grafica.CoordGrafToFis(pmouse.X, pmouse.Y)

        Dim pi() As Integer = ponte.PuntoToInd(pgraf)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Ctrl+click toggles one valid cell in or out of the selection.
            If My.Computer.Keyboard.CtrlKeyDown AndAlso Not pi.Contains(-1) Then
                If grafica.SelMat.Any(Function(x) ArrEqual(x, pi)) Then
                    grafica.SelMat.RemoveAll(Function(x) ArrEqual(x, pi))
                Else
                    grafica.SelMat.Add(pi)
                End If
            ElseIf My.Computer.Keyboard.ShiftKeyDown Then
                ' Shift+click extends the selection to a rectangle from the corner of the current
                ' bounding box farthest from the click.
                If grafica.SelMat.Any AndAlso Not pi.Contains(-1) Then
                    Dim r1 = grafica.SelMat.Min(Function(x) x(0))
                    Dim r2 = grafica.SelMat.Max(Function(x) x(0))
                    Dim c1 = grafica.SelMat.Min(Function(x) x(1))
                    Dim c2 = grafica.SelMat.Max(Function(x) x(1))

                    ' Example: selected rows 2..6 and a click on row 3 gives 3 <= 4, so the anchor
                    ' is row 6 and rows 3..6 are kept; a click on row 5 anchors row 2, giving rows
                    ' 2..5. Columns follow the same rule.
                    Dim anchorCell = {If(pi(0) <= (r1 + r2) \ 2, r2, r1), If(pi(1) <= (c1 + c2) \ 2, c2, c1)}

                    Dim imin As Integer = Math.Min(anchorCell(0), pi(0))
                    Dim imax As Integer = Math.Max(anchorCell(0), pi(0))
                    Dim jmin As Integer = Math.Min(anchorCell(1), pi(1))
                    Dim jmax As Integer = Math.Max(anchorCell(1), pi(1))

                    ' Replaces the selection with every cell of the rectangle, row by row.
                    grafica.SelMat = Enumerable. _
                        Range(imin, imax - imin + 1). _
                        SelectMany(Function(r) Enumerable.Range(jmin, jmax - jmin + 1). _
                        Select(Function(c) {r, c})).ToList
                Else
                    If Not pi.Contains(-1) Then grafica.SelMat.Add(pi)
                End If
            Else
                ' A plain click replaces the selection with the clicked cell, or empties it if the
                ' click is outside the grid.
                grafica.SelMat.Clear()
                If Not pi.Contains(-1) Then grafica.SelMat.Add(pi)
            End If
        Else
            ' With any other button, a click on an already selected cell keeps the whole selection
            ' so the menu acts on it; otherwise only the clicked cell is selected.
            If Not grafica.SelMat.Any(Function(x) ArrEqual(x, pi)) Then
                grafica.SelMat.Clear()
                If Not pi.Contains(-1) Then grafica.SelMat.Add(pi)
            End If
        End If

        ' With nothing selected, the method returns before redrawing, showing the menu and
        ' restoring the scroll position.
        If Not grafica.SelMat.Any Then Return

        EvidGrd()
        grafica.DisegnaPonteMat(Wimg, Himg, 1, Nothing)
        For Each m In grafica.SelMat
            grafica.EvidMat(m(0), m(1))
        Next

        PicGraf.Image = grafica.img

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' With exactly one cell selected after a right click, that cell is pi, so the flags
            ' from VisMenu refer to it: flag(0) gates row actions, flag(1) column actions, and
            ' flag(2) is also required for split, colour and paste.
            If grafica.SelMat.Count = 1 Then
                Dim flag = ponte.VisMenu(pi(0), pi(1))
                MnuCopy.Enabled = True
                MnuSplitRow.Enabled = flag(2) AndAlso flag(0)
                MnuSplitCol.Enabled = flag(2) AndAlso flag(1)
                MnuSelectColor.Enabled = flag(2) AndAlso ponte.Mtrl(pi(0), pi(1)).Lambda > 0
                ' Paste needs a material in mtrl with positive conductivity.
                MnuPaste.Enabled = flag(2) AndAlso mtrl.Lambda > 0
                MnuDeleteRow.Enabled = flag(0)
                MnuDeleteCol.Enabled = flag(1)

            Else
                MnuCopy.Enabled = False
                MnuSplitRow.Enabled = False
                MnuSplitCol.Enabled = False
                ' For several cells, colour selection is disabled as soon as any one of them has
                ' category "ARI" or "INT".
                MnuSelectColor.Enabled = Not grafica.SelMat.Any(Function(m) ponte.Mtrl(m(0), m(1)).cat = "ARI" OrElse ponte.Mtrl(m(0), m(1)).cat = "INT")
                MnuPaste.Enabled = mtrl.Lambda > 0
                MnuDeleteRow.Enabled = True
                MnuDeleteCol.Enabled = True
            End If
            CtmMat.Show(PicGraf, e.X, e.Y)
        End If
        PicGraf.Focus()
        PnlGraf.AutoScrollPosition = offset
    End Sub

    Private Sub PicGraf_MouseDown(ByVal sender As System.Object, ByVal e As Windows.Forms.MouseEventArgs) Handles PicGraf.MouseDown
        ' Only the left button starts a drag rectangle; a simple click also sets start and end to
        ' the same point.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            pntStart = e.Location
            pntEnd = e.Location
            isSelecting = True
        End If
    End Sub

    Private Sub PicGraf_MouseMove(ByVal sender As System.Object, ByVal e As Windows.Forms.MouseEventArgs) Handles PicGraf.MouseMove
        ' Recomputes the cell under the pointer on every move to rebuild the tooltip text.
        Dim pmouse As New Point(CInt(Nzoom0 * e.X / Nzoom), CInt(Nzoom0 * e.Y / Nzoom))
        Dim pgraf#() = grafica.CoordGrafToFis(pmouse.X, pmouse.Y)
        Dim pi() As Integer = ponte.PuntoToInd(pgraf)
        Dim strTooltip = ""
        If pi(0) >= 0 And pi(1) >= 0 Then
            Dim mat = ponte.Mtrl(pi(0), pi(1))
            If mat.Lambda <> 0 Then
                ' A negative conductivity marks an environment or cavity rather than a material.
                ' NambCav values 0..4 are shown as "Ambiente 1..5", and larger ones as cavities
                ' counted from 1, e.g. n = 5 gives "Cavità 1".
                If mat.Lambda < 0 Then
                    Dim n = ponte.NambCav(mat.Lambda)
                    If n < 5 Then
                        strTooltip = $"Ambiente {n + 1}"
                    Else
                        strTooltip = $"Cavità {n - 4}"
                    End If
                Else
                    strTooltip = mat.Descr & vbCrLf
                    strTooltip &= $"Conduttività: {mat.Lambda.ToString("0.000")} W/mK{vbCrLf}"
                    strTooltip &= $"Fattore di resistenza al vapore: {mat.Mu.ToString}{vbCrLf}"
                    ' Thicknesses are shown only for inner cells, rows 1..N and columns 1..M. Row
                    ' i reads ParInf.materiali(i - 1) and column j reads SolDx.materiali(j - 1).
                    If pi(0) > 0 And pi(1) > 0 AndAlso pi(0) <= ponte.nodo.N And pi(1) <= ponte.nodo.M Then
                        strTooltip &= $"Spessore orizzontale: {ponte.ParInf.materiali(pi(0) - 1).Spess.ToString("0.000")} m{vbCrLf}"
                        strTooltip &= $"Spessore verticale: {ponte.SolDx.materiali(pi(1) - 1).Spess.ToString("0.000")} m"
                    End If
                End If
            End If

        End If
        TipMat.SetToolTip(PicGraf, strTooltip)

        If isSelecting Then
            pntEnd = e.Location
            ' Invalidating makes Paint draw the rectangle while the mouse is dragged.
            PicGraf.Invalidate()
        End If
    End Sub

    Private Sub PicGraf_MouseUp(ByVal sender As System.Object, ByVal e As Windows.Forms.MouseEventArgs) Handles PicGraf.MouseUp
        If Not isSelecting Then Return
        isSelecting = False

        ' The rectangle is built in zoomed pixels and then scaled to unzoomed image coordinates,
        ' the same way as a single click.
        Dim selRect As New Rectangle(Math.Min(pntStart.X, pntEnd.X), Math.Min(pntStart.Y, pntEnd.Y), Math.Abs(pntEnd.X - pntStart.X), Math.Abs(pntEnd.Y - pntStart.Y))
        selRect.X = CInt(Nzoom0 * selRect.X / Nzoom)
        selRect.Y = CInt(Nzoom0 * selRect.Y / Nzoom)
        selRect.Width = CInt(Nzoom0 * selRect.Width / Nzoom)
        selRect.Height = CInt(Nzoom0 * selRect.Height / Nzoom)

        ' A zero-width or zero-height rectangle, as from a plain click, leaves SelMat unchanged
        ' here and lets MouseClick decide the selection; the image is still redrawn.
        If selRect.Width > 0 And selRect.Height > 0 Then
            Dim pg1#() = grafica.CoordGrafToFis(selRect.Left, selRect.Top)
            Dim pg2#() = grafica.CoordGrafToFis(selRect.Right, selRect.Bottom)
            Dim p1() As Integer = ponte.PuntoToInd(pg1)
            Dim p2() As Integer = ponte.PuntoToInd(pg2)
            ' If either corner falls outside the grid, the drag clears the whole selection.
            If p1.Contains(-1) OrElse p2.Contains(-1) Then
                grafica.SelMat.Clear()
            Else

                Dim imin As Integer = Math.Min(p1(0), p2(0))
                Dim imax As Integer = Math.Max(p1(0), p2(0))
                Dim jmin As Integer = Math.Min(p1(1), p2(1))
                Dim jmax As Integer = Math.Max(p1(1), p2(1))

                Dim nuovi As List(Of Integer())

                nuovi = Enumerable. _
                    Range(imin, imax - imin + 1). _
                    SelectMany(Function(i) Enumerable.Range(jmin, jmax - jmin + 1). _
                    Select(Function(j) {i, j})).ToList

                If My.Computer.Keyboard.CtrlKeyDown Then
                    ' The Ctrl+drag test checks every cell of the rectangle except the last one,
                    ' (imax, jmax). If all of those are already selected, the whole rectangle is
                    ' deselected. For a 1x1 rectangle the test is over an empty list and is true.
                    Dim deselect = nuovi.Take(nuovi.Count - 1).All(Function(nuovo) grafica.SelMat.Any(Function(attuale) ArrEqual(nuovo, attuale)))
                    If deselect Then
                        grafica.SelMat.RemoveAll(Function(attuale) nuovi.Any(Function(nuovo) ArrEqual(nuovo, attuale)))
                    Else
                        ' Only cells not already present are added, so no duplicates enter SelMat.
                        grafica.SelMat.AddRange(nuovi.Where(Function(nuovo) Not grafica.SelMat.Any(Function(attuale) ArrEqual(nuovo, attuale))))
                    End If

                Else
                    grafica.SelMat.Clear()
                    grafica.SelMat.AddRange(nuovi)
                End If

            End If
        End If
        EvidGrd()
        grafica.DisegnaPonteMat(Wimg, Himg, 1, Nothing)
        For Each m In grafica.SelMat
            grafica.EvidMat(m(0), m(1))
        Next
        PicGraf.Image = grafica.img
        ' isSelecting is now False, so this repaint clears the drag rectangle.
        PicGraf.Invalidate()

    End Sub


    ''' <summary>
    ''' Draws directly in control pixels over the image, so no zoom scaling is applied.
    ''' </summary>
    Private Sub PicGraf_Paint(ByVal sender As System.Object, ByVal e As PaintEventArgs) Handles PicGraf.Paint
        If Not isSelecting Then Return

        Dim selRect As New Rectangle(
            Math.Min(pntStart.X, pntEnd.X),
            Math.Min(pntStart.Y, pntEnd.Y),
            Math.Abs(pntEnd.X - pntStart.X),
            Math.Abs(pntEnd.Y - pntStart.Y))

        ' Alpha 50 keeps the fill translucent so the cells stay visible underneath.
        Using br As New SolidBrush(Color.FromArgb(50, Color.LightSkyBlue))
            e.Graphics.FillRectangle(br, selRect)
        End Using

        Using pen As New Pen(Color.Blue)
            pen.DashStyle = DashStyle.Dash
            e.Graphics.DrawRectangle(pen, selRect)
        End Using
    End Sub


    Private Sub FrmDefPonte_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The picture box is kept 4 pixels smaller than the panel in each direction.
        PicGraf.Width = PnlGraf.Width - 4
        PicGraf.Height = PnlGraf.Height - 4
        PicGraf.Top = 0
        PicGraf.Left = 0

        ' Resizing resets the zoom to base level; the image size becomes panel size times Nzoom0,
        ' and zooming out is disabled.
        Nzoom = 1
        Wimg = PnlGraf.Width * Nzoom0
        Himg = PnlGraf.Height * Nzoom0

        BtnZoomMeno.Enabled = False

        ' Resize can fire before grafica exists, so redrawing is skipped until then.
        If grafica Is Nothing Then Return
        AggiornaPonte()
    End Sub

#End Region

#Region "Caratteristiche Mat"

    Private Sub Txt_KeyPress(ByVal sender As System.Object, ByVal e As Windows.Forms.KeyPressEventArgs) Handles TxtLambda.KeyPress, TxtMu.KeyPress, TxtTest.KeyPress, TxtURest.KeyPress
        ' Each typed character in the numeric boxes is replaced by whatever Reali returns for it.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtLambda_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLambda.KeyUp
        ' Runs on every key release. Val (ZenvozoUtil.Val) reads a comma or a point as the
        ' decimal separator; empty or non-numeric text gives 0.
        mtrl.Lambda = Val(TxtLambda.Text)
    End Sub

    Private Sub TxtDescrMat_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDescrMat.KeyUp
        mtrl.Descr = TxtDescrMat.Text
    End Sub

    Private Sub CboCatMat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCatMat.SelectedIndexChanged
        If CboCatMat.SelectedIndex < 0 Then Return
        ' The category code is the first three characters of the chosen item, and the colour is
        ' looked up from that code.
        mtrl.cat = CboCatMat.SelectedItem.ToString.Substring(0, 3)
        mtrl.Colore = Colore(mtrl.cat)
        ' Only the "CPT" category shows LblIsokorb, in red.
        If mtrl.cat = "CPT" Then
            LblIsokorb.ForeColor = Color.Red
            LblIsokorb.Visible = True
        Else
            LblIsokorb.Visible = False
        End If
    End Sub

    Private Sub TxtMu_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMu.KeyUp
        mtrl.Mu = Val(TxtMu.Text)
    End Sub

#End Region

#Region "Clima"
    Private Sub TxtTest_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTest.KeyUp
        ' Each keystroke immediately recomputes the interior conditions from the new outdoor
        ' temperature.
        ponte.cli.Test = Val(TxtTest.Text)
        ponte.DefCondInt()

    End Sub

    Private Sub TxtURest_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtURest.KeyUp
        ' The box holds a percentage and the value is stored as a fraction, e.g. 65 becomes 0.65.
        ponte.cli.UrEst = Val(TxtURest.Text) / 100
        ponte.DefCondInt()
    End Sub

    Private Sub CboMese_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboMese.SelectedIndexChanged
        If CboMese.SelectedIndex < 0 Then Return

        With ponte.cli
            ' Items 0..11 map to months 1..12. Item 12 gives 13, which uses the project
            ' temperature and the humidity of Mesi(1) converted from percent. Monthly humidity
            ' from CondInt is used as stored, without dividing by 100.
            .IndMese = CboMese.SelectedIndex + 1
            If .IndMese = 13 Then
                .Test = Prog.Clima.Tprog
                .UrEst = Prog.Clima.Mesi(1).Urel / 100
            Else
                .Test = Prog.CondInt.Te(.IndMese)
                .UrEst = Prog.CondInt.URe(.IndMese)
            End If
            ponte.DefCondInt()
            ScriviTemper()

        End With
    End Sub

    ''' <summary>
    ''' Copies the outdoor values into the text boxes, then fills each of the four environment tabs
    ''' from ponte.cli, finding controls by name pattern.
    ''' </summary>
    Private Sub ScriviTemper()
        With ponte.cli
            TxtTest.Text = .Test.ToString("0.0")
            TxtURest.Text = (.UrEst * 100).ToString("0.0")

            Dim bint As Integer
            Dim Ti As Double, ui As Double, btr As Double
            For j = 0 To 3

                bint = ponte.cli.Bint(j)
                ' Bint = -1 leaves that tab untouched.
                If bint = -1 Then Continue For

                Ti = .Temper(j)
                ui = .UR(j)
                btr = .Btr(j)

                For Each C As Control In TabAmb.TabPages(j).Controls
                    If C.Name Like "CboBint*" Then
                        If bint = -2 Then
                            DirectCast(C, ComboBox).SelectedIndex = 3
                        Else
                            ' Bint -2 selects item 3; any other value v selects item 2 - v, e.g. 0
                            ' gives 2 and 2 gives 0.
                            DirectCast(C, ComboBox).SelectedIndex = 2 - bint
                        End If
                    End If
                    ' Only environments of kind Locale show the Btr panel.
                    If bint = ClsAmb.BintLocali.Locale Then
                        If C.Name Like "PnlBtr*" Then ScriviBtr(DirectCast(C, Panel), ponte.cli.BambNrisc(j), btr)
                        .Btr(j) = btr
                    End If
                    If C.Name Like "PnlTUR*" Then ScriviTUR(DirectCast(C, Panel), Ti, ui)
                    .Temper(j) = Ti
                    .UR(j) = ui
                Next
            Next
        End With

        ' Cavity values are refreshed only when the bridge has cavities.
        If ponte.Cavita.Any Then AggiornaCavita()
    End Sub

    Private Sub ScriviTUR(ByRef pnl As Panel, ByVal Ti As Double, ByVal Ui As Double)
        For Each C As Control In pnl.Controls
            If C.Name Like "TxtT*" Then
                C.Text = Ti.ToString("0.0")
            ElseIf C.Name Like "TxtUr*" Then
                C.Text = (Ui * 100).ToString("0.0")
            End If
        Next
    End Sub

    Private Sub ScriviBtr(ByRef pnl As Panel, ByVal Bamb As Integer, ByVal btr As Double)
        For Each C As Control In pnl.Controls
            If C.Name Like "CboBtr*" Then
                ' Bamb is 1-based, while the combo index is 0-based.
                DirectCast(C, ComboBox).SelectedIndex = Bamb - 1
            ElseIf C.Name Like "TxtBtr*" Then
                C.Text = btr.ToString
            End If
        Next

    End Sub

#End Region

#Region "Descrizione Parete"
    Private Sub TxtDescrPonte_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDescrPonte.Validated
        Dim descr = TxtDescrPonte.Text

        If ponte.Cat = "SB" Then
            ' The list excludes the item at IDpon itself, so keeping its current name does not
            ' count as a duplicate.
            descr = GetUniqueName(Prog.Cassonetti.Take(IDpon).Concat(Prog.Cassonetti.Skip(IDpon + 1)).ToList, descr)
            ' The project tree node at the same index is renamed to match.
            FrmMainIris.TrvProg.Nodes(0).Nodes("ndComp").Nodes("ndCompSB").Nodes(IDpon).Text = descr
        Else
            descr = GetUniqueName(Prog.Ponti.Take(IDpon).Concat(Prog.Ponti.Skip(IDpon + 1)).ToList, descr)
            FrmMainIris.TrvProg.Nodes(0).Nodes("ndPonti").Nodes(IDpon).Text = descr
        End If
        TxtDescrPonte.Text = descr
        ponte.Descr = descr

    End Sub


#End Region

End Class

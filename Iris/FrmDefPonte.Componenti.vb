' Event handlers that let the user edit a bridge object held in ponte by attaching structures and
' a cassonetto taken from the project lists, renaming its parts, setting the flux orientation of
' mtrl and exporting a picture. Each insertion calls AddPonte before changing ponte and Aggiorna
' after it. The grid row, together with ponte.Cat, decides which part receives a structure in
' CellClick and which part is renamed in CellEndEdit, so the two Select blocks must stay in step.
Imports it.zenvozo.base

Partial Public Class FrmDefPonte
    Inherits System.Windows.Forms.Form

    Private Sub BtnSB_Click(sender As Object, e As EventArgs) Handles btnInserisci.Click
        ' The product is zero when either the area or the transmittance is zero, so one test
        ' covers both missing values.
        If ponte.Usb * ponte.AreaSb = 0 Then
            MessageBox.Show("Inserisci area e trasmittanza del cassonetto")
            Return
        End If
        If CboCass.SelectedIndex < 0 Then
            MessageBox.Show("Seleziona il cassonetto da inserire")
            Return
        End If
        ' AddPonte runs before SelCass, as in the grid handler, so it happens before the bridge is
        ' modified.
        AddPonte()
        ponte.SelCass(Prog.Cassonetti(CboCass.SelectedIndex).Clone)
        Aggiorna()
    End Sub
    Private Sub AggINA()
        ' Refreshes the resistance and equivalent lambda labels from mtrl; BtnINA stays disabled
        ' until lambda is positive.
        LblR.Text = mtrl.Res.ToString("0.00")
        LblLambdaEq.Text = mtrl.Lambda.ToString("0.000")
        BtnINA.Enabled = mtrl.Lambda > 0
    End Sub
    Private Sub GrdComp_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdComp.CellClick
        ' Only clicks in the first column of a data row act; the header row has index -1.
        If e.RowIndex < 0 OrElse e.ColumnIndex > 0 Then Return
        If IDcomp < 0 Then
            MessageBox.Show("Seleziona il componente da inserire")
            CboComp.Focus()
            Return
        End If
        AddPonte()
        Dim stt As ClsPareteIris
        Dim nt, IsVert As Byte
        ' When BtipoComp is 2, a window is wrapped in a new wall that holds a clone of only its
        ' first material and takes its description.
        If BtipoComp = 2 Then
            Dim frs As ClsFinestraIris = Prog.FinProg(IDcomp)
            stt = New ClsPareteIris With {
                .Descr = frs.Descr
            }
            stt.materiali.Add(frs.materiali(0).Clone)
        Else
            stt = Prog.ParProg(IDcomp).Clone
            ' Walls are cloned, and any material with category INA is switched to INI on the
            ' clone.
            For Each m In stt.materiali
                If m.cat = "INA" Then m.cat = "INI"
            Next
        End If
        nt = 0
        IsVert = 0
        ' Row and category give the flags for SelStrutt; for example row 0 with Cat "PP" gives
        ' IsVert 1 and nt 2, while row 3 always gives nt 2 and IsVert 0.
        Select Case e.RowIndex
            Case 0
                Select Case ponte.Cat
                    Case "R", "Ca", "Cb", "C", "W", "Wa", "Wc", "Wd", "B", "IF", "SF", "NF", "BW1", "BW2", "BW", "Bw"
                        nt = 1
                    Case "PP"
                        IsVert = 1
                        nt = 2
                    Case "SN", "SNr", "SNw", "RD"
                        IsVert = 1
                        nt = 0
                    Case Else
                        IsVert = 1
                        nt = 1
                End Select
            Case 1
                Select Case ponte.Cat
                    Case "T", "R", "Ca", "Cb", "C", "P", "S", "B", "IF", "SF", "NF", "BW1", "BW2", "Wb", "BW", "Bw"
                        IsVert = 1
                        nt = 2
                    Case "PP", "W", "Wa", "Wc", "Wd"
                        nt = 2
                    Case Else
                        nt = 1
                End Select
            Case 2
                Select Case ponte.Cat
                    Case "B", "IF", "SF", "NF", "BW1", "BW2", "BW", "Bw"
                        nt = 2
                    Case "T"
                        nt = 2
                    Case Else
                        IsVert = 1
                        nt = 2
                End Select
            Case 3
                nt = 2
        End Select
        ponte.SelStrutt(stt, IsVert, nt, 1)
        Aggiorna()
    End Sub
    Private Sub GrdComp_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdComp.CellEndEdit
        ' Only edits in column 1, the description column, are handled.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 1 Then Return
        Dim d As String = GrdComp.Rows(e.RowIndex).Cells(1).Value.ToString
        ' This mapping matches the one in GrdComp_CellClick; for categories SN, SNr, SNw and RD,
        ' row 0 names both SolDx and SolSx.
        Select Case e.RowIndex
            Case 0
                Select Case ponte.Cat
                    Case "R", "Ca", "Cb", "C", "W", "Wa", "Wc", "Wd", "B", "IF", "SF", "NF", "BW1", "BW2", "BW", "Bw"
                        ponte.ParInf.Descr = d
                    Case "PP"
                        ponte.SolDx.Descr = d
                    Case "SN", "SNr", "SNw", "RD"
                        ponte.SolDx.Descr = d
                        ponte.SolSx.Descr = d
                    Case Else
                        ponte.SolSx.Descr = d
                End Select
            Case 1
                Select Case ponte.Cat
                    Case "T", "R", "Ca", "Cb", "C", "P", "S", "B", "IF", "SF", "NF", "BW1", "BW2", "Wb", "BW", "Bw"
                        ponte.SolDx.Descr = d
                    Case "PP", "W", "Wa", "Wc", "Wd"
                        ponte.ParSup.Descr = d
                    Case Else
                        ponte.ParInf.Descr = d
                End Select
            Case 2
                Select Case ponte.Cat
                    Case "B", "IF", "SF", "NF", "BW1", "BW2", "BW", "Bw", "T"
                        ponte.ParSup.Descr = d
                    Case Else
                        ponte.SolDx.Descr = d
                End Select
            Case 3
                ponte.ParSup.Descr = d
        End Select
    End Sub
    Private Sub RbtFlux_CheckedChanged(sender As Object, e As EventArgs) Handles RbtFluxDisc.CheckedChanged, RbtFluxAsc.CheckedChanged, RbtFluxOr.CheckedChanged
        Dim rd As RadioButton = DirectCast(sender, RadioButton)
        ' Checking one button also raises this event for the button being unchecked, so only the
        ' checked one updates the orientation held in its Tag.
        If rd.Checked Then
            mtrl.Orient = CInt(rd.Tag)
            AggINA()
        End If
    End Sub
    Private Sub BtnRis_Click(sender As Object, e As EventArgs) Handles BtnRis.Click
        ' SB bridges are listed under ndComp/ndCompSB, others under ndPonti; IDpon picks the
        ' bridge node and its first child is selected.
        If ponte.Cat = "SB" Then
            FrmMainIris.TrvProg.SelectedNode = FrmMainIris.TrvProg.Nodes(0).Nodes("ndComp").Nodes("ndCompSB").Nodes(IDpon).Nodes(0)
        Else
            FrmMainIris.TrvProg.SelectedNode = FrmMainIris.TrvProg.Nodes(0).Nodes("ndPonti").Nodes(IDpon).Nodes(0)
        End If
    End Sub
    Private Sub CboCass_TextChanged(sender As Object, e As EventArgs) Handles CboCass.TextChanged
        ' Typed text also becomes the description, not just a list selection.
        ponte.DescrSb = CboCass.Text
    End Sub
    Private Sub BtnImg_Click(sender As Object, e As EventArgs) Handles BtnImg.Click
        ' The bridge is drawn at 200 by 200 with factor 4, then saved as a PNG on the desktop
        ' named after ponte.Descr.
        grafica.DisegnaPonteMat(200, 200, 4, Nothing)
        grafica.img.Save(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, ponte.Descr & ".png"), Imaging.ImageFormat.Png)
    End Sub
End Class

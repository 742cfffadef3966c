' Event handlers that copy what the user types or picks into the shared ponte model, its cli
' arrays, its Terreno and the current material mtrl, then call the recalculation and refresh
' routines that depend on those values. Text fields are parsed with Val, and most handlers follow
' the write with a refresh such as AggiornaPonte, AggiornaTerreno, AggINA, AggiornaU or
' AggiornaCavita. Groups of four controls share one handler and use each control's Tag as the
' index into ponte.cli arrays such as Bint, Btr, BambNrisc, Temper and UR. Material grids are
' reloaded through ZenvozoForm.CaricaMateriali using the azienda field and the filter text.
Imports it.zenvozo.base, it.zenvozo.base.ZenvozoUtil

Partial Public Class FrmDefPonte
    Inherits Form


    Private Sub TxtRse_KeyUp(sender As Object, e As EventArgs) Handles TxtRse.KeyUp
        AddPonte()
        ' AddPonte runs before the value is written and AggiornaPonte after it. Val is
        ' ZenvozoUtil.Val: "0,25" stores 0.25, empty text stores 0.
        ponte.Rse = Val(TxtRse.Text)
        AggiornaPonte()
    End Sub

    ''' <summary>
    ''' Follows the same AddPonte, write, AggiornaPonte order as TxtRse_KeyUp, here for RsiV; the
    ''' RsiOa and RsiOb handlers below do the same.
    ''' </summary>
    Private Sub TxtRsiV_KeyUp(sender As Object, e As EventArgs) Handles TxtRsiV.KeyUp
        AddPonte()
        ponte.RsiV = Val(TxtRsiV.Text)
        AggiornaPonte()
    End Sub

    Private Sub TxtRsiOa_KeyUp(sender As Object, e As EventArgs) Handles TxtRsiOa.KeyUp
        AddPonte()
        ponte.RsiOa = Val(TxtRsiOa.Text)
        AggiornaPonte()
    End Sub

    Private Sub TxtRsiOb_KeyUp(sender As Object, e As EventArgs) Handles TxtRsiOb.KeyUp
        AddPonte()
        ponte.RsiOb = Val(TxtRsiOb.Text)
        AggiornaPonte()
    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ' Reloads GrdMat on every change of the filter text, passing the current catMat, azienda
        ' and provDato.
        ZenvozoForm.CaricaMateriali(GrdMat, catMat, azienda, provDato, txtFiltro.Text, 0)
    End Sub

    Private Sub CboAziende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboAziende.SelectedIndexChanged
        ' A cleared selection gives -1 and a null SelectedItem, so the guard keeps ToString from
        ' failing and keeps azienda unchanged.
        If CboAziende.SelectedIndex < 0 Then Exit Sub
        azienda = CboAziende.SelectedItem.ToString
        ZenvozoForm.CaricaMateriali(GrdMat, catMat, azienda, provDato, txtFiltro.Text, 0)
    End Sub

    Private Sub GrdMat_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles GrdMat.CellFormatting
        ' Cambia i colori a seconda del valore di bDina
        If e.RowIndex < 0 Then Exit Sub
        ' CellFormatting runs for each cell that is drawn, so this block runs many times per row.
        Dim row As DataGridViewRow = GrdMat.Rows(e.RowIndex)
        ' Rows that are not bound to a DataRowView are left unformatted.
        Dim rowView As DataRowView = TryCast(row.DataBoundItem, DataRowView)
        If rowView Is Nothing Then Exit Sub
        Dim idMat As String = rowView.Row("ID").ToString()
        ' The row header shows the record's ID. It is written only when it differs, so repeated
        ' formatting calls do not keep reassigning it.
        If row.HeaderCell.Value Is Nothing OrElse row.HeaderCell.Value.ToString() <> idMat Then
            row.HeaderCell.Value = idMat
        End If
        ' Controlla se la colonna è quella che vogliamo formattare
        If GrdMat.Columns(e.ColumnIndex).Name = "colDina" Then
            ' Controlla se la colonna 'bDina' esiste nel DataTable
            If rowView.Row.Table.Columns.Contains("bDina") Then
                ' Converte il valore di bDina in byte
                Dim bDinaValue As Byte = Convert.ToByte(rowView.Row("bDina"))
                ' SetDinaVal returns a tuple: Item1 is the displayed value, Item2 the text colour
                ' and Item3 the font.
                Dim dinavals = ZenvozoRif.SetDinaVal(bDinaValue)
                e.Value = dinavals.Item1
                e.CellStyle.ForeColor = dinavals.Item2
                e.CellStyle.Font = dinavals.Item3
                ' Marks the value as already formatted, so the grid does not apply its own
                ' formatting to the replaced value.
                e.FormattingApplied = True
            End If
        End If

    End Sub

    Private Sub ChkBcondDef_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBcondDef.CheckedChanged
        ' Checking the box sets Bdefault to 1 and locks GrpEst. Unchecking sets Bdefault to 0 and
        ' unlocks GrpEst, but leaves the month as it was.
        If ChkBcondDef.Checked Then
            ponte.cli.Bdefault = 1
            ' The index is reset to -1 first, so SelectedIndexChanged still fires when IndMese80 -
            ' 1 is already selected. IndMese80 is 1-based: a value of 1 selects item 0.
            CboMese.SelectedIndex = -1
            CboMese.SelectedIndex = prog.CondInt.IndMese80 - 1
            GrpEst.Enabled = False
        Else
            ponte.cli.Bdefault = 0
            GrpEst.Enabled = True
        End If

    End Sub

    Private Sub CboTerreno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTerreno.SelectedIndexChanged
        Dim Terreno As ClsTerra
        If CboTerreno.SelectedIndex < 0 Then Exit Sub
        AddPonte()
        Terreno = ponte.Terreno
        ' TipoTerr is the 1-based list position. Lambda and Mu come from the item's valore and
        ' valore2. AggTerreno runs before AggiornaTerreno recalculates CalcLs and refreshes the
        ' labels.
        Terreno.TipoTerr = CboTerreno.SelectedIndex + 1
        Terreno.Terra.Lambda = CType(CboTerreno.SelectedItem, ClsCboItem).valore
        Terreno.Terra.Mu = CType(CboTerreno.SelectedItem, ClsCboItem).valore2
        ponte.AggTerreno()
        LblLambdaG.Text = Terreno.Terra.Lambda.ToString
        LblMuG.Text = Terreno.Terra.Mu.ToString
        AggiornaTerreno()
    End Sub

    Private Sub CboBint_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboBint0.SelectedIndexChanged, CboBint3.SelectedIndexChanged, CboBint2.SelectedIndexChanged, CboBint1.SelectedIndexChanged
        Dim cb As ComboBox = CType(sender, ComboBox)
        ' Index 3 stores -2. Other indexes store 2 - index: index 0 gives 2, index 1 gives 1 and
        ' index 2 gives 0. The Tag chooses which Bint entry is written.
        If cb.SelectedIndex = 3 Then
            ponte.cli.Bint(CType(cb.Tag, Integer)) = -2
        Else
            ponte.cli.Bint(cb.Tag) = 2 - cb.SelectedIndex
        End If

        ' The ponte model is recomputed in this order before the temperatures, the U display and
        ' the drawing are refreshed.
        ponte.DefCondInt()
        ponte.CalcLungh()
        CaricaTabTerra()
        ponte.DefRs()
        ScriviTemper()
        AggiornaU()
        grafica.DisegnaPonteMat(Wimg, Himg, 1, Nothing)
        PicGraf.Image = grafica.img
        ' Panels that share the combo's parent are toggled by name. PnlBtr* panels show only for
        ' index 1 (Bint = 1), and PnlTUR* panels hide only for index 3 (Bint = -2).
        For Each c As Control In cb.Parent.Controls
            If c.Name Like "PnlBtr*" Then
                c.Visible = cb.SelectedIndex = 1
            ElseIf c.Name Like "PnlTUR*" Then
                c.Visible = cb.SelectedIndex <> 3
            End If
        Next
    End Sub

    Private Sub TxtArea_KeyUp(sender As Object, e As EventArgs) Handles txtArea.KeyUp
        Dim terr As ClsTerra
        AddPonte()
        terr = ponte.Terreno
        ' Area is written before CalcLs, so the recalculated values include it.
        terr.Pavimento.Area = Val(txtArea.Text)
        terr.CalcLs()
        AggiornaPonte()
    End Sub

    Private Sub TxtPerimetro_KeyUp(sender As Object, e As EventArgs) Handles txtPerimetro.KeyUp
        Dim terr As ClsTerra
        AddPonte()
        terr = ponte.Terreno
        ' The perimeter is stored on the second entry of Muri before CalcLs runs.
        terr.Muri(1).P = Val(txtPerimetro.Text)
        terr.CalcLs()
        AggiornaPonte()
    End Sub

    Private Sub AggiornaTerreno()
        Dim Terreno As ClsTerra
        Terreno = ponte.Terreno
        ' CalcLs runs first, so every label below shows freshly computed values.
        Terreno.CalcLs()
        ' The depth boxes are rewritten from the model only when Bpianta is 0.
        If ponte.Bpianta = 0 Then
            Me.TxtZ.Text = Terreno.Muri(0).Z.ToString
            TxtZ1.Text = Terreno.Muri(1).Z.ToString
        End If

        ' B and the depths show two decimals, and the Ub values show three.
        LblB.Text = Terreno.B.ToString("0.00")
        LblD.Text = Terreno.Pavimento.D.ToString("0.00")
        LblUbf.Text = Terreno.Pavimento.Ub.ToString("0.000")
        LblDw.Text = Terreno.Muri(0).D.ToString("0.00")
        LblUbw.Text = Terreno.Muri(0).Ub.ToString("0.000")
        ' The second wall's labels change only when Terreno has more than one wall. With a single
        ' wall, they keep their earlier text.
        If Terreno.Muri.Count > 1 Then
            LblDw1.Text = Terreno.Muri(1).D.ToString("0.00")
            LblUbw1.Text = Terreno.Muri(1).Ub.ToString("0.000")
        End If
    End Sub

    Private Sub MnuCol_Click(sender As Object, e As EventArgs) Handles MnuSelectColor.Click
        SelectColor()
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        Undo()
    End Sub

    Private Sub BtnRedo_Click(sender As Object, e As EventArgs) Handles BtnRedo.Click
        Redo()
    End Sub

    Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles BtnInfoR.Click
        Dim txt As String = "Il calcolo tiene conto della geometria e degli angoli descritti nel nodo ed è condotto in assenza di mobili, tende o controsoffitti."
        txt &= vbCrLf & "Nel caso si voglia considerare l'effetto di questi fattori per le verifiche igrotermiche superficiali la norma UNI EN ISO 13788:2013 suggerisce di utilizzare un fattore di Rsi pari a 0.25 m²K/W."
        MessageBox.Show(txt, "?", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub TxtAmb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtT0.KeyPress, TxtUr0.KeyPress, TxtT1.KeyPress, TxtUr1.KeyPress, TxtT2.KeyPress, TxtUr2.KeyPress, TxtT3.KeyPress, TxtUr3.KeyPress
        ' The environment temperature and humidity boxes pass each typed character through Reali,
        ' and the box receives whatever Reali returns.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub BtnInfoMat_Click(sender As Object, e As EventArgs) Handles BtnInfoMat.Click
        Dim txt As String = "Dati editabili del materiale selezionato/creato."
        txt &= vbCrLf & "Per inserire il materiale nel nodo, seleziona il comando ""Inserisci materiale"" dal tasto destro del mouse."
        MessageBox.Show(txt, "?", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub BtnBtr_Click(sender As Object, e As EventArgs) Handles BtnInfoBtr1.Click, BtnInfoBtr3.Click, BtnInfoBtr0.Click, BtnInfoBtr2.Click
        Dim txt As String = "Il coefficiente btr è il fattore di temperatura indicato nella norma UNI/TS 11300-1 per ipotizzare la temperatura di un ambiente non riscaldato. Il coefficiente btr può assumere un valore tra 0 e 1, può essere richiamato da tendina per alcuni valori standard suggeriti dalla norma oppure può essere inserito dall'utente."
        txt &= vbCrLf & "La temperatura dell'ambiente è ricavata come:"
        ' The message's formula with θᵢ = 20, θₑ = 0 and btr = 0.4 gives 20 × 0.6 + 0 × 0.4 = 12.
        txt &= vbCr & "Temperatura = θᵢ × (1 - btr) + (θₑ × btr)"
        txt &= vbCr & "L'umidità relativa dell'ambiente è ricavata come media tra l'umidità esterna del mese critico e l'umidità interna (il valore suggerito può essere modificato dall'utente)."
        MessageBox.Show(txt, "?", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub CboBtr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboBtr1.SelectedIndexChanged, CboBtr0.SelectedIndexChanged, CboBtr2.SelectedIndexChanged, CboBtr3.SelectedIndexChanged
        Dim cb As ComboBox = CType(sender, ComboBox)
        ' BambNrisc stores the 1-based list position, and Btr stores the item's valore. Both are
        ' indexed by the combo's Tag.
        ponte.cli.BambNrisc(cb.Tag) = cb.SelectedIndex + 1
        ponte.cli.Btr(cb.Tag) = CType(cb.SelectedItem, ClsCboItem).valore
        ' Every TextBox in the combo's parent is overwritten with the chosen btr. No temperature
        ' or humidity is recalculated here.
        For Each txt As TextBox In cb.Parent.Controls.OfType(Of TextBox)
            txt.Text = ponte.cli.Btr(cb.Tag).ToString
        Next

    End Sub

    Private Sub TxtT_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtT3.KeyUp, TxtT2.KeyUp, TxtT1.KeyUp, TxtT0.KeyUp
        Dim txt As TextBox = CType(sender, TextBox)
        ' After the temperature is stored, DefRs and AggiornaU are rerun. Cavities linked to this
        ' entry then take the new value.
        ponte.cli.Temper(txt.Tag) = Val(txt.Text)
        ponte.DefRs()
        AggiornaU()
        For Each cvt As ClsCavita In ponte.Cavita
            ' Namb is 1-based, so Tag 0 matches cavities with Namb 1. AggiornaCavita runs once for
            ' each matching cavity.
            If cvt.Namb = CInt(txt.Tag) + 1 Then
                cvt.T = ponte.cli.Temper(cvt.Namb - 1)
                AggiornaCavita()
            End If
        Next
    End Sub

    Private Sub BtnC_Click(sender As Object, e As EventArgs) Handles btnInfoC.Click
        FrmInfoContro.ShowDialog()
    End Sub

    Private Sub TxtUr_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtUr3.KeyUp, TxtUr2.KeyUp, TxtUr1.KeyUp, TxtUr0.KeyUp
        Dim txt As TextBox = CType(sender, TextBox)
        ' Humidity is typed as a percentage and stored as a fraction: 65 becomes 0.65.
        ponte.cli.UR(txt.Tag) = Val(txt.Text) / 100
        For Each cvt As ClsCavita In ponte.Cavita
            If cvt.Namb = CInt(txt.Tag) + 1 Then
                ' Matching cavities take P from cli.Press at the same index. Unlike the
                ' temperature handler, DefRs and AggiornaU are not called here.
                cvt.P = ponte.cli.Press(cvt.Namb - 1)
                AggiornaCavita()
            End If
        Next
    End Sub

    Private Sub TxtBtr_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtBtr3.KeyUp, TxtBtr2.KeyUp, TxtBtr1.KeyUp, TxtBtr0.KeyUp
        Dim txt As TextBox = CType(sender, TextBox)
        ' Only 0 to 1 inclusive is accepted. Empty text gives 0, which is valid. Out-of-range
        ' input shows an error and leaves Btr unchanged.
        Dim b As Double = Val(txt.Text), bErr As Boolean = b < 0 Or b > 1
        If bErr Then
            MessageBox.Show("Errore: valore di btr non valido", "!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ponte.cli.Btr(txt.Tag) = Val(txt.Text)
            ' The search looks through the grandparent's controls for PnlClimaP* panels. Their
            ' TxtP* boxes get Temper with one decimal, and their TxtUrP* boxes get UR as a
            ' percentage, so 0.65 shows as 65.0.
            For Each c As Control In txt.Parent.Parent.Controls.OfType(Of Control).Where(Function(tc) tc.Name Like "PnlClimaP*")
                For Each t As TextBox In c.Controls.OfType(Of TextBox).Where(Function(tt) tt.Name Like "TxtP*")
                    t.Text = ponte.cli.Temper(txt.Tag).ToString("0.0")
                Next
                For Each t As TextBox In c.Controls.OfType(Of TextBox).Where(Function(tt) tt.Name Like "TxtUrP*")
                    t.Text = (100 * ponte.cli.UR(txt.Tag)).ToString("0.0")
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' This overload has no Handles clause, so no control event is wired to it here. It fills the
    ''' TxtT* and TxtUr* boxes in PnlClimaT* panels of the grandparent.
    ''' </summary>
    Private Sub TxtBtr_KeyUp(sender As Object, e As EventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        For Each c As Control In txt.Parent.Parent.Controls.OfType(Of Control).Where(Function(tc) tc.Name Like "PnlClimaT*")
            For Each t As TextBox In c.Controls.OfType(Of TextBox).Where(Function(tt) tt.Name Like "TxtT*")
                t.Text = ponte.cli.Temper(txt.Tag).ToString("0.0")
            Next
            For Each t As TextBox In c.Controls.OfType(Of TextBox).Where(Function(tt) tt.Name Like "TxtUr*")
                t.Text = (100 * ponte.cli.UR(txt.Tag)).ToString("0.0")
            Next
        Next
    End Sub

    Private Sub TxtBtr3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBtr3.KeyPress, TxtBtr1.KeyPress, TxtBtr0.KeyPress, TxtBtr2.KeyPress
        ' The btr boxes filter typed characters through Reali.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtW_KeyUp(sender As Object, e As EventArgs) Handles TxtUw.KeyUp, TxtSpessW.KeyUp
        Dim U As Double = Val(TxtUw.Text)
        mtrl.Spess = Val(TxtSpessW.Text)
        ' The layer's resistance is 1/U minus both surface resistances, and lambda is thickness
        ' over that resistance. For example, U = 2.0, Rse = 0.04, RsiV = 0.13 gives 0.5 - 0.17 =
        ' 0.33 m²K/W, and Spess = 0.066 gives lambda = 0.2. When U is 0 or negative, or that
        ' resistance is not positive, lambda keeps its previous value.
        If U > 0 AndAlso 1.0 / U - ponte.Rse - ponte.RsiV > 0 Then mtrl.Lambda = mtrl.Spess / (1.0 / U - ponte.Rse - ponte.RsiV)
        LblLambdaW.Text = mtrl.Lambda.ToString("0.000")
    End Sub

    Private Sub TxtMuWsup_KeyUp(sender As Object, e As EventArgs) Handles TxtMuW.KeyUp
        ' Mu is stored directly, and nothing is recalculated.
        mtrl.Mu = Val(TxtMuW.Text)
    End Sub

    Private Sub TxtZ_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtZ.KeyUp
        ' The text and caret position are saved because AggiornaTerreno rewrites TxtZ from
        ' Z.ToString when Bpianta is 0. For example, typing "1," would become "1" and move the
        ' caret. The user's text and caret are then restored.
        Dim zTxt As String = TxtZ.Text, zPos As Integer = TxtZ.SelectionStart
        ponte.Terreno.Muri(0).Z = Val(TxtZ.Text)
        Me.AggiornaTerreno()
        If TxtZ.Text <> zTxt Then
            TxtZ.Text = zTxt
            TxtZ.SelectionStart = zPos
        End If
    End Sub

    Private Sub ChkCass_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCass.CheckedChanged
        ' Convert.ToByte maps True to 1 and False to 0. The insert button and GrpCass are shown
        ' only while the box is checked.
        ponte.Bsb = Convert.ToByte(ChkCass.Checked)
        btnInserisci.Visible = ChkCass.Checked
        Me.GrpCass.Visible = ChkCass.Checked
    End Sub

    Private Sub TxtSpess_KeyUp(sender As Object, e As EventArgs) Handles TxtSpess.KeyUp
        ' Thickness is stored before AggINA, so the refresh uses it.
        mtrl.Spess = Val(TxtSpess.Text)
        AggINA()
    End Sub

    Private Sub TxtW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSpessW.KeyPress, TxtMuW.KeyPress, TxtUw.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub RbtB_CheckedChanged(sender As Object, e As EventArgs) Handles RbtB1.CheckedChanged, RbtB0.CheckedChanged, RbtB3.CheckedChanged, RbtB2.CheckedChanged
        Dim rdb As RadioButton = CType(sender, RadioButton), i As Integer = rdb.Tag
        ' CheckedChanged fires for both the button being cleared and the one being set. Only the
        ' newly checked button continues.
        If Not rdb.Checked Then Exit Sub
        PnlB.Visible = False
        ' Each preset clears B. Tag 0 sets 0.05 m and Orient 1, Tag 1 sets 0.05 m and Orient 0,
        ' and Tag 2 sets 0.25 m and Orient -1. Tag 3 keeps the current thickness and reads B from
        ' TxtB.
        mtrl.B = 0
        Select Case i
            Case 0
                mtrl.Spess = 0.05
                mtrl.Orient = 1
            Case 1
                mtrl.Spess = 0.05
                mtrl.Orient = 0
            Case 2
                mtrl.Spess = 0.25
                mtrl.Orient = -1
            Case 3
                PnlB.Visible = True
                ' When Bpianta is 1, the flow choice is forced to RbtFluxOr and its group is
                ' hidden.
                If ponte.Bpianta = 1 Then
                    RbtFluxOr.Checked = True
                    GrpFlusso.Visible = False
                Else
                    GrpFlusso.Visible = True
                End If
                mtrl.B = Val(TxtB.Text)
        End Select
        TxtSpess.Text = mtrl.Spess.ToString
        ' The button's Tag also selects the preview image in ImlINA, so the list needs an image
        ' for each Tag from 0 to 3.
        PicINA.Image = ImlINA.Images(i)
        AggINA()
    End Sub

    Private Sub TxtB_KeyUp(sender As Object, e As EventArgs) Handles TxtB.KeyUp
        mtrl.B = Val(TxtB.Text)
        AggINA()
    End Sub

    Private Sub TxtEpsEst_KeyUp(sender As Object, e As EventArgs) Handles TxtEpsEst.KeyUp
        mtrl.EpsEst = Val(TxtEpsEst.Text)
        AggINA()
    End Sub

    Private Sub TxtEpsInt_KeyUp(sender As Object, e As EventArgs) Handles TxtEpsInt.KeyUp
        mtrl.EpsInt = Val(TxtEpsInt.Text)
        AggINA()
    End Sub

    Private Sub BtnINA_Click(sender As Object, e As EventArgs) Handles BtnINA.Click
        mtrl.Descr = String.Format("Intercapedine non ventilata sp. {0} m", mtrl.Spess)
        ' The second dimension is appended only when B is positive. The lower emissivity is
        ' appended only when it is below 0.9: EpsEst 0.9 with EpsInt 0.1 adds " emiss. 0.1".
        ' Numbers are formatted in the current culture.
        If mtrl.B > 0 Then mtrl.Descr &= String.Format(" x {0} m", mtrl.B)
        If Math.Min(mtrl.EpsEst, mtrl.EpsInt) < 0.9 Then mtrl.Descr &= String.Format(" emiss. {0}", Math.Min(mtrl.EpsEst, mtrl.EpsInt))
        Me.ScriviMat(mtrl)
    End Sub

    Private Sub BtnCopiaSerr_Click(sender As Object, e As EventArgs) Handles BtnCopiaSerr.Click
        ' The material is written with category "SER" and the combo's text as its description.
        mtrl.cat = "SER"
        mtrl.Descr = CboSerr.Text
        ScriviMat(mtrl)
    End Sub

    Private Sub RbtComp_CheckedChanged(sender As Object, e As EventArgs) Handles RbtCompTrasp.CheckedChanged, RbtCompOpaVert.CheckedChanged, RbtCompOpaOrizz.CheckedChanged
        Dim rdb As RadioButton = CType(sender, RadioButton)
        If Not rdb.Checked Then Exit Sub
        CboComp.Items.Clear()
        IDcomp = -1
        ' Tag 2 lists the FinProg items. Tag 0 lists walls with Orient ≤ 0, and Tag 1 lists walls
        ' with Orient > 0. And binds tighter than Or, so each pair is tested together. IDcomp
        ' stays -1 until an item is picked.
        BtipoComp = CInt(rdb.Tag)
        If BtipoComp = 2 Then
            Dim fins As ClsFinestraIris
            For Each fins In prog.FinProg
                ' Each item stores its position in the source list, found by IndexOf, so a
                ' selection can later be resolved to the object.
                CboComp.Items.Add(New ClsCboItem(fins.Descr, prog.FinProg.IndexOf(fins)))
            Next
        Else
            Dim pareti As ClsPareteIris
            For Each pareti In prog.ParProg
                If BtipoComp = 0 And pareti.Orient <= 0 Or BtipoComp = 1 And pareti.Orient > 0 Then CboComp.Items.Add(New ClsCboItem(pareti.Descr, prog.ParProg.IndexOf(pareti)))
            Next
        End If

    End Sub

    Private Sub CboComp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboComp.SelectedIndexChanged
        If CboComp.SelectedIndex < 0 Then Exit Sub
        ' indice is a position in FinProg or ParProg, depending on BtipoComp.
        IDcomp = CType(CboComp.SelectedItem, ClsCboItem).indice
    End Sub

    Private Sub CboCass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCass.SelectedIndexChanged
        ' While bLoading is set, selection changes are ignored, so the values already in ponte are
        ' not overwritten.
        If bLoading Then Exit Sub
        Dim sb As ClsPonteSB
        If CboCass.SelectedIndex < 0 Then Exit Sub
        ' A clone of the project entry is read, and its description, Um and Area are copied into
        ' ponte.
        sb = prog.Cassonetti(CboCass.SelectedIndex).Clone
        LblUsb.Text = sb.Um.ToString("0.000")
        LblAreaSb.Text = sb.Area.ToString("0.000")
        ponte.DescrSb = sb.Descr
        ponte.Usb = sb.Um
        ponte.AreaSb = sb.Area
    End Sub

    Private Sub GrdCav_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdCav.CellEndEdit
        ' The header row and column 0 are skipped. Columns 1, 2 and 3 map to Rs, T and P of the
        ' cavity at the same row index, so rows follow the order of ponte.Cavita.
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        Dim cell As DataGridViewCell = GrdCav.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ZenvozoForm.ValCella(cell.Value, 0, -1, 0)
        Select Case e.ColumnIndex
            Case 1
                ponte.Cavita(e.RowIndex).Rs = Val(GrdCav.Rows(e.RowIndex).Cells(1).Value.ToString)
            Case 2
                ponte.Cavita(e.RowIndex).T = Val(GrdCav.Rows(e.RowIndex).Cells(2).Value.ToString)
            Case 3
                ponte.Cavita(e.RowIndex).P = Val(GrdCav.Rows(e.RowIndex).Cells(3).Value.ToString)
        End Select

    End Sub

    Private Sub CboSerr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSerr.SelectedIndexChanged
        Dim fin As ClsFinestraIris
        If CboSerr.SelectedIndex < 0 Then Exit Sub
        ' The combo's index is used directly as a FinProg position, so its items must be in
        ' FinProg order.
        fin = prog.FinProg(CboSerr.SelectedIndex)
        mtrl.Descr = fin.Descr
        ' Only mtrl.Descr is written here. The boxes are filled in code, which raises no KeyUp, so
        ' mtrl's thickness, lambda and Mu change only when the user types in those boxes.
        TxtUw.Text = fin.U.ToString("0.000")
        TxtSpessW.Text = fin.Spess.ToString("0.000")
        LblLambdaW.Text = fin.materiali(0).Lambda.ToString("0.000")
        TxtMuW.Text = fin.materiali(0).Mu.ToString("0.0")
    End Sub

    Private Sub TxtINA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtEpsInt.KeyPress, TxtEpsEst.KeyPress, TxtSpess.KeyPress, TxtB.KeyPress
        ' The cavity thickness, B and emissivity boxes filter typed characters through Reali.
        e.KeyChar = Reali(e.KeyChar)
    End Sub


End Class

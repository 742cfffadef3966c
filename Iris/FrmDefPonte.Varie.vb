' Event handlers for this form that copy edited values into the form's data. Temperature and
' humidity boxes refresh the matching cavity from `ponte.cli`. Deactivation may write `ponte` back
' into `Prog.Cassonetti(IDpon)`. The note button edits `ponte.Nota` in a popup.
Imports it.zenvozo.base
Partial Public Class FrmDefPonte
    Inherits System.Windows.Forms.Form

    Private Sub CboSerr_TextChanged(sender As Object, e As EventArgs) Handles CboSerr.TextChanged
        mtrl.Descr = CboSerr.Text
    End Sub

    ''' <summary>
    ''' Each box's `Tag` holds a zero-based index; the cavity whose `Namb` equals `Tag`+1 gets
    ''' `ponte.cli.Temper(Tag)`, so `Tag` "2" picks `Namb` 3 and `Temper(2)`. The value comes from
    ''' `cli`, not from the box's text.
    ''' </summary>
    Private Sub TxtT_KeyUp(sender As System.Object, e As System.EventArgs) Handles TxtT1.KeyUp, TxtT0.KeyUp, TxtT2.KeyUp, TxtT3.KeyUp
        Dim lTx As TextBox = sender
        For Each cv In ponte.Cavita
            If cv.Namb = CInt(lTx.Tag) + 1 Then
                cv.T = ponte.cli.Temper(cv.Namb - 1)
                AggiornaCavita()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same matching as the temperature handler, but fills `P` from `ponte.cli.Press`.
    ''' </summary>
    Private Sub TxtUr_KeyUp(sender As System.Object, e As System.EventArgs) Handles TxtUr1.KeyUp, TxtUr0.KeyUp, TxtUr2.KeyUp, TxtUr3.KeyUp
        Dim lTx As TextBox = sender
        For Each cv In ponte.Cavita
            If cv.Namb = CInt(lTx.Tag) + 1 Then
                cv.P = ponte.cli.Press(cv.Namb - 1)
                AggiornaCavita()
            End If
        Next
    End Sub

    Private Sub PicGraf_Click(sender As Object, e As EventArgs) Handles PicGraf.Click
    End Sub

    Private Sub FrmDefPonte_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Writes back only for category "SB", when the stored entry's `Bsb` is not 2 and `Equals`
        ' reports a difference.
        If ponte.Cat = "SB" AndAlso Prog.Cassonetti(IDpon).Bsb <> 2 AndAlso Not ponte.Equals(Prog.Cassonetti(IDpon)) Then Prog.Cassonetti(IDpon) = ponte
    End Sub

    ''' <summary>
    ''' Each click builds a new popup, which disposes itself after closing.
    ''' </summary>
    Private Sub BtnNota_Click(sender As Object, e As EventArgs) Handles btnNota.Click

        Dim dd As New ToolStripDropDown With {.Padding = Padding.Empty}

        Dim lbl As New ToolStripLabel("Aggiungi una nota per la relazione:") With {
            .Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold),
            .Margin = New Padding(5, 5, 5, 2)
        }

        Dim txtNota As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .BorderStyle = BorderStyle.FixedSingle, .Text = ponte.Nota, .BackColor = Color.LightYellow}
        Dim dHost As New ToolStripControlHost(txtNota) With {.Margin = New Padding(5, 0, 5, 5), .AutoSize = False, .Size = New System.Drawing.Size(280, 110)}

        dd.Items.Add(lbl)
        dd.Items.Add(dHost)

        ' The note is saved whenever the popup closes. Disposal of the popup and its font is
        ' queued with `BeginInvoke` so it runs after the `Closed` event has finished.
        AddHandler dd.Closed, Sub(s, ev)
                                  ponte.Nota = txtNota.Text
                                  Me.BeginInvoke(New MethodInvoker(Sub()
                                                                       Dim fnt As Font = lbl.Font
                                                                       dd.Dispose()
                                                                       fnt.Dispose()
                                                                   End Sub))
                              End Sub
        ' Puts the caret after any existing note so typing appends.
        AddHandler dd.Opened, Sub(s, ev)
                                  txtNota.Focus()
                                  txtNota.SelectionStart = txtNota.Text.Length
                              End Sub

        dd.Show(btnNota, New Point(0, btnNota.Height))

    End Sub


End Class

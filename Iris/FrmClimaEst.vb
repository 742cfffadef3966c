' Edits the climate settings held in Prog.Clima through combo boxes, text boxes and radio buttons.
' Choosing a province loads its municipalities and reference provinces. Choosing a municipality
' redisplays coordinates, and each change refreshes seasonal values read back from Prog.Clima. Two
' flags gate the handlers: bLoading blocks the climate-source radios until the first activation,
' and bSyncing stops handlers writing into Prog.Clima while Activated restores the saved
' selection.
Imports it.zenvozo.base

Public Class FrmClimaEst
    ''' <summary>
    ''' True until the first Activated event, so radio changes raised while the form is built do not
    ''' reach Prog.Clima.
    ''' </summary>
    Dim bLoading As Boolean = True
    ''' <summary>
    ''' Set only inside Activated. While it is true, selection handlers still refresh the display
    ''' but leave Sigla, ID and SiglaRif alone.
    ''' </summary>
    Dim bSyncing As Boolean = False

    Sub New()
        InitializeComponent()
        'Inizializza form e Controlli
        Inizializza(Me)
        'Caricamento combo comuni
        CaricaProv()
        'Caricamento fuso
        With CboFuso.Items
            .Clear()
            ' Adds 25 offsets from -12 to +12, so an item's index equals its offset plus 12. The
            ' format shows +3, -3 and 0.
            For n As Integer = -12 To 12
                .Add(n.ToString("+0;-0;0"))
            Next
        End With
    End Sub

    Private Sub CaricaProv()
        'Combo Provincia di appartenenza
        Dim ds As New DataTable
        'Carica la provincia
        Using z As New OleDbDataAdapter("SELECT ID, sigla, prov, (sigla & ' - ' & prov) AS testo FROM prov ORDER BY prov", Prog.Clima.ConnCli)
            z.Fill(ds)
        End Using
        ' The handler is detached during binding, so loading the list does not run the dependent
        ' loaders and no province starts selected.
        RemoveHandler cboProv.SelectedIndexChanged, AddressOf CboProv_SelectedIndexChanged
        With cboProv
            .DisplayMember = "testo"
            .ValueMember = "ID"
            .DataSource = ds
            .SelectedIndex = -1
        End With
        AddHandler cboProv.SelectedIndexChanged, AddressOf CboProv_SelectedIndexChanged
    End Sub

    Private Sub FrmClima_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        bLoading = False
        bSyncing = True
        With Prog.Clima
            'Deseleziona fonte dati
            grpClima.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = False)
            'Seleziona fonte clima attiva
            grpClima.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = CInt(x.Tag) = .IndNorma)

            'Distingue tra clima DPR e Norma, per evitare l'attivazione delle procedure di importazione
            If Not String.IsNullOrEmpty(.Sigla) Then
                ' FindString matches a prefix, and each display text starts with the province
                ' code. Selecting a province runs CboProv_SelectedIndexChanged, which reloads the
                ' municipalities and the reference provinces.
                cboProv.SelectedIndex = cboProv.FindString(.Sigla.Trim)
                cboComune.SelectedValue = .ID
                ' This must follow the province selection, because reloading cboProv2 selects its
                ' first row; bSyncing keeps that reload from replacing SiglaRif.
                cboProv2.SelectedIndex = cboProv2.FindString(.SiglaRif)
            End If
        End With
        bSyncing = False
    End Sub

    Private Sub CboProv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProv.SelectedIndexChanged
        ' No province selected, which PnlProv_VisibleChanged can also cause, empties both
        ' dependent combos.
        If cboProv.SelectedIndex < 0 Then
            cboComune.DataSource = Nothing
            cboProv2.DataSource = Nothing
            Exit Sub
        End If
        Dim view As DataRowView = cboProv.SelectedItem
        'Aggiorna la variabile di progetto
        If Not bSyncing Then Prog.Clima.Sigla = view("sigla").ToString
        ' Comune is reset only when the user changes the province while the combo has focus.
        ' Programmatic selections keep the saved name, so FindStringExact below can find it.
        If cboProv.Focused Then Prog.Clima.Comune = StrConv(Prog.Clima.Prov, VbStrConv.ProperCase)
        'Carica combo comune di appartenenza
        Dim ds As New DataTable
        Dim sSql As String = "SELECT ID, comune FROM comuni WHERE sigla=@sigla ORDER BY comune"
        Using a As New OleDbDataAdapter(sSql, Prog.Clima.ConnCli)
            a.SelectCommand.Parameters.AddWithValue("@sigla", Prog.Clima.Sigla)
            a.Fill(ds)
        End Using
        RemoveHandler cboComune.SelectedIndexChanged, AddressOf CboComune_SelectedIndexChanged
        With cboComune
            .DisplayMember = "comune"
            .ValueMember = "ID"
            .DataSource = ds
            ' Binding selects the first row: cleared so that preselecting it raises the event too.
            .SelectedIndex = -1
            AddHandler .SelectedIndexChanged, AddressOf CboComune_SelectedIndexChanged
            ' FindStringExact returns -1 when the name is absent, which leaves nothing selected
            ' and raises no event.
            .SelectedIndex = .FindStringExact(Prog.Clima.Comune)
        End With

        'Carica combo provincia di riferimento
        Dim dt As New DataTable
        Dim qry As String = "SELECT P.sigla, P.prov, (P.sigla & ' - ' & P.prov) AS testo FROM prov P INNER JOIN confProv C ON P.sigla=C.siglaConf WHERE C.sigla=@sigla ORDER BY P.sigla"
        Using a As New OleDbDataAdapter(qry, Prog.Clima.ConnCli)
            a.SelectCommand.Parameters.AddWithValue("@sigla", Prog.Clima.Sigla)
            a.Fill(dt)
        End Using
        Dim riga As DataRowView = cboProv.SelectedItem
        Dim row As DataRow = dt.NewRow
        row.Item("sigla") = riga.Item("sigla")
        row.Item("prov") = riga.Item("prov")
        row.Item("testo") = riga.Item("testo")
        ' The chosen province itself goes at row 0. Binding selects that row, so SiglaRif defaults
        ' to the province's own code unless bSyncing is set.
        dt.Rows.InsertAt(row, 0)
        With cboProv2
            .DisplayMember = "testo"
            .DataSource = dt
        End With
    End Sub

    Private Sub CboProv2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProv2.SelectedIndexChanged
        If cboProv2.SelectedIndex < 0 Then Exit Sub
        Dim view As DataRowView = cboProv2.SelectedItem
        'Salvataggio sigla provincia di riferimento
        If Not bSyncing Then Prog.Clima.SiglaRif = view("testo").ToString.Substring(0, 2).Trim
        Call ScriviDatiStag()
    End Sub

    Public Sub CboComune_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboComune.SelectedIndexChanged
        If cboComune.SelectedIndex < 0 Then Exit Sub
        'Aggiorna la variabile di progetto
        If Not bSyncing Then Prog.Clima.ID = cboComune.SelectedValue
        Call ScriviCoord()
        Call ScriviDatiStag()
    End Sub

    Private Sub TxtAlt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAlt.KeyPress
        ' Only letters and punctuation are rejected. '.', ',' and '-' count as punctuation in
        ' .NET, so they are rejected too.
        If Char.IsLetter(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Then
            e.KeyChar = ""
            Beep()
        End If
    End Sub

    Private Sub TxtAlt_KeyUp(sender As Object, e As EventArgs) Handles txtAlt.KeyUp
        ' Runs on every key release, so Alt and the seasonal labels follow each keystroke.
        Prog.Clima.Alt = ZenvozoUtil.Val(txtAlt.Text)
        Call ScriviDatiStag()
    End Sub

    Private Sub CboFuso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboFuso.SelectedIndexChanged
        ' Inverse of the mapping in ScriviCoord: index 13 gives +1.
        Prog.Clima.FusoOrario = CboFuso.SelectedIndex - 12
    End Sub

    ''' <summary>
    ''' The label handlers form a cascade: new GG text refreshes the zone, and a zone change
    ''' refreshes Drisc and TmeR. TextChanged fires only when the text differs, so an unchanged
    ''' value stops the chain.
    ''' </summary>
    Private Sub LblGG_TextChanged(sender As Object, e As EventArgs) Handles lblGG.TextChanged
        lblZona.Text = Prog.Clima.ZC
    End Sub

    Private Sub LblZona_TextChanged(sender As Object, e As EventArgs) Handles lblZona.TextChanged
        lblDrisc.Text = Prog.Clima.Drisc.ToString
        lblTmeR.Text = Prog.Clima.TmeRisc.ToString("0.0")
    End Sub

    Private Sub TxtCoordMin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLongPr.KeyPress, txtLatPr.KeyPress, TxtLongSec.KeyPress, TxtLatSec.KeyPress
        ' Minutes and seconds fields pass through Interi, degree fields through Reali.
        e.KeyChar = Interi(e.KeyChar)
    End Sub
    Private Sub TxtCoordGr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLongGr.KeyPress, txtLatGr.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub
    Private Sub TxtLatGr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLatGr.KeyUp
        If txtLatGr.Text = "" Then
            Prog.Clima.LatGr = 0
        Else
            Prog.Clima.LatGr = ZenvozoUtil.Val(txtLatGr.Text)
            ' Fix drops the fraction, so 45.6 compares as 45. When the whole degrees change,
            ' minutes and seconds are reset.
            If Fix(Prog.Clima.Lat) <> Prog.Clima.LatGr Then
                ' Only minutes and seconds are reset; the typed degree stays. Setting Text from
                ' code raises no KeyUp, so the cleared boxes write nothing back.
                Prog.Clima.LatMin = 0
                Prog.Clima.LatSec = 0
                txtLatPr.Text = ""
                TxtLatSec.Text = ""
            End If
        End If
    End Sub
    Private Sub TxtLatPr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLatPr.KeyUp
        If txtLatPr.Text = "" Then
            Prog.Clima.LatMin = 0
        Else
            Prog.Clima.LatMin = CInt(txtLatPr.Text)
        End If
    End Sub
    Private Sub TxtLatSec_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtLatSec.KeyUp
        If TxtLatSec.Text = "" Then
            Prog.Clima.LatSec = 0
        Else
            Prog.Clima.LatSec = CInt(TxtLatSec.Text)
        End If
    End Sub
    Private Sub TxtLongGr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLongGr.KeyUp
        If txtLongGr.Text = "" Then
            Prog.Clima.LongGr = 0
        Else
            Prog.Clima.LongGr = ZenvozoUtil.Val(txtLongGr.Text)
            ' Same rule as latitude: a change in whole degrees clears minutes and seconds.
            If Fix(Prog.Clima.Longitudine) <> Prog.Clima.LongGr Then
                Prog.Clima.LongMin = 0
                Prog.Clima.LongSec = 0
                txtLongPr.Text = ""
                TxtLongSec.Text = ""
            End If
        End If
    End Sub
    Private Sub TxtLongPr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLongPr.KeyUp
        If txtLongPr.Text = "" Then
            Prog.Clima.LongMin = 0
        Else
            Prog.Clima.LongMin = txtLongPr.Text
        End If
    End Sub
    Private Sub TxtLongSec_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtLongSec.KeyUp
        If TxtLongSec.Text = "" Then
            Prog.Clima.LongSec = 0
        Else
            Prog.Clima.LongSec = TxtLongSec.Text
        End If
    End Sub

    Private Sub ScriviCoord()
        'Scrive coordinate geografiche
        With Prog.Clima
            txtLatGr.Text = .LatGr.ToString
            txtLatPr.Text = .LatMin.ToString
            TxtLatSec.Text = .LatSec.ToString
            txtLongGr.Text = .LongGr.ToString
            txtLongPr.Text = .LongMin.ToString
            TxtLongSec.Text = .LongSec.ToString
            ' Raises CboFuso_SelectedIndexChanged, which writes the same offset back; offset -1
            ' selects index 11.
            CboFuso.SelectedIndex = .FusoOrario + 12
            txtAlt.Text = .Alt.ToString
            lblIstat.Text = .Istat
            LblCodCat.Text = .CodCat
        End With
    End Sub

    Private Sub ScriviDatiStag()
        'Scrive dati stagione di riscaldamento o raffrescamento
        With Prog.Clima
            ' Writing lblGG starts the label cascade. lblTmeR is also set directly, so it
            ' refreshes even when the GG text is unchanged.
            lblGG.Text = .GG.ToString("0")
            lblTprog.Text = .Tprog.ToString("0.0")
            lblIms.Text = .Ims.ToString("0.0")
            lblTme.Text = .Tme.ToString("0.0")
            lblTmeR.Text = .TmeRisc.ToString("0.0")
            lblVento.Text = .VventM.ToString("0.0")
        End With
    End Sub

    Private Sub RbtNorma_CheckedChanged(sender As Object, e As EventArgs) Handles rbtNorma94.CheckedChanged, rbtNorma16.CheckedChanged
        Dim item As RadioButton = sender
        ' Ignored before the first activation. Only the newly checked radio acts, not the one
        ' being unchecked.
        If Not bLoading AndAlso item.Checked Then
            'Aggiorna clima di riferimeto attivo 
            Prog.Clima.IndNorma = CByte(item.Tag)
            ' Showing pnlProv can raise PnlProv_VisibleChanged, which clears the province when no
            ' code is saved.
            pnlProv.Visible = True
            PnlLoc.Visible = False
            UcClima1.grdIrr.ReadOnly = True
            pnlNorma.Visible = True

            ' Clearing first lets the following check raise RbtGG_CheckedChanged, so IndGG and the
            ' labels refresh even when the same radio is checked again.
            grpGG.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = False)
            If Prog.Clima.IndNorma = 1 Then
                grpGG.Visible = True
                grpGG.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = CInt(x.Tag) = Prog.Clima.IndGG)
            Else
                grpGG.Visible = False
                ' Except for source 1, the degree-day choice is fixed to rbtGGdpr, whose Tag then
                ' becomes IndGG.
                rbtGGdpr.Checked = True
            End If
            ScriviCoord()
        End If
    End Sub

    Private Sub RbtGG_CheckedChanged(sender As Object, e As EventArgs) Handles rbtGGdpr.CheckedChanged, rbtGGnorma.CheckedChanged

        Dim item As RadioButton = sender
        ' Unchecking also raises the event; only the radio being checked updates IndGG.
        If item.Checked Then
            'valori di progetto GG
            Prog.Clima.IndGG = CByte(item.Tag)
            lblGG.Text = Prog.Clima.GG.ToString("0")

            ScriviDatiStag()
        End If
    End Sub

    Private Sub PnlProv_VisibleChanged(sender As Object, e As EventArgs) Handles pnlProv.VisibleChanged
        ' Deselecting runs CboProv_SelectedIndexChanged, which empties the dependent combos.
        If pnlProv.Visible AndAlso String.IsNullOrEmpty(Prog.Clima.Sigla) Then cboProv.SelectedIndex = -1
    End Sub
End Class

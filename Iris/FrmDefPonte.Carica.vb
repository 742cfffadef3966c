' Loads a thermal bridge (ponte) into this editor form, keeps an undo/redo history of it, and
' redraws it after each change. The constructor fills the fixed grids and combo boxes from the
' databases. Load then finds the bridge's index and calls Carica, which fills the climate,
' resistance, component and ground controls and ends in Aggiorna. Aggiorna rebuilds the thickness
' grids and calls AggiornaPonte, which recalculates the bridge and repaints PicGraf. Thickness
' edits call AddPonte before changing ponte. Undo and Redo replace ponte with clones from the
' ponti list, positioned by IDvers.
Imports System.Data.SqlClient
Imports System.Math
Imports it.zenvozo.base
Partial Public Class FrmDefPonte
    Inherits System.Windows.Forms.Form

    Dim bLoading As Boolean = False
    ''' <summary>
    ''' Undo history of bridge states, indexed by IDvers; Carica empties it whenever the form is
    ''' reloaded.
    ''' </summary>
    Dim ponti As New List(Of ClsPonte)
    Dim azienda As String = ""
    Dim IDscenario As String
    Dim Nzoom As Integer = 1
    ''' <summary>
    ''' Multiplier applied to the panel size when the constructor sets Wimg and Himg, so the drawing
    ''' is made at twice the visible panel area.
    ''' </summary>
    Dim Nzoom0 As Integer = 2
    Dim IDcomp As Integer = -1
    Dim isSelecting As Boolean = False

    Private Sub GrdMat_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdMat.CellClick
        ' A click on the column header row gives RowIndex -1 and must not select a material.
        If e.RowIndex < 0 Then Exit Sub
        IDmat = grdmat.Rows(e.RowIndex).HeaderCell.Value
        mtrl.cat = catMat
        ' Materials of the user or of a company are read from the connUte database, with azienda
        ' set to the chosen company or to "UTE". Every other source is read from conn, filtered by
        ' provDato and catMat. bUte records which of the two databases was used.
        If provDato = "ute" Or provDato = "azienda" Then 'aggiunta perchè ute non aveva il filtro
            If provDato = "azienda" Then
                mtrl.azienda = azienda
            Else
                mtrl.azienda = "UTE"
            End If
            mtrl.Apri(ZenvozoIO.connUte, "materiali", IDmat, 0, 0)
            mtrl.ID = IDmat
            ' A material with zero conductivity is rejected here, before bUte, the colour and the
            ' form fields are set for it.
            If mtrl.Lambda = 0 Then
                MessageBox.Show("Seleziona un materiale con conduttività maggiore di zero", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            mtrl.bUte = 1
        Else
            mtrl.Apri(ZenvozoIO.conn, "materiali", IDmat, 0, 0, provDato, catMat)
            mtrl.ID = IDmat
            mtrl.bUte = 0
        End If
        mtrl.Colore = ZenvozoGraf.Colore(mtrl.cat)
        ScriviMat(mtrl)
    End Sub
    Private Sub ScriviMat(ByVal mt As ClsMateriale)
        With mt
            ' Colore is saved before cboCatMat is changed and reassigned afterwards, so the
            ' material keeps the colour it had on entry.
            Dim col As Color = .Colore

            Me.cboCatMat.SelectedIndex = -1
            ' The category combo lists "cat - descr" strings, so the match is made on the prefix.
            ' The combo is left with no selection when cat is empty or nothing matches.
            If .cat <> "" Then
                For Each o As Object In cboCatMat.Items
                    If o.ToString.StartsWith(.cat) Then
                        cboCatMat.SelectedIndex = cboCatMat.FindString(.cat)
                        Exit For
                    End If
                Next
            End If
            .Colore = col
            txtDescrMat.Text = .Descr
            txtLambda.Text = .Lambda.ToString("0.000")
            txtMu.Text = .Mu.ToString()
        End With
        PicGraf.Focus()
    End Sub

    Private Sub FrmDefPonte_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' FindIndex returns -1 for the list that does not contain the bridge, so the product's
        ' absolute value is the index in the other list. For example, index 3 in Ponti and -1 in
        ' Cassonetti gives Abs(-3) = 3.
        IDpon = Abs(Prog.Ponti.FindIndex(Function(p) p.Descr = ponte.Descr AndAlso p.GetType = ponte.GetType) * Prog.Cassonetti.ToList.FindIndex(Function(p) p.Descr = ponte.Descr AndAlso p.GetType = ponte.GetType))
        ZenvozoForm.EnableDoubleBuffered(grdmat)
        ScriviMat(mtrl)
        Carica()
        ' The results button is shown only when the bridge already has a positive internal or
        ' external flow.
        BtnRis.Visible = (ponte.FlussoEst + ponte.FlussoInt > 0)
        BtnImg.Visible = False
        Dim c As Control = Me.ActiveControl
    End Sub

    Private Sub FrmDefPonte_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PicGraf.Focus()
    End Sub
    Private Sub Carica()
        ' Loading a bridge starts a fresh history, so undo cannot go back to a bridge that was
        ' loaded earlier.
        ponti.Clear()
        IDvers = 0
        BtnUndo.Enabled = False
        BtnRedo.Enabled = False

        AssociaPonteGraf(ponte, grafica)
        ' The box-shutter option applies only to a bridge whose lower element has a length and
        ' whose Bpianta is not 1.
        If ponte.ParInf.Lungh = 0 Or ponte.Bpianta = 1 Then ' non ponte a muro
            chkCass.Checked = False
            ChkCass.Visible = False
        Else
            ChkCass.Visible = True
            If Prog.Cassonetti.Any = False Then ' Non esiste alcun cassonetto nel prog
                Me.cboCass.Visible = False
            Else 'ci sono cassonetti nel progetto
                cboCass.Items.Clear()
                For Each c In Prog.Cassonetti
                    cboCass.Items.Add(c.Descr)
                Next
                cboCass.Visible = True
            End If
        End If
        TxtDescrPonte.Text = ponte.Descr
        If ponte.Bsb >= 1 Then
            CaricaSB()
        Else
            ChkCass.Checked = False
        End If
        ' DefCondInt runs before the conditions are shown, and DefRs runs before the components
        ' are loaded, so each set of controls reads values that have just been defined.
        ponte.DefCondInt()
        CaricaCondCont()
        ponte.DefRs()
        CaricaU()
        caricaSerr()

        ' Zoom goes back to 1, so only zooming in is enabled. The picture is sized to the panel
        ' less 4 pixels and the scroll position is centred.
        Nzoom = 1
        BtnZoomMeno.Enabled = False
        BtnZoomPiu.Enabled = True
        PicGraf.Width = PnlGraf.Width - 4
        PicGraf.Height = PnlGraf.Height - 4
        PnlGraf.AutoScrollPosition = New Point((PicGraf.Width - PnlGraf.Width) / 2, (PicGraf.Height - PnlGraf.Height) / 2)
        PicGraf.Top = 0
        PicGraf.Left = 0
        Aggiorna()
        CaricaTabTerra()
    End Sub

    Private Sub Undo()
        ' When IDvers is one past the last entry, the current state has not yet been saved. It is
        ' added first so that Redo can return to it. Example: with [s0, s1] and IDvers = 2, Undo
        ' stores s2, moves to IDvers = 1 and loads s1.
        If IDvers = ponti.Count Then ponti.Add(ponte.Clone)
        If IDvers > 0 Then
            IDvers -= 1
            ' Works on a clone of the stored entry, not on the entry itself. Bridges of category
            ' SB are not written back into Prog.Ponti.
            ponte = ponti(IDvers).Clone
            If ponte.Cat <> "SB" Then Prog.Ponti(IDpon) = ponte
            AssociaPonteGraf(ponte, grafica)
            Aggiorna()
            BtnUndo.Enabled = IDvers > 0
            BtnRedo.Enabled = True
        End If
    End Sub
    Private Sub Redo()
        ' Moves forward only while a later entry exists. Redo is disabled again on reaching the
        ' last entry.
        If IDvers < ponti.Count - 1 Then
            IDvers += 1
            ponte = ponti(IDvers).Clone
            If ponte.Cat <> "SB" Then Prog.Ponti(IDpon) = ponte
            AssociaPonteGraf(ponte, grafica)
            Aggiorna()
            BtnUndo.Enabled = True
            BtnRedo.Enabled = IDvers < ponti.Count - 1
        End If
    End Sub

    Private Sub AddPonte()
        ' A new edit after some undos discards every entry after IDvers, so the redo branch is
        ' lost.
        If IDvers < ponti.Count - 1 Then
            ponti.RemoveRange(IDvers + 1, ponti.Count - IDvers - 1)
        End If
        ponti.Add(ponte.Clone)
        ' IDvers points one past the last entry, which tells Undo that the state after this edit
        ' is not yet stored.
        IDvers = ponti.Count
        BtnUndo.Enabled = True
        BtnRedo.Enabled = False
    End Sub

    Private Sub CaricaSerr()
        Me.cboSerr.Items.Clear()
        For Each s As ClsFinestraIris In Prog.FinProg
            cboSerr.Items.Add(s.Descr)
        Next
    End Sub
    Private Sub CaricaSB()
        ' bLoading stays True only while the check box and combo are filled from ponte.
        bLoading = True
        ChkCass.Checked = True
        cboCass.Text = ponte.DescrSb
        LblAreaSb.Text = ponte.AreaSb.ToString("0.000")
        LblUsb.Text = ponte.Usb.ToString("0.000")
        bLoading = False
    End Sub
    Private Sub CaricaTabTerra()
        Dim bT As Boolean = False
        ' Bint(i) = -2 on any of the four environments means ground is involved, and only then is
        ' the ground tab shown.
        For i As Integer = 0 To 3
            If ponte.cli.Bint(i) = -2 Then
                bT = True : Exit For
            End If
        Next
        Dim t As TabPage = TbpTerra
        If bT Then 'terreno presente
            If Not TabPonte.TabPages.Contains(t) Then TabPonte.TabPages.Add(t)
            CaricaTerra()
        Else 'Terreno assente
            If TabPonte.TabPages.Contains(t) Then
                ' Any error raised while removing the ground tab is swallowed.
                Try
                    TabPonte.TabPages.Remove(t)
                Catch ex As Exception

                End Try
            End If

        End If
    End Sub


    Private Sub CaricaTerra()
        Dim terr As ClsTerra = ponte.Terreno
        ' TipoTerr is 1-based, so type 2 selects index 1. Values of 4 or more leave the combo as
        ' it was.
        If terr.TipoTerr < 4 Then
            cboTerreno.SelectedIndex = terr.TipoTerr - 1
        End If
        ' With Bpianta = 1 only the wall against the ground is shown, with an editable depth.
        ' Otherwise the floor and wall groups depend on BB and on the Z of each wall, and both
        ' depth boxes are read-only.
        If ponte.Bpianta = 1 Then
            GrpPav.Visible = False
            GrpMuro0.Visible = True
            grpMuro0.Text = "Parete tra ambiente riscaldato e terreno"
            GrpMuro1.Visible = False
            PnlMuro0.Visible = True
            txtZ.Text = terr.Muri(0).Z.ToString
        Else
            grpPav.Visible = terr.BB = 1
            If terr.Muri(0).Z > 0 Then
                GrpMuro0.Visible = True
                grpMuro0.Text = "Parete inferiore"
                PnlMuro0.Visible = False
            Else
                GrpMuro0.Visible = False
            End If
            grpMuro1.Visible = terr.Muri(1).Z > 0
            txtArea.Text = terr.Pavimento.Area.ToString
            txtPerimetro.Text = terr.Muri(1).P.ToString

            Me.txtZ.ReadOnly = True
            txtZ.BackColor = ZenvozoGraf.colIris
            Me.txtZ1.ReadOnly = True
            txtZ1.BackColor = ZenvozoGraf.colIris
        End If
        AggiornaTerreno()
    End Sub
    Private Sub CaricaU()
        ' The page is removed first and then re-added only for categories starting with "SN" or
        ' equal to "RD", so it never appears twice and always ends up last.
        TabPonte.TabPages.Remove(tpgRes)
        If ponte.Cat Like "SN*" Or ponte.Cat = "RD" Then
            TabPonte.TabPages.Add(tpgRes)
        End If

        ponte.CaricaComp(Me.GrdComp)
    End Sub
    Private Sub CaricaCondCont()
        Dim temp As Double()
        Dim Ur As Double()
        With ponte.cli
            ' Bint = -1 marks an environment that does not exist. Tabs and the "Terreno" combo
            ' entry are added or removed by checking the current counts, so repeated loads stay
            ' consistent.
            If .Bint(3) = -1 Then
                If TabAmb.TabPages.Count = 4 Then TabAmb.TabPages.Remove(tpgAmb4)
                If .Bint(2) = -1 Then 'anche la 3 non esiste
                    If TabAmb.TabPages.Count = 3 Then TabAmb.TabPages.Remove(tpgAmb3)
                    If cboBint0.Items.Count = 4 Then cboBint0.Items.RemoveAt(3)
                    If cboBint1.Items.Count = 4 Then cboBint1.Items.RemoveAt(3)
                Else ' Amb3 (terreno) esiste, non amb4
                    If TabAmb.TabPages.Count = 2 Then TabAmb.TabPages.Add(tpgAmb3)
                    If cboBint0.Items.Count = 3 Then cboBint0.Items.Add("Terreno")
                    If cboBint1.Items.Count = 3 Then cboBint1.Items.Add("Terreno")
                End If
            Else  ' anche la 4 esiste
                If TabAmb.TabPages.Count = 2 Then TabAmb.TabPages.Add(tpgAmb3)
                If TabAmb.TabPages.Count = 3 Then TabAmb.TabPages.Add(tpgAmb4)
                If cboBint0.Items.Count = 3 Then cboBint0.Items.Add("Terreno")
                If cboBint1.Items.Count = 3 Then cboBint1.Items.Add("Terreno")
            End If
            Dim tst As Double = .Test
            Dim UrEst As Double = .UrEst
            ' Indices 0 to 3 hold the four environments and the cavities follow. With 2 cavities
            ' the upper bound is 5 and cavity 1 is at index 4. The values are captured before the
            ' month and default controls are changed.
            ReDim temp(3 + ponte.Cavita.Count), Ur(3 + ponte.Cavita.Count)
            For i As Integer = 0 To 3
                temp(i) = .Temper(i)
                Ur(i) = .UR(i)
            Next
            For i As Integer = 1 To ponte.Cavita.Count
                temp(i + 3) = ponte.Cavita(i - 1).T
                Ur(i + 3) = ponte.Cavita(i - 1).P
            Next

            ' When the standard fixes the conditions, the default box is checked, its handler is
            ' run directly and the box is locked.
            If Prog.CondInt.Bcc >= 1 Then 'norma che definisce completamente le condizioni climatiche internee e da norma su superficie
                Me.chkBcondDef.Checked = True
                chkBcondDef_CheckedChanged(Nothing, Nothing)
                chkBcondDef.Enabled = False

            Else
                chkBcondDef.Enabled = True
                If ponte.cli.Bdefault = 1 Then
                    chkBcondDef.Checked = True
                    chkBcondDef_CheckedChanged(Nothing, Nothing)
                Else
                    chkBcondDef.Checked = False
                    If .IndMese = 0 Then
                        ' IndMese 0 means no month is stored, so the project month IndMese80 is
                        ' used. Both are 1-based, hence the -1.
                        cboMese.SelectedIndex = Prog.CondInt.IndMese80 - 1
                    Else
                        cboMese.SelectedIndex = .IndMese - 1
                    End If
                    ' The saved Test and UrEst are restored only when a positive external humidity
                    ' was captured.
                    If UrEst > 0 Then .Test = tst : .UrEst = UrEst
                    'scarto eventuali valori non validi
                    For i As Integer = 0 To 3
                        If .Bint(i) > 0 Then
                            .Temper(i) = temp(i)
                            .UR(i) = Ur(i)
                        End If
                    Next
                    For i As Integer = 1 To ponte.Cavita.Count
                        ponte.Cavita(i - 1).T = temp(i + 3)
                        ponte.Cavita(i - 1).P = Ur(i + 3)
                    Next
                End If

            End If
        End With
        ScriviTemper()

        ' Under the standard, the surface resistances are shown fixed at 0.04 (external) and 0.25
        ' (internal) and cannot be edited.
        If Prog.CondInt.Bcc >= 1 Then
            TxtRse.Text = 0.04.ToString
            TxtRsiV.Text = 0.25.ToString
            TxtRsiOa.Text = 0.25.ToString
            TxtRsiOb.Text = 0.25.ToString
            GrpRs.Enabled = False
        Else
            With ponte
                TxtRse.Text = .Rse.ToString
                TxtRsiV.Text = .RsiV.ToString
                TxtRsiOa.Text = .RsiOa.ToString
                TxtRsiOb.Text = .RsiOb.ToString
            End With
            GrpRs.Enabled = True

        End If

        ' Internal surface resistances are shown only when Bpianta is 0.
        PnlRsi.Visible = (ponte.Bpianta = 0)
    End Sub
    Private Sub Aggiorna()
        With GrdSpessOrizz
            .Rows.Clear()
            .Columns.Clear()
            ' non posso usare la primitiva CaricaPonte poichè deve aggiornare solo te righe e non le colonne
            For i As Integer = 0 To ponte.nodo.N - 1
                .Columns.Add("colOrizz" & (i + 1), (i + 1).ToString)
                .Columns(i).Width = 60
                .Columns(i).DefaultCellStyle.BackColor = Color.LightYellow
            Next
            If ponte.nodo.N > 0 Then
                .Rows.Add()
                .Rows(0).HeaderCell.Value = "s [m]"
                For c As Integer = 0 To ponte.nodo.N - 1
                    .Rows(0).Cells(c).Value = ponte.ParInf.materiali(c).Spess.ToString("0.000")
                Next
            End If
            ' Clearing CurrentCell leaves no cell highlighted, so EvidGrd alone decides the
            ' selection.
            .CurrentCell = Nothing
        End With

        With grdSpessVert
            .Rows.Clear()
            If ponte.nodo.M > 0 Then
                .Rows.Add(ponte.nodo.M)
                For r As Integer = 0 To ponte.nodo.M - 1
                    .Rows(r).HeaderCell.Value = (r + 1).ToString
                    ' The vertical grid shows solDx thicknesses. Edits set both SolSx and SolDx.
                    .Rows(r).Cells(0).Value = ponte.solDx.materiali(r).Spess.ToString("0.000")
                Next
            End If
            .CurrentCell = Nothing
        End With
        AggiornaPonte()
    End Sub
    Private Sub AggiornaU()
        ponte.ScriviComp(grdcomp, grdrt)
    End Sub
    Private Sub AggiornaPonte()
        ' Lengths are recomputed first, then the components, the ground and the bridge
        ' calculation. Only after that is the picture redrawn at Wimg x Himg, so it reflects the
        ' new state.
        ponte.CalcLungh()
        AggiornaU()
        AggiornaTerreno()
        ponte.CalcPonte(0)
        If Not ponte.Cavita.Any Then
            grpCav.Visible = False
        Else
            grpCav.Visible = True
            AggiornaCavita()
        End If
        grafica.DisegnaPonteMat(Wimg, Himg, 1, Nothing)
        PicGraf.Image = grafica.img
    End Sub
    Private Sub AggiornaCavita()
        With GrdCav
            .Rows.Clear()
            If Not ponte.Cavita.Any Then Exit Sub
            .Rows.Add(ponte.Cavita.Count)
            For i As Integer = 0 To ponte.Cavita.Count - 1
                With .Rows(i)
                    .HeaderCell.Value = (i + 1).ToString
                    ' The graphic key is 10 times the 1-based cavity number plus its environment.
                    ' Cavity 0 with Namb 2 uses key 12.
                    .Cells(0).Value = grafica.GrafCav(10 * (i + 1) + ponte.Cavita(i).Namb)
                    .Cells(1).Value = ponte.Cavita(i).Rs
                    .Cells(2).Value = ponte.Cavita(i).T
                    .Cells(3).Value = ponte.Cavita(i).P
                End With
            Next
            .CurrentCell = Nothing
        End With
    End Sub
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Dim form As Form = Me
        modCom.Inizializza(form)

        ImlINA.Images.Add(Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Resources", "Intercapedine_A.png")))
        ImlINA.Images.Add(Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Resources", "Intercapedine_B.png")))
        ImlINA.Images.Add(Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Resources", "Intercapedine_C.png")))
        ImlINA.Images.Add(Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Resources", "Intercapedine_D.png")))
        ' With a panel 400 wide and Nzoom0 = 2, the image is drawn 800 wide.
        Wimg = PnlGraf.Width * Nzoom0
        Himg = PnlGraf.Height * Nzoom0

        With GrdRT
            .Rows.Add(5)
            .Rows(0).HeaderCell.Value = "Limite superiore resistenza"
            .Rows(1).HeaderCell.Value = "Limite inferiore resistenza"
            .Rows(2).HeaderCell.Value = "Resistenza totale"
            .Rows(3).HeaderCell.Value = "Rapporto tra resistenze"
            .Rows(4).HeaderCell.Value = "Errore resistenza"
        End With
        With GrdComp
            .Rows.Add(4)
            For i As Integer = 0 To 3
                .Rows(i).HeaderCell.Value = $"Struttura {i + 1}"
            Next
        End With
        Dim comm As IDbCommand = New OleDbCommand("", ZenvozoIO.conn)
        With CboTerreno
            .Items.Clear()
            comm.CommandText = "SELECT * FROM terreno ORDER BY cat"
            Dim reader As IDataReader = comm.ExecuteReader()
            Do While reader.Read
                ' Each ground item carries its description, conductivity and resistance.
                Dim itm As New ClsCboItem(reader("desc").ToString, reader("cond"), reader("res"))
                CboTerreno.Items.Add(itm)
            Loop
            reader.Close()
        End With
        comm.CommandText = "SELECT * FROM ambConf ORDER BY ID"

        Dim reader1 As IDataReader = comm.ExecuteReader()
        Do While reader1.Read
            ' The same item object is added to all four environment combos.
            Dim itm As New ClsCboItem(reader1("descr").ToString, reader1("btr"), 0)
            CboBtr0.Items.Add(itm)
            CboBtr1.Items.Add(itm)
            CboBtr2.Items.Add(itm)
            CboBtr3.Items.Add(itm)
        Loop
        reader1.Close()
        comm.CommandText = "SELECT * FROM catMat ORDER BY cat"
        reader1 = comm.ExecuteReader()
        Do While reader1.Read
            Me.cboCat.Items.Add(reader1("cat").ToString & " - " & reader1("descr").ToString)
            Me.cboCatMat.Items.Add(reader1("cat").ToString & " - " & reader1("descr").ToString)
        Loop
        reader1.Close()
        cboCat.Items.Add("SER - Serramenti")
        cboCatMat.Items.Add("SER - Serramenti")
        ' The CPT category is listed at position 1 of both category combos only while the user
        ' database holds CPT materials. Any error from this query is swallowed.
        comm = New SQLite.SQLiteCommand("SELECT * FROM materiali WHERE cat='CPT' ORDER BY ID", ZenvozoIO.connUte)
        Try
            reader1 = comm.ExecuteReader
            If DirectCast(reader1, System.Data.Common.DbDataReader).HasRows Then
                If cboCat.Items(1).ToString <> "CPT - Correzione ponti termici" Then
                    cboCat.Items.Insert(1, "CPT - Correzione ponti termici") : cboCatMat.Items.Insert(1, "CPT - Correzione ponti termici")
                End If
            Else
                If cboCat.Items(1).ToString = "CPT - Correzione ponti termici" Then
                    cboCat.Items.RemoveAt(1) : cboCatMat.Items.RemoveAt(1)
                End If
            End If
            reader1.Close()
        Catch : End Try

    End Sub
    Private Sub RbtDato_CheckedChanged(sender As Object, e As System.EventArgs) Handles RbtDatoUte.CheckedChanged, RbtDato10355.CheckedChanged, RbtDato10456.CheckedChanged, RbtDato10351.CheckedChanged, RbtDato10351n.CheckedChanged, RbtDatoAziende.CheckedChanged, RbtDatoLett.CheckedChanged, RbtDato6946.CheckedChanged, RbtDato11552.CheckedChanged
        Dim rb As RadioButton = sender
        If rb.Checked Then
            ' The radio button's Tag gives the material source. For companies the grid is not
            ' loaded here: the list waits for a selection, unless exactly one company exists, in
            ' which case it is selected automatically.
            provDato = rb.Tag.ToString
            azienda = ""
            If provDato = "azienda" Then
                CboAziende.Visible = True
                CboAziende.SelectedIndex = -1
                If CboAziende.Items.Count = 1 Then
                    CboAziende.SelectedIndex = 0
                End If
            Else
                CboAziende.Visible = False
                ' Every other source reloads the materials grid at once, using the current
                ' category and filter text.
                ZenvozoForm.CaricaMateriali(grdmat, catMat, azienda, provDato, txtFiltro.Text, 0)
            End If

        End If
    End Sub
    Private Sub GrdSpessOrizz_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSpessOrizz.CellEndEdit
        ' The pre-edit state is stored before the new thickness is applied, so Undo restores the
        ' value from before the edit.
        AddPonte()
        ' The cell value is passed through ValCella before it is read back with ZenvozoUtil.Val.
        ZenvozoForm.ValCella(GrdSpessOrizz.Rows(0).Cells(e.ColumnIndex).Value, 0, -1, 0)
        ponte.ParInf.materiali(e.ColumnIndex).Spess = ZenvozoUtil.Val(GrdSpessOrizz.Rows(0).Cells(e.ColumnIndex).Value.ToString)
        ponte.ParSup.materiali(e.ColumnIndex).Spess = ZenvozoUtil.Val(GrdSpessOrizz.Rows(0).Cells(e.ColumnIndex).Value.ToString)
        AggiornaPonte()
    End Sub

    Private Sub GrdSpessVert_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSpessVert.CellEndEdit
        ' Vertical edits work like horizontal ones, but index the left and right elements by row.
        AddPonte()
        ZenvozoForm.ValCella(GrdSpessVert.Rows(e.RowIndex).Cells(0).Value, 0, -1, 0)
        ponte.SolSx.materiali(e.RowIndex).Spess = ZenvozoUtil.Val(GrdSpessVert.Rows(e.RowIndex).Cells(0).Value.ToString)
        ponte.SolDx.materiali(e.RowIndex).Spess = ZenvozoUtil.Val(GrdSpessVert.Rows(e.RowIndex).Cells(0).Value.ToString)
        AggiornaPonte()
    End Sub

    Private Sub EvidGrd()
        With GrdSpessOrizz
            .CurrentCell = Nothing : .ClearSelection()
            ' SelMat entries are 1-based pairs (column, row). Row 0 marks a horizontal layer, so
            ' column il(0) - 1 is selected.
            For Each il As Integer() In grafica.SelMat.Where(Function(f) f(1) = 0) ' solo quelle orizzontali
                .Rows(0).Cells(il(0) - 1).Selected = True
            Next
        End With
        With GrdSpessVert
            .CurrentCell = Nothing : .ClearSelection()
            ' Column 0 marks a vertical layer, shown in row il(1) - 1.
            For Each il As Integer() In grafica.SelMat.Where(Function(f) f(0) = 0)
                .Rows(il(1) - 1).Cells(0).Selected = True
            Next
        End With

    End Sub

End Class

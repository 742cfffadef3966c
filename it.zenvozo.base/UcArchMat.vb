Imports System.Data.SQLite
''' <summary>
''' Archivio dei materiali: scelta la categoria e la provenienza del dato, la griglia elenca i
''' materiali del database del programma o dell'archivio utente (ZenvozoForm.CaricaMateriali).
''' Con la provenienza "Utente" i materiali dell'utente si aggiungono, modificano ed eliminano
''' nella tabella materiali dell'archivio utente.
''' </summary>
Public Class UcArchMat

    ''' <summary>
    ''' Carica needs these three filters. catMat is the category code, provDato is the Tag of the
    ''' checked source button, and azienda is the chosen producer.
    ''' </summary>
    Private catMat As String = ""
    Private provDato As String = ""
    Private azienda As String = ""
    ''' <summary> ID del materiale scelto nella griglia; 0 per un nuovo materiale utente </summary>
    Private IDmat As Integer

    Private Sub UcArchMat_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Categories come from the program database, not the user archive. Each item reads "code -
        ' description".
        Dim cmd As New OleDbCommand("SELECT * FROM catMat ORDER BY cat", ZenvozoIO.conn)
        Dim dr = cmd.ExecuteReader
        Do While dr.Read
            CboCat.Items.Add(dr("cat").ToString & " - " & dr("descr").ToString)
        Loop
        dr.Close()
        ' I materiali di correzione dei ponti termici esistono solo nell'archivio utente.
        If Not CboCat.Items.Cast(Of String).Any(Function(s) s.StartsWith("CPT")) Then CboCat.Items.Add("CPT - Correzione ponti termici")
    End Sub

    Private Sub CboCat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCat.SelectedIndexChanged
        If CboCat.SelectedIndex < 0 Then Exit Sub
        ' The code is the text before " - ". For example, "CPT - Correzione ponti termici" gives
        ' "CPT".
        catMat = CboCat.SelectedItem.ToString.Substring(0, CboCat.SelectedItem.ToString.IndexOf(" - "))
        ' Le aziende sono i produttori dei materiali di questa categoria nell'archivio utente; un
        ' produttore vuoto o "UTE" indica i materiali dell'utente.
        CboAziende.Items.Clear()
        ' Producers are read from the user archive. Empty and 'UTE' producers are left out because
        ' those rows are the user's own materials.
        Dim cmd As New SQLiteCommand("SELECT DISTINCT azienda FROM materiali WHERE cat=@cat AND azienda<>'' AND azienda<>'UTE' ORDER BY azienda", ZenvozoIO.connUte)
        cmd.Parameters.AddWithValue("@cat", catMat)
        Dim dr = cmd.ExecuteReader
        Do While dr.Read
            CboAziende.Items.Add(dr("azienda").ToString)
        Loop
        dr.Close()
        ' The producer list was just rebuilt with nothing selected, so any earlier producer no
        ' longer applies.
        azienda = ""
        Carica()
    End Sub

    Private Sub RbtDato_CheckedChanged(sender As Object, e As EventArgs) Handles RbtDatoUte.CheckedChanged, RbtDato10355.CheckedChanged, RbtDato10456.CheckedChanged, RbtDato10351.CheckedChanged, RbtDato10351n.CheckedChanged, RbtDatoAziende.CheckedChanged, RbtDatoLett.CheckedChanged, RbtDato6946.CheckedChanged, RbtDato11552.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        ' CheckedChanged also fires on the button being unchecked. Reacting only to the checked
        ' one makes Carica run once per switch.
        If Not rb.Checked Then Exit Sub
        provDato = rb.Tag.ToString
        azienda = ""
        CboAziende.SelectedIndex = -1
        ' The producer list appears only for the "azienda" source, and the editing group is
        ' enabled only for "ute".
        CboAziende.Visible = provDato = "azienda"
        GrpUte.Enabled = provDato = "ute"
        Carica()
    End Sub

    Private Sub CboAziende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboAziende.SelectedIndexChanged
        ' Clearing the items or setting SelectedIndex to -1 raises this event with -1, which is
        ' ignored.
        If CboAziende.SelectedIndex < 0 Then Exit Sub
        azienda = CboAziende.SelectedItem.ToString
        Carica()
    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ' The list reloads on every keystroke in the filter box.
        Carica()
    End Sub

    Private Sub Carica()
        ' Nuovo resets IDmat, so after any reload Materiale returns Nothing until a row is clicked
        ' again.
        Nuovo()
        ' If category or source is missing, or the source is "azienda" with no producer chosen,
        ' the grid is emptied instead of queried.
        If catMat = "" OrElse provDato = "" OrElse (provDato = "azienda" AndAlso azienda = "") Then
            GrdMat.DataSource = Nothing
            GrdMat.Rows.Clear()
            Exit Sub
        End If
        ZenvozoForm.CaricaMateriali(GrdMat, catMat, azienda, provDato, txtFiltro.Text, 0)
    End Sub

    ''' <summary>
    ''' Materiale della riga scelta, aperto come in FrmDefPonte: dall'archivio utente per i
    ''' materiali dell'utente e delle aziende, dal database del programma per gli altri.
    ''' Nothing se nessuna riga è scelta.
    ''' </summary>
    Public Function Materiale() As ClsMateriale
        ' With no row chosen the result is Nothing, so callers such as FrmParete's add-layer
        ' button simply stop.
        If IDmat = 0 Then Return Nothing
        Dim mtrl As New ClsMateriale With {.cat = catMat}
        ' User and producer materials open from the user archive. Materials from any other source
        ' open from the program database, which also receives provDato and catMat.
        If provDato = "ute" Or provDato = "azienda" Then
            ' The user's own materials carry 'UTE', the producer value BtnSalva writes on insert.
            mtrl.azienda = If(provDato = "azienda", azienda, "UTE")
            mtrl.Apri(ZenvozoIO.connUte, "materiali", IDmat, 0, 0)
            mtrl.bUte = 1
        Else
            mtrl.Apri(ZenvozoIO.conn, "materiali", IDmat, 0, 0, provDato, catMat)
            mtrl.bUte = 0
        End If
        mtrl.ID = IDmat
        Return mtrl
    End Function

    Private Sub GrdMat_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdMat.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' The ID comes from the bound DataRowView, so this handler depends on CaricaMateriali
        ' having data-bound the grid.
        IDmat = CInt(CType(GrdMat.Rows(e.RowIndex).DataBoundItem, DataRowView)("ID"))
        ' Only user materials fill the edit boxes, because only those can be saved or deleted
        ' here.
        If provDato <> "ute" Then Exit Sub
        Dim cmd As New SQLiteCommand("SELECT * FROM materiali WHERE ID=@ID", ZenvozoIO.connUte)
        cmd.Parameters.AddWithValue("@ID", IDmat)
        Dim dr = cmd.ExecuteReader
        If dr.Read Then
            txtDescr.Text = dr("descr").ToString
            txtLambda.Text = CDbl(dr("lambda")).ToString("0.000")
            txtRho.Text = CDbl(dr("rho")).ToString("0")
            txtC.Text = CDbl(dr("c")).ToString("0.000")
            txtMu.Text = CDbl(dr("mu")).ToString("0")
        End If
        dr.Close()
    End Sub

    Private Sub Nuovo()
        ' An IDmat of 0 makes the next save an insert rather than an update.
        IDmat = 0
        For Each t In {txtDescr, txtLambda, txtRho, txtC, txtMu}
            t.Text = ""
        Next
    End Sub

    Private Sub BtnNuovo_Click(sender As Object, e As EventArgs) Handles BtnNuovo.Click
        GrdMat.ClearSelection()
        Nuovo()
    End Sub

    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles BtnSalva.Click
        ' Both a category and a description are required; otherwise nothing is written.
        If catMat = "" OrElse txtDescr.Text = "" Then Exit Sub
        Dim cmd As New SQLiteCommand("", ZenvozoIO.connUte)
        If IDmat = 0 Then
            ' The new ID is the highest ID plus one. With IDs 4 and 7 it is 8; in an empty table
            ' IFNULL gives 0, so the first ID is 1.
            cmd.CommandText = "SELECT IFNULL(MAX(ID), 0) + 1 FROM materiali"
            IDmat = CInt(cmd.ExecuteScalar)
            cmd.CommandText = "INSERT INTO materiali (ID, descr, cat, azienda, norma, lambda, mu, rho, c) VALUES (@ID, @descr, @cat, 'UTE', 'ute', @lambda, @mu, @rho, @c)"
        Else
            ' The update leaves azienda and norma as they were.
            cmd.CommandText = "UPDATE materiali SET descr=@descr, cat=@cat, lambda=@lambda, mu=@mu, rho=@rho, c=@c WHERE ID=@ID"
        End If
        With cmd.Parameters
            ' Both statements share this parameter set, and IDmat now holds the new or the
            ' existing ID.
            .AddWithValue("@ID", IDmat)
            .AddWithValue("@descr", txtDescr.Text)
            .AddWithValue("@cat", catMat)
            .AddWithValue("@lambda", ZenvozoUtil.Val(txtLambda.Text))
            .AddWithValue("@mu", ZenvozoUtil.Val(txtMu.Text))
            .AddWithValue("@rho", ZenvozoUtil.Val(txtRho.Text))
            .AddWithValue("@c", ZenvozoUtil.Val(txtC.Text))
        End With
        cmd.ExecuteNonQuery()
        ' Carica reloads the grid and, through Nuovo, clears the boxes and IDmat.
        Carica()
    End Sub

    Private Sub BtnElimina_Click(sender As Object, e As EventArgs) Handles BtnElimina.Click
        If IDmat = 0 Then Exit Sub
        ' Answering No leaves the row untouched.
        If MessageBox.Show($"Eliminare il materiale '{txtDescr.Text}'?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim cmd As New SQLiteCommand("DELETE FROM materiali WHERE ID=@ID", ZenvozoIO.connUte)
        cmd.Parameters.AddWithValue("@ID", IDmat)
        cmd.ExecuteNonQuery()
        Carica()
    End Sub

    Private Sub TxtNum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLambda.KeyPress, txtRho.KeyPress, txtC.KeyPress, txtMu.KeyPress
        ' The same character filter is used as for the resistance boxes in FrmParete.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

End Class

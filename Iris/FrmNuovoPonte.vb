' A dialog for picking one entry from the ponti table: choosing a category by label click or combo
' box sets cat, and CaricaPonti lists that category's rows with their PNG images. Selecting an
' item stores its text in descr and closes the dialog with OK. The connection opens on the first
' load and is closed only on selection.
Imports System.Data.OleDb
Imports it.zenvozo.base
Imports System.IO

Public Class FrmNuovoPonte

    Public cat As String
    Public descr As String = ""
    Private connIris As New OleDbConnection

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        modIris.Prog.ColForm(Me)
    End Sub

    Private Sub Lbl_Click(sender As Object, e As EventArgs) Handles lblGWa.Click, LblAa.Click, LblSNr.Click, lblGWb.Click, lblP.Click, lblS.Click, lblIF.Click, lblR.Click, lblB.Click, LblSNw.Click, LblR1.Click, LblWb.Click, LblWc.Click, LblT.Click, lblAb.Click, lblBw.Click, lblGF.Click, lblIWb.Click, lblIWa.Click, lblWa.Click, lblCb.Click, lblCa.Click, lblPP.Click
        Dim Lbl As Label = CType(sender, Label)
        ' Each label's Tag holds the category code that filters the query.
        cat = Lbl.Tag.ToString
        CaricaPonti()
    End Sub

    Private Sub CaricaPonti()
        lvwPonti.Items.Clear()

        ' Immagini:
        Dim lstImage As New ImageList()
        lstImage.ImageSize = New Size(200, 200)
        lstImage.ColorDepth = ColorDepth.Depth32Bit
        lvwPonti.LargeImageList = lstImage
        ' A null cat becomes "", so the image folder is the ImmaginiPonti root itself.
        Dim percImg As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Resources", "ImmaginiPonti", If(cat, ""))
        Dim dirImg As New IO.DirectoryInfo(percImg)

        ' Elenco voci:
        If connIris.State = ConnectionState.Closed Then
            connIris.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, ZenvozoIO.percorsoAppl & "\DATI\iris.mdb", ZenvozoIO.psswd)
            connIris.Open()
        End If
        Dim cmdIris As New OleDbCommand("SELECT * FROM ponti WHERE cat=? ORDER BY ID", connIris)
        cmdIris.Parameters.AddWithValue("cat", If(cat, ""))
        Dim dr1 As OleDbDataReader = cmdIris.ExecuteReader
        Dim cont As Integer = 0
        Do While (dr1.Read())
            ' A missing or unreadable image throws, and that row is skipped entirely; cont
            ' advances only on success, so each item's index matches its image's index.
            Try
                lstImage.Images.Add(dr1("descr").ToString, Image.FromFile(IO.Path.Combine(percImg, dr1("descr").ToString & ".png")))
                lvwPonti.Items.Add(dr1("descr").ToString, cont)
                cont += 1
            Catch
            End Try
        Loop
        ' The reader is closed so the still-open connection can run the next query.
        dr1.Close()

    End Sub


    Private Sub LvwPonti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwPonti.SelectedIndexChanged
        If lvwPonti.SelectedIndices.Count = 0 Then Exit Sub
        descr = lvwPonti.SelectedItems(0).Text
        If connIris.State <> ConnectionState.Closed Then connIris.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CboCat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCat.SelectedIndexChanged
        If cboCat.SelectedIndex < 0 Then Exit Sub
        ' Keeps the text before the character preceding the first hyphen, e.g. "AB - Name" gives
        ' "AB"; an item with no hyphen gives a negative length and Substring throws.
        cat = cboCat.SelectedItem.ToString.Substring(0, cboCat.SelectedItem.ToString.IndexOf("-") - 1)
        CaricaPonti()
    End Sub

    ''' <summary>
    ''' This runs on every load and activation, not only the first, so returning to the dialog
    ''' clears the category and the list.
    ''' </summary>
    Private Sub FrmNuovoPonte_Activated(sender As Object, e As EventArgs) Handles Me.Activated, Me.Load
        cboCat.SelectedIndex = -1
        lvwPonti.Items.Clear()
        lvwPonti.SelectedIndices.Clear()
        ' Resets the result so an earlier OK does not carry over.
        Me.DialogResult = DialogResult.None
    End Sub

    Private Sub RbtBcomp_CheckedChanged(sender As Object, e As EventArgs) Handles RbtBcomp1.CheckedChanged, RbtBcomp0.CheckedChanged
        Dim myRadioButton As RadioButton = CType(sender, RadioButton)
        ' CheckedChanged fires on both the unchecked and the checked button, so this test reloads
        ' once.
        If myRadioButton.Checked = True Then
            CaricaPonti()
        End If
    End Sub

End Class

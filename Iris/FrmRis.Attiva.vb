' Shows the results held in the shared ponte object. Construction sizes the result grids once.
' Each activation re-links ponte with grafica, recalculates thicknesses, redraws the charts, fills
' the grids and scale text boxes, and gives each of the four environments a colour by its Bint
' type. Changing the results tab clears the current cell of four of the grids.
Partial Public Class FrmRis
    Inherits System.Windows.Forms.Form

    Private bVisTsup(3) As Boolean
    ''' <summary>
    ''' One colour per environment, set on each activation by its type in ponte.cli.Bint; White when
    ''' Bint is -1.
    ''' </summary>
    Private aColors(3) As Color

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)

        ' inizializza le griglie
        grdTemp.Rows.Add(25)
        grdTempG.Rows.Add(25)
        grdFlux.Rows.Add(25)
        grdUr.Rows.Add(25)
        GrdErr.Rows.Add(25)
        ' Row headers are labelled "Ambiente 1" to "Ambiente 4" before the header width is
        ' autosized, so the width fits the labels.
        With GrdTempSup
            .Rows.Add(4)
            For i As Integer = 0 To 3
                .Rows(i).HeaderCell.Value = "Ambiente " & (i + 1).ToString
            Next
            .RowHeadersDefaultCellStyle.BackColor = Color.White
            .AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders)
        End With
        GrdFlussi.Rows.Add(3)
        GrdPsi.Rows.Add(3)
        GrdPsiDett.Rows.Add(4)


    End Sub


    Private Sub FrmRis_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        AssociaPonteGraf(ponte, grafica)
        ' When FlEst1 is Nothing the method stops here, so no recalculation, drawing or colour
        ' assignment happens.
        If ponte.FlEst1 Is Nothing Then Exit Sub
        If ponte.cli.Bcc >= 1 Then
            LblTsupMin80.Text = "Temperatura superficiale minima" & vbNewLine & "secondo Direttiva CasaClima senza VMC"
            LblTsupMin100.Text = "Temperatura superficiale minima" & vbNewLine & "secondo Direttiva CasaClima con VMC"
        Else
            LblTsupMin80.Text = "Temperatura superficiale minima" & vbNewLine & "per evitare formazione di muffa"
            LblTsupMin100.Text = "Temperatura superficiale minima" & vbNewLine & "per evitare condensa"
        End If

        ponte.CalcSpess()
        DisegnaGrafici()
        ScriviRis()
        ScriviCondMuffa()
        ScriviFlussi()
        ScriviPsi()
        ScriviIter()
        ' Going through -1 makes the change to 0 raise SelectedIndexChanged even when tab 0 was
        ' already selected.
        tabGraf.SelectedIndex = -1
        tabGraf.SelectedIndex = 0
        TxtMaxTemp.Text = ponte.TMaxScala.ToString("0.0")
        TxtMinTemp.Text = ponte.TMinScala.ToString("0.0")
        TxtMaxTempG.Text = ponte.TMaxScala.ToString("0.0")
        TxtMinTempG.Text = ponte.TMinScala.ToString("0.0")
        ' Zero means unset: the humidity scale falls back to 40–100, and the defaults are written
        ' back into ponte.
        If ponte.UMax = 0 Then ponte.UMax = 100
        If ponte.UMin = 0 Then ponte.UMin = 40
        txtMaxUr.Text = ponte.UMax.ToString("0.0")
        txtMinUr.Text = ponte.UMin.ToString("0.0")
        ' A zero ErrMax is replaced by the largest value in Errore.
        If ponte.ErrMax = 0 Then ponte.ErrMax = ponte.Errore.Max
        TxtMaxErr.Text = ponte.ErrMax.ToString("0.000")
        TxtMinErr.Text = ponte.ErrMin.ToString("0.000")

        ' Export is hidden for categories SB and RD and any category that starts with SN.
        BtnExp.Visible = (ponte.Cat <> "SB") And Not (ponte.Cat Like "SN*") And (ponte.Cat <> "RD")
        btnVal.Visible = ponte.bVal

        ' determina i colori delle tsup di ogni ambiente
        Dim iBlue As Integer
        Dim iGreen As Integer
        Dim iRed As Integer
        Dim bColsB() As Color = {Color.Blue, Color.SteelBlue, Color.DodgerBlue}
        Dim bColsG() As Color = {Color.Green, Color.LimeGreen, Color.LawnGreen}
        Dim bColsR() As Color = {Color.Red, Color.Coral, Color.DarkRed}
        ' Each type cycles through its own palette. For example, Bint = {0, 0, 1, 0} gives Blue,
        ' SteelBlue, Green, DodgerBlue. A Bint outside -1..2 leaves that colour as the previous
        ' activation set it.
        For i As Integer = 0 To 3
            Select Case ponte.cli.Bint(i)
                Case -1
                    aColors(i) = Color.White
                Case 0
                    aColors(i) = bColsB(iBlue)
                    iBlue = (iBlue + 1) Mod bColsB.Length
                Case 1
                    aColors(i) = bColsG(iGreen)
                    iGreen = (iGreen + 1) Mod bColsG.Length
                Case 2
                    aColors(i) = bColsR(iRed)
                    iRed = (iRed + 1) Mod bColsR.Length
            End Select
        Next
    End Sub

    Private Sub TabRis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabRis.SelectedIndexChanged
        ' An index of -1 means no tab is selected, so there is nothing to clear.
        If TabRis.SelectedIndex < 0 Then Exit Sub

        Dim elenco() As DataGridView = {GrdFlussi, GrdPsi, GrdPsiDett, grdIter}
        For Each griglia As DataGridView In elenco
            griglia.CurrentCell = Nothing
        Next
    End Sub

    Private tooltipColor As Color = Color.Black
    Private tooltipText As String = String.Empty
End Class

' Fills a building-data form from Prog and writes each user choice straight back to it: work type,
' public or private use, limit period and the tax-deduction check box. The constructor builds the
' transmittance grid and checks the stored work type. Load then sets the deduction flag, use and
' period; setting the use refills the period list, and choosing a period refreshes the grid
' through AggiornaU.
Imports it.zenvozo.base

Public Class FrmDatiEdif
  Public Sub New()
    ' Chiamata richiesta per la finestra di progettazione.
    InitializeComponent()
    Inizializza(Me)

    ' Rows 0 and 1 carry tags that the work-type handler looks for in each radio button's Tag; row
    ' 2 stays hidden until ChkDetr is checked.
    With GrdUlim
      .Rows.Add(3)
      .Rows(0).HeaderCell.Value = "Trasmittanza dell'edificio di riferimento U_rif [W/m²K]"
      .Rows(1).HeaderCell.Value = "Trasmittanza massima requisiti minimi U_lim [W/m²K]"
      .Rows(2).HeaderCell.Value = "Trasmittanza massima detrazioni fiscali U_bonus [W/m²K]"
      .Rows(2).Visible = False
      .Rows(0).Tag = "Urif"
      .Rows(1).Tag = "Ulim"
    End With
    ' Each work-type radio button's TabIndex doubles as the stored TipoInterv code. First throws
    ' if no button has that index. It is checked before the form is shown: a child window takes
    ' the focus as it is made (Mono), and a radio button taking the focus with none checked checks
    ' itself, which would write its kind into Prog.TipoInterv before Load.
    GrpTipoProg.Controls.OfType(Of RadioButton).Where(Function(rbt) CByte(rbt.TabIndex) = Prog.TipoInterv).First.Checked = True

  End Sub
    Private Sub FrmDatiEdif_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The popup is modal, so the fields below are filled only after it closes.
        If it.zenvozo.base.My.Settings.BShow Then
            Using f As New FrmPopup
                f.sTesto = "La nuova versione di IRIS 6.1 è aggiornata con le indicazioni del DM 28/10/2025 che introduce i nuovi requisiti minimi a partire dal 3 giugno 2026."
                f.ShowDialog()
            End Using
        End If

        pnlNorma.BringToFront()

    ChkDetr.Checked = Prog.Bdetr
    ' Checking a use button runs RbtDest_CheckedChanged, which fills cboPeriodo, so the period
    ' index can only be set after this line.
    GrpDestUso.Controls.OfType(Of RadioButton).Where(Function(rbt) CType(rbt.Tag, Byte) = Prog.DestUsoIsPriv).First.Checked = True
    ' Clamps the stored period, e.g. AnnoLim 5 with three periods selects index 2, which the
    ' change handler then writes back to AnnoLim.
    cboPeriodo.SelectedIndex = Math.Min(Prog.AnnoLim, cboPeriodo.Items.Count - 1)

    lblZona.Text = Prog.Clima.ZC

  End Sub

  Private Sub RbtTipoProg_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbtTipoProg0.CheckedChanged, RbtTipoProg1.CheckedChanged, RbtTipoProg2.CheckedChanged, RbtTipoProg3.CheckedChanged, RbtTipoProg4.CheckedChanged
    Dim rbt As RadioButton

    rbt = CType(sender, RadioButton)
    ' CheckedChanged also fires on the button being unchecked; only the newly checked one updates
    ' Prog.
    If Not rbt.Checked Then Return

    Prog.TipoInterv = CByte(rbt.TabIndex)
    ' Hiding ChkDetr clears it through ChkDetr_VisibleChanged.
    ChkDetr.Visible = Prog.DestUsoIsPriv = 1 AndAlso Prog.Bdetrlim
    pnlUlim.Visible = True

    For Each riga As DataGridViewRow In {GrdUlim.Rows(0), GrdUlim.Rows(1)}
      ' Substring match: a button Tag containing both "Urif" and "Ulim" shows both rows.
      riga.Visible = rbt.Tag.ToString().Contains(riga.Tag.ToString())
    Next

  End Sub

  Private Sub RbtTipoProg5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbtTipoProg5.CheckedChanged

    Dim rbt As RadioButton

    rbt = CType(sender, RadioButton)
    If Not rbt.Checked Then Return

    Prog.TipoInterv = CByte(rbt.TabIndex)
    ChkDetr.Visible = False
    pnlUlim.Visible = False

  End Sub

  Private Sub ChkDetr_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles ChkDetr.VisibleChanged

    ' Clearing the box runs ChkDetr_CheckedChanged, resetting Prog.Bdetr and hiding the bonus row.
    If Not ChkDetr.Visible Then ChkDetr.Checked = False

  End Sub

  Private Sub ChkDetr_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkDetr.CheckedChanged

    Prog.Bdetr = ChkDetr.Checked
    GrdUlim.Rows(2).Visible = ChkDetr.Checked

  End Sub

  Private Sub RbtDest_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbtDestPubb.CheckedChanged, RbtDestPriv.CheckedChanged

    Dim rbt As RadioButton

    rbt = CType(sender, RadioButton)
    If Not rbt.Checked Then Return

    Prog.DestUsoIsPriv = CByte(rbt.Tag)
    ChkDetr.Visible = Prog.DestUsoIsPriv = 1 AndAlso Prog.Bdetrlim
    cboPeriodo.Items.Clear()
    ' The negative index makes CboPeriodo_SelectedIndexChanged return, so AnnoLim is not
    ' overwritten while the list is rebuilt.
    cboPeriodo.SelectedIndex = -1
    For Each sPeriodo As String In Prog.PeriodoLim()
      cboPeriodo.Items.Add(sPeriodo)
    Next
    ' Moving from -1 to a valid index always raises the change event, so the grid refreshes for
    ' the new use.
    cboPeriodo.SelectedIndex = Math.Min(Prog.AnnoLim, cboPeriodo.Items.Count - 1)

  End Sub

  Private Sub CboPeriodo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
    If cboPeriodo.SelectedIndex < 0 Then Return
    Prog.AnnoLim = CByte(cboPeriodo.SelectedIndex)
    AggiornaU()
  End Sub

  Private Sub AggiornaU()

    With GrdUlim

      If .Rows.Count = 0 Then Return

      ' Each column i shows element i of the Urif, Ulim and Udetr arrays.
      For iCol As Integer = 0 To 2
        .Rows(0).Cells(iCol).Value = Prog.Urif(iCol)
        .Rows(1).Cells(iCol).Value = Prog.Ulim(iCol)
        .Rows(2).Cells(iCol).Value = Prog.Udetr(iCol)
      Next
      ' Leaves no cell highlighted after the refresh.
      .CurrentCell = Nothing
      .ClearSelection()

    End With

  End Sub

End Class

' Edits a ClsPonteSB object passed in through the public cass field. Load copies its values into
' the text boxes. Each KeyUp handler then writes the typed value straight back into that object,
' so changes take effect while typing and are not undone by Annulla. OK only requires a non-empty
' description.
Option Strict On
Option Explicit On

Imports it.zenvozo.base

Public Class FrmCassSempl

  ''' <summary>
  ''' Must be assigned before the form is shown, because Load reads it without a null check.
  ''' </summary>
  Public cass As ClsPonteSB

  Sub New()

    ' Chiamata richiesta dalla finestra di progettazione.
    InitializeComponent()

    ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    prog.ColForm(Me)
  End Sub

  Private Sub FrmCassSempl_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    TxtDescr.Text = cass.Descr                                   'Descrizione cassonetto
    TxtUsb.Text = cass.Um.ToString("0.000")                      'Trasmittanza della parete superiore
    TxtAreaSb.Text = cass.SolDx.materiali(1).Spess.ToString("0.000")  'Altezza del cassonetto 
    TxtSpessSb.Text = cass.ParInf.materiali(1).Spess.ToString("0.000")   'Spessore del cassonetto
    ' A non-positive conductivity is displayed as 0.
    LblLambdaSb.Text = If(cass.nodo.mat(1)(1).Lambda <= 0, 0, cass.nodo.mat(1)(1).Lambda).ToString("0.000") 'Conduttività del cassonetto
  End Sub

  Private Sub TxtDescr_KeyUp(sender As System.Object, e As System.EventArgs) Handles TxtDescr.KeyUp
    cass.Descr = TxtDescr.Text
    ' Keeps the first material of the node's first group named after the cassonetto.
    cass.nodo.mat(1)(1).Descr = cass.Descr
  End Sub

  Private Sub TxtUsb_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtUsb.KeyUp
    cass.Um = ZenvozoUtil.Val(TxtUsb.Text)
    ' Reads Lambda back after Um is set; unlike on load, non-positive values are shown as they
    ' are.
    LblLambdaSb.Text = cass.nodo.mat(1)(1).Lambda.ToString("0.000")

  End Sub

  Private Sub TxtAreaSb_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtAreaSb.KeyUp
    ' The same number goes to both side materials and to Area; for example, typing 0.250 sets all
    ' three to 0.25.
    cass.SolDx.materiali(1).Spess = ZenvozoUtil.Val(TxtAreaSb.Text)
    cass.SolSx.materiali(1).Spess = ZenvozoUtil.Val(TxtAreaSb.Text)
    cass.Area = ZenvozoUtil.Val(TxtAreaSb.Text)
  End Sub

  Private Sub TxtSpessSb_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtSpessSb.KeyUp
    cass.ParInf.materiali(1).Spess = ZenvozoUtil.Val(TxtSpessSb.Text)
    cass.ParSup.materiali(1).Spess = ZenvozoUtil.Val(TxtSpessSb.Text)
    ' Both wall thicknesses are set before CalcLambdaSb runs, so the recalculated Lambda shown
    ' next uses the new value.
    cass.CalcLambdaSb()
    LblLambdaSb.Text = cass.nodo.mat(1)(1).Lambda.ToString("0.000")
  End Sub
  Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAreaSb.KeyPress, TxtUsb.KeyPress, TxtSpessSb.KeyPress
    ' Each typed character is replaced by whatever ZenvozoUtil.Reali returns for it.
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
  End Sub

  Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
    ' Checks cass.Descr rather than the text box; TxtDescr_KeyUp keeps the two in step.
    If cass.Descr = "" Then
      MessageBox.Show("Inserisci la descrizione del cassonetto", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      TxtDescr.Focus()
    Else
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub BtnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles BtnAnnulla.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

End Class

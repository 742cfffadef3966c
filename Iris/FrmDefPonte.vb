' Declares the controls and working state of a Windows Forms form, as one part of a partial class
' that the Windows Form Designer maintains, as the DesignerGenerated attribute marks. Each control
' field is Friend WithEvents, so handler methods elsewhere in the class can bind to its events
' with Handles clauses. Assigning a new control to such a field moves those bindings to the new
' instance. The private fields after the controls hold state shared by the class's methods, such
' as the two integer identifiers passed in by the caller and the material being edited.
Imports System.Data.SQLite
Imports it.zenvozo.MyVBLib.Data
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDefPonte
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not only
    ''' this form.
    ''' </summary>
    Friend WithEvents LblUsb As System.Windows.Forms.Label
    Friend WithEvents PicMuro0 As System.Windows.Forms.PictureBox
    Friend WithEvents RbtB3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtB2 As System.Windows.Forms.RadioButton
    Friend WithEvents ImlINA As System.Windows.Forms.ImageList
    Friend WithEvents GrpFlusso As System.Windows.Forms.GroupBox
    Friend WithEvents RbtFluxDisc As System.Windows.Forms.RadioButton
    Friend WithEvents RbtFluxAsc As System.Windows.Forms.RadioButton
    Friend WithEvents RbtFluxOr As System.Windows.Forms.RadioButton
    Friend WithEvents BtnRis As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PnlMuro1 As System.Windows.Forms.Panel
    Friend WithEvents PnlMuro0 As System.Windows.Forms.Panel
    Friend WithEvents btnInserisci As System.Windows.Forms.Button
    Friend WithEvents MnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeleteCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnImg As System.Windows.Forms.Button
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents colCat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSpess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLambda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMassaSup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRigDin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column17 is an image column, so its cells show pictures rather than text. Column20 below is
    ''' a button column, whose clicks reach code through the grid's cell-click events, not through a
    ''' Button's Click.
    ''' </summary>
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNota As System.Windows.Forms.Button

    ''' <summary>
    ''' Public, so code outside the form can read or replace this object directly.
    ''' </summary>
    Public ponte As ClsPonte
    Private IDpon As Integer 'Passata dal chiamante
    Private IDvers As Integer 'Passata dal chiamante
    Private grafica As ClsGraf
    ''' <summary>
    ''' These strings are Nothing until some method assigns them, so code reading them must handle
    ''' that case.
    ''' </summary>
    Private catMat As String 'Categoria dei materiali da database iniziale
    Private provDato As String
    ''' <summary>
    ''' A Byte holds only 0 to 255, and in Visual Basic assigning a value outside that range raises
    ''' an OverflowException.
    ''' </summary>
    Private bUte As Byte
    Private IDmat As Integer
    ''' <summary>
    ''' Materiale in modifica, scritto nei campi della scheda materiali
    ''' </summary>
    Private mtrl As New ClsMateriale

    Private Wimg As Integer
    Private Himg As Integer 'Variabili gestione immagine
    Private BtipoComp As Integer 'Tipo elemento su cui abbiamo cliccato
    ''' <summary>
    ''' Point is a value type, so both fields start at (0,0) until assigned, and copying one gives
    ''' an independent copy.
    ''' </summary>
    Private pntStart As Point
    Private pntEnd As Point
End Class

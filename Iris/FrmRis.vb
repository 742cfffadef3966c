Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Nortavik.Grafica
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports it.zenvozo.urtf
Imports it.zenvozo.urtf.sxRtfFontSize
Imports it.zenvozo.urtf.sxRtfFontStyle
Imports it.zenvozo.urtf.sxRtfFontTypes
Imports it.zenvozo.urtf.sxRtfParAlign
Imports it.zenvozo.urtf.sxRtfParFill
Imports MigraDocCore.DocumentObjectModel
Imports MigraDocCore.DocumentObjectModel.Styles
Imports MigraDocCore.DocumentObjectModel.Tables
Imports MigraDocCore.RtfRendering
Imports it.zenvozo.math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmRis
    Inherits Form

#Region "Variabili"

    ''' <summary>
    ''' Holds any components that are not controls, following the Windows Forms designer pattern.
    ''' Nothing in this section creates it, so it is Nothing until initialization code assigns it.
    ''' </summary>
    Private components As IContainer

    ''' <summary>
    ''' Declared WithEvents, so a Handles clause naming this field follows reassignment: its handler
    ''' detaches from the old column and attaches to the new one.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn

    Friend WithEvents Column7 As DataGridViewTextBoxColumn

    Friend WithEvents Column8 As DataGridViewTextBoxColumn

    Friend WithEvents Column9 As DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' A PictureBox only shows the Image last assigned to it and never re-renders on resize.
    ''' Drawing code must assign a fresh image after size changes, as the picEstInt Resize handler
    ''' does.
    ''' </summary>
    Friend WithEvents PicFormula As PictureBox

    Friend WithEvents GroupBox3 As GroupBox

    ''' <summary>
    ''' Friend makes this grid reachable from any code in the assembly, not only this form. Handles
    ''' clauses in this class can bind to it only because it is declared WithEvents.
    ''' </summary>
    Friend WithEvents grdIter As DataGridView

    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn

    Friend WithEvents colFluxPar As DataGridViewTextBoxColumn

    Friend WithEvents colFluxSol As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Unlike Column5, these are text columns, so a cell Value may be Nothing or any object. Code
    ''' that reads them as numbers has to convert and guard.
    ''' </summary>
    Friend WithEvents Column2 As DataGridViewTextBoxColumn

    Friend WithEvents Column3 As DataGridViewTextBoxColumn

    Friend WithEvents Column4 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' The only check-box column among these. A cell that was never set may hold Nothing instead of
    ''' a Boolean, so reading its Value as Boolean needs a guard.
    ''' </summary>
    Friend WithEvents Column5 As DataGridViewCheckBoxColumn

    Friend WithEvents GroupBox4 As GroupBox

    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel

    ''' <summary>
    ''' A label keeps only the String last written to it and has no link to the value it shows, so
    ''' it must be rewritten whenever that value changes.
    ''' </summary>
    Friend WithEvents lblTmin As Label

    Friend WithEvents LblTsupMin100 As Label

    Friend WithEvents lblConfrTmin100 As Label

    Friend WithEvents LblTsupMin80 As Label

    Friend WithEvents lblTmin80 As Label

    Friend WithEvents Label36 As Label

    Friend WithEvents lblConfrTmin80 As Label

    Friend WithEvents lblTmin100 As Label

    Friend WithEvents Label48 As Label

    Friend WithEvents Label16 As Label

    Friend WithEvents Label40 As Label

    ''' <summary>
    ''' A GroupBox only frames its children. Hiding or disabling it hides or disables every control
    ''' inside it as well.
    ''' </summary>
    Friend WithEvents GroupBox6 As GroupBox

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel

    Friend WithEvents lblPsiInt As Label

    Friend WithEvents Label45 As Label

    Friend WithEvents lblPsiEst As Label

    Friend WithEvents Label42 As Label

    Friend WithEvents Label47 As Label

    Friend WithEvents Label39 As Label

    Friend WithEvents lblUxAe As Label

    Friend WithEvents Label35 As Label

    Friend WithEvents lblFlussoEst As Label

    Friend WithEvents Label20 As Label

    Friend WithEvents Label44 As Label

    Friend WithEvents Label15 As Label

    Friend WithEvents lblL2D As Label

    Friend WithEvents lblUxAi As Label

    Friend WithEvents Label41 As Label

    Friend WithEvents Label19 As Label

    Friend WithEvents Label27 As Label

    Friend WithEvents Label38 As Label

    Friend WithEvents GroupBox5 As GroupBox

    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel

    Friend WithEvents Label59 As Label

    Friend WithEvents Label51 As Label

    Friend WithEvents Label56 As Label

    Friend WithEvents Label54 As Label

    Friend WithEvents lblA As Label

    Friend WithEvents Label57 As Label

    Friend WithEvents Label53 As Label

    Friend WithEvents lblUm As Label

    ''' <summary>
    ''' Like the other labels, it is Friend, so code outside this form can overwrite its text
    ''' directly.
    ''' </summary>
    Friend WithEvents lblRm As Label

    ''' <summary>
    ''' A public field with no setter logic, so any holder of the form can replace it or set it to
    ''' Nothing. Nothing in this class section keeps it non-null.
    ''' </summary>
    Public ponte As ClsPonte

#End Region

#Region "Property"

#End Region

#Region "Funzioni Private"

    ''' <summary>
    ''' Nothing until assigned. Any member call on it before then throws.
    ''' </summary>
    Private grafica As ClsGraf

#End Region

#Region "Funzioni Pubbliche"

#End Region

End Class

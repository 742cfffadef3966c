' SKELETON: declarations only, to be written for real.
Public Class FrmApriPon
    Inherits System.Windows.Forms.Form

    Public cat As String
    Public CboCat As ComboBox
    Public CallNewPonte As Func(Of String, ClsInvolucro)
    Public CallAddPonte As Action(Of ClsInvolucro)
End Class

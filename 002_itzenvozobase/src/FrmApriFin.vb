' SKELETON: declarations only, to be written for real.
Public Class FrmApriFin
    Inherits System.Windows.Forms.Form

    Public btnApriMany As Button
    Public btnApri1 As Button
    Public CallNewFinestra As Func(Of ClsInvolucro)
    Public CallAddFinestra As Action(Of ClsInvolucro)
End Class

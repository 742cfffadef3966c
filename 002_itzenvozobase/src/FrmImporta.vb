' SKELETON: declarations only, to be written for real.
Public Class FrmImporta
    Inherits System.Windows.Forms.Form

    Public item As ClsInvolucro
    Public cmd As IDbCommand
    Public CallAddItem As Action(Of ClsInvolucro)
End Class

' SKELETON: declarations only, to be written for real.
Public Class FrmParete
    Inherits System.Windows.Forms.Form

    Public Parete As ClsPareteIris
    Public CallNewParete As Func(Of ClsPareteIris)
End Class

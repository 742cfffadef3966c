' SKELETON: declarations only, to be written for real.
Public Class FrmApriPar
    Inherits System.Windows.Forms.Form

    Public btnApriMany As Button
    Public CallNewParete As Func(Of ClsPareteIris)
    Public CallAddParete As Action(Of ClsPareteIris)
End Class

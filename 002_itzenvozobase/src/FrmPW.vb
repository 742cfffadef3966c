' SKELETON: declarations only, to be written for real.
Public Class FrmPW
    Inherits System.Windows.Forms.Form

    Public CallMain As Action
    Public lblTempo As Label
    Public BtnDemo As Button
End Class

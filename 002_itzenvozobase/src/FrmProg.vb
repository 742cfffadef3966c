' SKELETON: declarations only, to be written for real.
Public Class FrmProg
    Inherits System.Windows.Forms.Form

    Public CallInizializza As Action(Of Form)
End Class

' SKELETON: declarations only, to be written for real.
Public Class FrmPopup
    Inherits System.Windows.Forms.Form

    Public sTesto As String
End Class

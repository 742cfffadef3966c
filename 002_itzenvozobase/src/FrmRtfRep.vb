' SKELETON: declarations only, to be written for real.
Public Class FrmRtfRep
    Inherits System.Windows.Forms.Form

    Public Sub New(col As Color)
    End Sub
    Public doc As MigraDocCore.DocumentObjectModel.Document
    Public CallChiudi As Action
End Class

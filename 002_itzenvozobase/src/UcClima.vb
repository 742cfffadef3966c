' SKELETON: declarations only, to be written for real.
Public Class UcClima
    Inherits System.Windows.Forms.UserControl

    Public grdIrr As DataGridView
End Class

' SKELETON: declarations only, to be written for real.
Public Class UcArchMat
    Inherits System.Windows.Forms.UserControl

End Class

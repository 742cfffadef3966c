' SKELETON: declarations only, to be written for real.
Public Class FrmSalvaProgToArch
    Inherits System.Windows.Forms.Form

    Public lblSalva As Label
    Public DR As ZenvozoIO.Salva
End Class

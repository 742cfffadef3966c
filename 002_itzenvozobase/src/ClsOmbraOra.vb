' SKELETON: declarations only, to be written for real.
Public Class ClsOmbraOra
    Inherits it.zenvozo.base.ClsOmbra

    Public Sub New(indOrient As Integer, bt As Byte)
        MyBase.New(indOrient, bt)
    End Sub
    Public Property Lw As Double
    Public Property Hw As Double
End Class

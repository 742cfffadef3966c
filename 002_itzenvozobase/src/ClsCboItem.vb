' SKELETON: declarations only, to be written for real.
Public Class ClsCboItem

    Public Sub New(descr As String, valore As Object, valore2 As Object)
    End Sub
    Public Sub New(descr As String, indice As Integer)
    End Sub
    Public Property valore As Double
    Public Property valore2 As Double
    Public Property indice As Integer
End Class

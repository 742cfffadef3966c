' SKELETON: declarations only, to be written for real.
Public Module ZenvozoUtil

    Public Function Interp(x As Double, x1 As Double, x2 As Double, y1 As Double, y2 As Double) As Double
        Throw New NotImplementedException()
    End Function
    Public Function GiorniMese(mese As Integer) As Integer
        Throw New NotImplementedException()
    End Function
    Public Function VirgPunto(s As String) As String
        Throw New NotImplementedException()
    End Function
    Public Function Apo2(s As String) As String
        Throw New NotImplementedException()
    End Function
    Public Function Val(s As String) As Double
        Throw New NotImplementedException()
    End Function
    Public Function PressSat(t As Double, x As Integer) As Double
        Throw New NotImplementedException()
    End Function
    Public Function Modulo(a As Double, b As Double) As Double
        Throw New NotImplementedException()
    End Function
    Public Function Mese(i As Integer) As String
        Throw New NotImplementedException()
    End Function
    Public Function Reali(c As Char) As Char
        Throw New NotImplementedException()
    End Function
    Public Function Interi(c As Char) As Char
        Throw New NotImplementedException()
    End Function
End Module

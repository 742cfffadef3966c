' SKELETON: declarations only, to be written for real.
Public Module ZenvozoAttiv

    Public Enum TipoAttiv
        Demo
    End Enum
    Public SN As String
    Public bTipoAttiv As Byte
    Public Function VerificaAggiorn(i As Integer) As String
        Throw New NotImplementedException()
    End Function
    Public Function VerifAttiv(b As Boolean) As Integer
        Throw New NotImplementedException()
    End Function
    Public Sub AvviaSoftware(giorni As Integer, azione As Action)
        Throw New NotImplementedException()
    End Sub
End Module

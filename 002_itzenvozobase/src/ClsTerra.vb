' SKELETON: declarations only, to be written for real.
Public Class ClsTerra

    Public Sub New(x As Integer)
    End Sub
    Public Muri As List(Of ClsElemTerra)
    Public Property Pavimento As ClsElemTerra
    Public Property Terra As ClsMateriale
    Public Property Z As Double
    Public Property B As Double
    Public Property BB As Double
    Public Property Ubf As Double
    Public Property Ubw As Double
    Public Property TipoTerr As Integer
    Public Sub CalcLs()
        Throw New NotImplementedException()
    End Sub
    Public Function Clone() As ClsTerra
        Throw New NotImplementedException()
    End Function
    Public Sub Apri(cnn As OleDbConnection, ID As Integer, x As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub Salva(cnn As OleDbConnection, ID As Integer, x As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub Salva(cnn As SQLiteConnection, ID As Integer)
        Throw New NotImplementedException()
    End Sub
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsElemTerra

    Public Property Ub As Double
    Public Property Z As Double
    Public Property D As Double
    Public Property P As Double
    Public Property Area As Double
    Public Sub FromPar(par As ClsPareteIris)
        Throw New NotImplementedException()
    End Sub
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsClimaPonte

    Public Bint As Integer()
    Public Temper As Double()
    Public Press As Double()
    Public UR As Double()
    Public Btr As Double()
    Public BambNrisc As Integer()
    Public Property IndMese As Integer
    Public Property Test As Double
    Public Property UrEst As Double
    Public Property TemperSupMin80 As Double
    Public Property TemperSupMin100 As Double
    Public Property Bdefault As Byte
    Public Property Bcc As Byte
    Public Sub CalcTsiMin(i As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Function Clone() As ClsClimaPonte
        Throw New NotImplementedException()
    End Function
    Public Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub Apri(DR As IDataReader)
        Throw New NotImplementedException()
    End Sub
    Public Sub ApriCondCont(cnn As SQLiteConnection, ID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub ApriCondCont(cnn As OleDbConnection, ID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub Salva(cnn As OleDbConnection, ID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub Salva(cnn As SQLiteConnection, ID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub TempNrisc(i As Integer)
        Throw New NotImplementedException()
    End Sub
End Class

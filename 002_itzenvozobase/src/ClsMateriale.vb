' SKELETON: declarations only, to be written for real.
Public Class ClsMateriale

    Public Property ID As Integer
    Public Property Descr As String
    Public Property cat As String
    Public Property azienda As String
    Public Property bUte As Byte
    Public Property Mu As Double
    Public Property Spess As Double
    Public Property Lambda As Double
    Public Property Res As Double
    Public Property Rho As Double
    Public Property C As Double
    Public Property B As Double
    Public Property EpsEst As Double
    Public Property EpsInt As Double
    Public Property Orient As Integer
    Public Property Colore As Color
    Public Property nX As Integer
    Public Property nY As Integer
    Public Property deltaX As Double
    Public Property deltaY As Double
    Public Function Clone() As ClsMateriale
        Throw New NotImplementedException()
    End Function
    Public Sub Annulla()
        Throw New NotImplementedException()
    End Sub
    Public Sub Apri(cnn As SQLiteConnection, tabella As String, ID As Integer, x1 As Integer, x2 As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub Apri(cnn As OleDbConnection, tabella As String, ID As Integer, x1 As Integer, x2 As Integer, provDato As String, catMat As String)
        Throw New NotImplementedException()
    End Sub
End Class

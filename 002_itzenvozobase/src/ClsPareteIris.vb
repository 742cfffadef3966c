' SKELETON: declarations only, to be written for real.
Public Class ClsPareteBase
    Inherits it.zenvozo.base.ClsInvolucro

    Public materiali As List(Of ClsMateriale)
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsPareteTermica
    Inherits it.zenvozo.base.ClsPareteBase

    Public Property Orient As Integer
    Public Overridable Property U As Double
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsPareteIris
    Inherits it.zenvozo.base.ClsPareteTermica

    Protected mArea As Double
    Protected mU As Double
    Protected mRse As Double
    Protected mRsi As Double
    Protected mRes As Double
    Public Overridable Property Rse As Double
    Public Overridable Property Rsi As Double
    Public Overridable Property Spess As Double
    Public Property Area As Double
    Public Property Lungh As Double
    Protected Sub NotifyPropertyChanged(name As String)
        Throw New NotImplementedException()
    End Sub
    Public Function Clone() As ClsPareteIris
        Throw New NotImplementedException()
    End Function
    Public Function CloneSpess() As ClsPareteIris
        Throw New NotImplementedException()
    End Function
    Public Function SpessMat(Optional ind As Integer = 0) As Double
        Throw New NotImplementedException()
    End Function
    Public Sub CalcU()
        Throw New NotImplementedException()
    End Sub
    Public Sub CalcTot()
        Throw New NotImplementedException()
    End Sub
    Public Sub CalcLungh()
        Throw New NotImplementedException()
    End Sub
    Public Sub ScriviPar(ByRef sec As MigraDocCore.DocumentObjectModel.Section)
        Throw New NotImplementedException()
    End Sub
    Public Overloads Sub Apri(cnn As OleDbConnection, tabPar As String, tabMat As String, ID As Integer, x As Integer, s As String)
        Throw New NotImplementedException()
    End Sub
    Public Overloads Sub Salva(cnn As OleDbConnection, tabPar As String, tabMat As String, ID As Integer, x As Integer)
        Throw New NotImplementedException()
    End Sub
End Class

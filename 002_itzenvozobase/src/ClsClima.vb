' SKELETON: declarations only, to be written for real.
Public Class ClsClima

    Public Property ZC As String
    Public mFshWith As Double(,)
    Public ReadOnly Property Fhor(mese As Integer, orient As Integer, ind As Integer) As Double
        Get
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property Fov(mese As Integer, orient As Integer, ind As Integer) As Double
        Get
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property Ffin(mese As Integer, orient As Integer, ind As Integer) As Double
        Get
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property FhorD(ind As Integer) As Double
        Get
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property FovD(ind As Integer) As Double
        Get
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property FfinD(ind As Integer) As Double
        Get
            Return Nothing
        End Get
    End Property
    Public Property ID As Integer
    Public Property Sigla As String
    Public Property SiglaRif As String
    Public Property Comune As String
    Public Property Prov As String
    Public Property Istat As String
    Public Property CodCat As String
    Public Property Alt As Double
    Public Property IndNorma As Integer
    Public Property IndGG As Integer
    Public Property FusoOrario As Integer
    Public Property Lat As Double
    Public Property LatGr As Integer
    Public Property LatMin As Integer
    Public Property LatSec As Integer
    Public Property Longitudine As Double
    Public Property LongGr As Integer
    Public Property LongMin As Integer
    Public Property LongSec As Integer
    Public Property Drisc As Integer
    Public Property TmeRisc As Double
    Public Property GG As Double
    Public Property Tprog As Double
    Public Property Ims As Double
    Public Property Tme As Double
    Public Property VventM As Double
    Public Property ConnCli As OleDbConnection
    Public Mesi As ClsClimaMese()
    Public Sub Apri(DR As IDataReader)
        Throw New NotImplementedException()
    End Sub
    Public Sub SalvaUte(cnn As OleDbConnection)
        Throw New NotImplementedException()
    End Sub
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsClimaMese

    Public Property Te As Double
    Public Property Press As Double
    Public Property Urel As Double
End Class

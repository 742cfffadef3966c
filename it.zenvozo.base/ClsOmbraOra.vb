''' <summary>
''' Ombreggiamento di un serramento per orientamento, con le dimensioni del serramento ombreggiato
''' </summary>
Public Class ClsOmbraOra
    Inherits ClsOmbra

    Public Sub New(indOrient As Integer, bt As Byte)
        MyBase.New(indOrient, bt)
    End Sub
    ''' <summary>
    ''' Larghezza del serramento [m]
    ''' </summary>
    Public Property Lw As Double
    ''' <summary>
    ''' Altezza del serramento [m]
    ''' </summary>
    Public Property Hw As Double
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsFinestra
    Inherits it.zenvozo.base.ClsInvolucro

    Protected mLw As Double
    Protected mHw As Double
    Public Overridable Property Lw As Double
    Public Overridable Property Hw As Double
    Public Overridable Sub TelaioArea()
    End Sub
    Public Overridable Sub TraspArea()
    End Sub
    Public Overridable Sub PannArea()
    End Sub
    Public Overridable Sub GiuntoTraspLunghTot()
    End Sub
    Public Overridable Sub ScriviRiga(ByRef grd As DataGridView, index As Integer)
    End Sub
    Public Overridable Property Ombre As ClsOmbra()
    Public Property Tipo As Byte
    Public Property BOpa As Byte
    Public Property Lg As Double
    Public Property Hg As Double
    Public Property Hg2 As Double
    Public Property Area As Double
    Public Property TipoDato As Byte
    Public Property U As Double
    Public Property Eps As Double
    Public Property Ff As Double
    Public Property NrAnte As Integer
    Public Property Ggln As Double
    Public Property GglSh As Double
    Public Property Telaio As ClsTelaio
    Public Property Trasp As ClsTrasparente
    Public Property Pann As ClsPannello
    Public Property Oscur As ClsOscurante
    Public Property Scherm As ClsSchermatura
    Public Property GiuntoTrasp As ClsGiunto
    Public Property GiuntoPann As ClsGiunto
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsTelaio

    Public Property Spess As Double
    Public Property Area As Double
    Public Property U As Double
    Public Property IndMat As Byte
    Public Property TipoMat As Byte
    Public Property BcalcU As Boolean
    Public Function Clone() As ClsTelaio
        Throw New NotImplementedException()
    End Function
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsTrasparente

    Public Property Area As Double
    Public Property Rse As Double
    Public Property Rsi As Double
    Public Property U As Double
    Public Property NrVetri As Byte
    Public Property IndEps As Byte
    Public Property IndSpess As Byte
    Public Property IndGas As Byte
    Public Property BcalcU As Boolean
    Public Property BcalcG As Boolean
    Public Function Clone() As ClsTrasparente
        Throw New NotImplementedException()
    End Function
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsPannello

    Public Property Area As Double
    Public Function Clone() As ClsPannello
        Throw New NotImplementedException()
    End Function
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsOscurante

    Public Function Clone() As ClsOscurante
        Throw New NotImplementedException()
    End Function
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsSchermatura

    Public Property TipoCalc As Integer
    Public Function Clone() As ClsSchermatura
        Throw New NotImplementedException()
    End Function
End Class

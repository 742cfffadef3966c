' SKELETON: declarations only, to be written for real.
Public Class ClsCondSup

    Public Property IndClass As Byte
    Public Property TipoCalcSup As Byte
    Public Property Tint As Double
    Public Property PhiI As Double
    Public Property G As Double
    Public Property Vol As Double
    Public Property RicAria As Double
    Public Property RicAria0 As Double
    Public Property RicAria1 As Double
    Public Property Nconst As Byte
    Public Property Bcc As Byte
    Public Property IndMese80 As Integer
    Public Property IndMese100 As Integer
    Public Property ResMin80 As Double
    Public Property ResMin100 As Double
    Public Property FrsiMax80 As Double
    Public Te As Double()
    Public Ti As Double()
    Public URe As Double()
    Public URi As Double()
    Public Sub Apri(DR As IDataReader)
        Throw New NotImplementedException()
    End Sub
    Public Function ScriviRis(grd As DataGridView) As Boolean
        Throw New NotImplementedException()
    End Function
End Class

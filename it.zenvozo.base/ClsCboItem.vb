''' <summary>
''' Voce di una lista a discesa: descrizione mostrata e valori o indice associati
''' </summary>
Public Class ClsCboItem
    Private ReadOnly mDescr As String

    ''' <summary>
    ''' Voce con due valori numerici (un valore assente vale 0)
    ''' </summary>
    Public Sub New(descr As String, valore As Object, valore2 As Object)
        mDescr = descr
        Me.valore = If(IsDBNull(valore), 0, CDbl(valore))
        Me.valore2 = If(IsDBNull(valore2), 0, CDbl(valore2))
    End Sub
    ''' <summary>
    ''' Voce con la posizione dell'elemento nella sua lista
    ''' </summary>
    Public Sub New(descr As String, indice As Integer)
        mDescr = descr
        Me.indice = indice
    End Sub
    Public Property valore As Double
    Public Property valore2 As Double
    Public Property indice As Integer

    Public Overrides Function ToString() As String
        Return mDescr
    End Function
End Class

' SKELETON: declarations only, to be written for real.
Public Module ZenvozoStringhe

    Public SclassiVap As String()
    Public categoriePonti As Dictionary(Of String, Tuple(Of String, Integer))
    Public Function GetUniqueName(Of T As ClsInvolucro)(lista As IEnumerable(Of T), nome As String) As String
        Throw New NotImplementedException()
    End Function
End Module

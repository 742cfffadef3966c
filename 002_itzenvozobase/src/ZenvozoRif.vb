' SKELETON: declarations only, to be written for real.
Public Module ZenvozoRif

    Public Function SetComparisonResult(b As Byte) As Tuple(Of Char, Color, Font)
        Throw New NotImplementedException()
    End Function
    Public Function SetDinaVal(b As Byte) As Tuple(Of String, Color, Font)
        Throw New NotImplementedException()
    End Function
End Module

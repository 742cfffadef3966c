''' <summary>
''' Segni degli esiti delle verifiche
''' </summary>
Public Module ZenvozoRif

    ''' <summary>
    ''' Carattere Wingdings dei segni
    ''' </summary>
    Private ReadOnly fntSegno As New Font("Wingdings", 14, FontStyle.Bold)

    ''' <summary>
    ''' Segno, colore e carattere dell'esito di una verifica: b = 1 verificata (segno di spunta
    ''' verde), b = 0 non verificata (croce rossa), b = 2 non applicabile (quadrato grigio)
    ''' </summary>
    Public Function SetComparisonResult(b As Byte) As Tuple(Of Char, Color, Font)
        Select Case b
            Case 1 : Return Tuple.Create(ChrW(&HFC), Color.Green, fntSegno)
            Case 0 : Return Tuple.Create(ChrW(&HFB), Color.Red, fntSegno)
            Case Else : Return Tuple.Create("q"c, Color.Gray, fntSegno)
        End Select
    End Function

    ''' <summary>
    ''' Testo, colore e carattere del dato bDina di un materiale, con i segni di SetComparisonResult
    ''' </summary>
    Public Function SetDinaVal(b As Byte) As Tuple(Of String, Color, Font)
        Dim r = SetComparisonResult(b)
        Return Tuple.Create(CStr(r.Item1), r.Item2, r.Item3)
    End Function
End Module

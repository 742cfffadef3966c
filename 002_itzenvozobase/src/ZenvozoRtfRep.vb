' SKELETON: declarations only, to be written for real.
Public Module ZenvozoRtfRep

    Public lightGray As MigraDocCore.DocumentObjectModel.Color
    Public Sub AddImageToParagraph(img As Image, par As MigraDocCore.DocumentObjectModel.Paragraph, larghezza As Double, allin As MigraDocCore.DocumentObjectModel.ParagraphAlignment)
        Throw New NotImplementedException()
    End Sub
End Module

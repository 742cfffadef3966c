Imports MigraDocCore.DocumentObjectModel
Imports MigraDocCore.DocumentObjectModel.MigraDoc.DocumentObjectModel.Shapes
Imports PdfSharpCore.Utils
Imports SixLabors.ImageSharp.PixelFormats

''' <summary>
''' Elementi comuni delle relazioni (documenti MigraDoc)
''' </summary>
Public Module ZenvozoRtfRep

    ''' <summary>
    ''' Grigio chiaro delle intestazioni delle tabelle
    ''' </summary>
    Public lightGray As MigraDocCore.DocumentObjectModel.Color = Colors.LightGray

    ''' <summary>
    ''' Aggiunge al paragrafo un'immagine (disegni, mappe, grafici) larga larghezza cm, o della sua
    ''' dimensione con larghezza 0, e allinea il paragrafo
    ''' </summary>
    Public Sub AddImageToParagraph(img As System.Drawing.Image, par As Paragraph, larghezza As Double, allin As ParagraphAlignment)
        ' MigraDocCore legge le immagini attraverso ImageSharp
        If ImageSource.ImageSourceImpl Is Nothing Then ImageSource.ImageSourceImpl = New ImageSharpImageSource(Of Rgba32)
        Dim dati As Byte()
        Using ms As New System.IO.MemoryStream
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            dati = ms.ToArray
        End Using
        ' il nome distingue le immagini nel documento
        Dim im As Shapes.Image = par.AddImage(ImageSource.FromBinary($"{Guid.NewGuid}.png", Function() dati))
        If larghezza > 0 Then im.Width = Unit.FromCentimeter(larghezza)
        par.Format.Alignment = allin
    End Sub
End Module

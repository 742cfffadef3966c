Imports System.ComponentModel

''' <summary>
''' Risorse che i designer delle finestre leggono dai rispettivi .resx.
''' </summary>
Public Class RisorseTests
    ''' <summary>ClsPonte sceglie le immagini di FrmMergePar per indice, da 0 a 12.</summary>
    <Fact>
    Public Sub ImmaginiUnionePonti()
        Dim il As New ImageList()
        il.ImageStream = CType(New ComponentResourceManager(GetType(Iris.FrmMergePar)).GetObject("ImgLst.ImageStream"), ImageListStreamer)
        Assert.Equal(13, il.Images.Count)
    End Sub
End Class

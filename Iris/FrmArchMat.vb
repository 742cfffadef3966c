''' <summary>
''' Declares a form class with an empty body: no fields, methods or handlers.
''' </summary>
Public Class FrmArchMat

End Class

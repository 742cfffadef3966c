' SKELETON: declarations only, to be written for real.
Public Module ZenvozoForm

    Public Function SendMessage(hWnd As IntPtr, wMsg As Integer, wParam As Boolean, lParam As Integer) As Integer
        Throw New NotImplementedException()
    End Function
    Public Sub ColControlli(ctrls As Control.ControlCollection)
        Throw New NotImplementedException()
    End Sub
    Public Sub CaricaMateriali(grd As DataGridView, catMat As String, azienda As String, provDato As String, filtro As String, x As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub ValCella(ByRef valore As Object, x1 As Double, x2 As Double, x3 As Double)
        Throw New NotImplementedException()
    End Sub
    Public Sub EnableDoubleBuffered(ctrl As Control)
        Throw New NotImplementedException()
    End Sub
    Public Sub MesiGrd(grd As DataGridView, x As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub DisegnaChkSelInGrd(chk As CheckBox, grd As DataGridView, col As Integer)
        Throw New NotImplementedException()
    End Sub
End Module

' SKELETON: declarations only, to be written for real.
Public Class ClsProg

    Public Enum TipoIntervento
        NuovaCons
    End Enum
    Public Clima As ClsClima
    Public CondInt As ClsCondSup
    Public PsiLim As List(Of Double(,))
    Public ApplCol As Color
    Public Property Descr As String
    Public Property TipoInterv As Byte
    Public Property DestUsoIsPriv As Byte
    Public Property AnnoLim As Byte
    Public Property Bdetr As Boolean
    Public Property Bdetrlim As Boolean
    Public Property Brif As Boolean
    Public Urif As Double()
    Public Ulim As Double()
    Public Udetr As Double()
    Public Anagr As ClsAnagrafica
    Public Function PeriodoLim() As String()
        Throw New NotImplementedException()
    End Function
    Public Sub DefinisciStili(sec As MigraDocCore.DocumentObjectModel.Section)
        Throw New NotImplementedException()
    End Sub
    Public Sub DefinisciFooter(sec As MigraDocCore.DocumentObjectModel.Section)
        Throw New NotImplementedException()
    End Sub
    Public Overridable Sub ColForm(ByRef frm As Form)
    End Sub
    Public Overridable Function CreaDoc() As MigraDocCore.DocumentObjectModel.Document
        Throw New NotImplementedException()
    End Function
    Public Overridable Sub ScriviLegenda(ByRef sec As MigraDocCore.DocumentObjectModel.Section)
    End Sub
    Public Overridable Sub ScriviClima(ByRef sec As MigraDocCore.DocumentObjectModel.Section)
    End Sub
    Public Overridable Sub ScriviDatiEdif(ByRef sec As MigraDocCore.DocumentObjectModel.Section)
    End Sub
    Public Overridable Sub Apri(DR As IDataReader)
    End Sub
    Public Overridable Function ApriAsync(cnn As SQLiteConnection) As Task(Of ClsProg)
        Throw New NotImplementedException()
    End Function
    Public Overridable Function ApriAsync(cnn As OleDbConnection) As Task(Of ClsProg)
        Throw New NotImplementedException()
    End Function
    Public Overridable Function SalvaAsync(cnn As OleDbConnection) As Task
        Throw New NotImplementedException()
    End Function
End Class

' SKELETON: declarations only, to be written for real.
Public Class ClsAnagrafica

    Public Sub Apri(cnn As SQLiteConnection)
        Throw New NotImplementedException()
    End Sub
    Public Sub Apri(cnn As OleDbConnection)
        Throw New NotImplementedException()
    End Sub
    Public Sub Salva(cnn As OleDbConnection)
        Throw New NotImplementedException()
    End Sub
End Class

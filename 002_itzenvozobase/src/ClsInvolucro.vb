' SKELETON: declarations only, to be written for real.
Public Class ClsInvolucro
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Interface IOmbra
        Property Ombre As ClsOmbra()
    End Interface
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Protected mDescr As String
    Public Overridable Property Descr As String
    Protected Sub OnPropertyChanged(name As String)
        Throw New NotImplementedException()
    End Sub
    Protected Overridable Function CreaCopia() As ClsInvolucro
        Throw New NotImplementedException()
    End Function
    Public Overridable Sub LoadDgv(cmd As IDbCommand, ByRef grdImp As DataGridView)
    End Sub
    Public Overridable Function Importa(ByRef grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Throw New NotImplementedException()
    End Function
    Public Overridable Sub Apri(cnn As OleDbConnection, ID As Integer)
    End Sub
    Public Overridable Sub Apri(cnn As SQLiteConnection, ID As Integer)
    End Sub
    Public Overridable Sub Apri(DR As IDataReader)
    End Sub
    Public Overridable Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, IDpon As Integer, IDprog As Integer)
    End Sub
    Public Overridable Sub Salva(cnn As OleDbConnection, ID As Integer)
    End Sub
    Public Overridable Sub Salva(cnn As SQLiteConnection, ID As Integer)
    End Sub
    Public Overridable Sub Salva(cnn As SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
    End Sub
    Public Overridable Sub Elimina(cnn As SQLiteConnection, ID As Integer)
    End Sub
    Public Overridable Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
    End Sub
    Public Overridable Function CreaDoc() As MigraDocCore.DocumentObjectModel.Document
        Throw New NotImplementedException()
    End Function
End Class

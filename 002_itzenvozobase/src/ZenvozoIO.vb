' SKELETON: declarations only, to be written for real.
Public Module ZenvozoIO

    Public Enum Salva
        nulla
        forza
        domanda
    End Enum
    Public Enum TipoConn
        Access
        Access2003
        SQLite
    End Enum
    Public Prog As ClsProg
    Public conn As OleDbConnection
    Public connUte As SQLiteConnection
    Public percorsoDb As String
    Public old_percorsoDb As String
    Public percorsoUte As String
    Public percorsoAppl As String
    Public psswd As String
    Public dsZenvozo As DataSet
    Public Function StringaConn(tipo As ZenvozoIO.TipoConn, percorso As String, pwd As String) As String
        Throw New NotImplementedException()
    End Function
    Public Sub ChiudiConnServer()
        Throw New NotImplementedException()
    End Sub
    Public Sub ApriConnUte()
        Throw New NotImplementedException()
    End Sub
    Public Sub ImpostaDB()
        Throw New NotImplementedException()
    End Sub
End Module

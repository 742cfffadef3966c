' Stand-in for System.Data.OleDb (the Access engine, a Windows DLL that does not run under Mono):
' the OleDb types the program calls, declared in the global namespace so that they are found before
' System.Data's. It hands the work to SQLite: the file named by the connection string's Data Source
' is a SQLite database; Provider and password are accepted and not used. As with OleDb, parameters
' bind by position, and the Access "&" joins strings. An Access-style file holds the SQLite database
' after a 19-byte Access signature, so that, as on Windows, it does not begin with "SQLite": the
' database is worked on in a temporary copy, written back when its last connection closes. Any other
' non-empty file is refused on Open, as the Access engine refuses a file that is no database.
Imports System.Data.SQLite
Imports System.Text

''' <summary>
''' Connessione a un archivio (file SQLite al posto del file Access)
''' </summary>
Public Class OleDbConnection
    Inherits DbConnection
    Friend ReadOnly Cnn As New SQLiteConnection
    Private mConnStr As String
    Private mFile As String

    ''' <summary>Firma dei file Access (.accdb), seguita qui dall'archivio SQLite</summary>
    Private Shared ReadOnly Firma As Byte() = Encoding.ASCII.GetBytes(ChrW(0) & ChrW(1) & ChrW(0) & ChrW(0) & "Standard ACE DB")
    ''' <summary>File aperti: copia di lavoro e numero di connessioni aperte</summary>
    Private Shared ReadOnly Aperti As New Dictionary(Of String, Tuple(Of String, Integer))

    Public Sub New()
    End Sub
    Public Sub New(connectionString As String)
        Me.ConnectionString = connectionString
    End Sub

    ''' <summary>
    ''' Stringa di connessione Access: se ne usa solo Data Source, con "\" letto come "/"
    ''' </summary>
    Public Overrides Property ConnectionString As String
        Get
            Return mConnStr
        End Get
        Set(value As String)
            mConnStr = value
            Dim csb As New DbConnectionStringBuilder With {.ConnectionString = value}
            Dim file As Object = ""
            csb.TryGetValue("Data Source", file)
            Dim percorso As String = If(file, "").ToString.Replace("\", "/")
            mFile = If(percorso = "", "", IO.Path.GetFullPath(percorso))
        End Set
    End Property

    Public Shadows Function BeginTransaction() As OleDbTransaction
        Return New OleDbTransaction(Me, Cnn.BeginTransaction())
    End Function
    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Return BeginTransaction()
    End Function
    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New OleDbCommand("", Me)
    End Function
    Public Overrides Sub Open()
        If Cnn.State = ConnectionState.Open Then Exit Sub
        SyncLock Aperti
            Dim copia As Tuple(Of String, Integer) = Nothing
            If Not Aperti.TryGetValue(mFile, copia) Then
                copia = Tuple.Create(IO.Path.GetTempFileName(), 0)
                Dim dati As Byte() = If(IO.File.Exists(mFile), IO.File.ReadAllBytes(mFile), New Byte() {})
                If dati.Length >= Firma.Length AndAlso dati.Take(Firma.Length).SequenceEqual(Firma) Then
                    dati = dati.Skip(Firma.Length).ToArray
                ElseIf dati.Length > 0 Then
                    ' come il motore Access, un file che non è un archivio non si apre
                    Throw New IO.InvalidDataException($"Formato di database non riconosciuto: '{mFile}'.")
                End If
                IO.File.WriteAllBytes(copia.Item1, dati)
            End If
            Aperti(mFile) = Tuple.Create(copia.Item1, copia.Item2 + 1)
            Cnn.ConnectionString = New SQLiteConnectionStringBuilder With {.DataSource = copia.Item1, .Pooling = False}.ToString
        End SyncLock
        Cnn.Open()
    End Sub
    Public Overrides Sub Close()
        If Cnn.State = ConnectionState.Closed Then Exit Sub
        Cnn.Close()
        SyncLock Aperti
            Dim copia = Aperti(mFile)
            If copia.Item2 > 1 Then
                Aperti(mFile) = Tuple.Create(copia.Item1, copia.Item2 - 1)
                Exit Sub
            End If
            Aperti.Remove(mFile)
            Dim dati As Byte() = Firma.Concat(IO.File.ReadAllBytes(copia.Item1)).ToArray
            ' si riscrive il file solo se l'archivio è cambiato
            If Not (IO.File.Exists(mFile) AndAlso IO.File.ReadAllBytes(mFile).SequenceEqual(dati)) Then
                IO.File.WriteAllBytes(mFile, dati)
            End If
            IO.File.Delete(copia.Item1)
        End SyncLock
    End Sub
    Public Overrides Sub ChangeDatabase(databaseName As String)
        Cnn.ChangeDatabase(databaseName)
    End Sub
    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return Cnn.State
        End Get
    End Property
    Public Overrides ReadOnly Property Database As String
        Get
            Return Cnn.Database
        End Get
    End Property
    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Cnn.DataSource
        End Get
    End Property
    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return Cnn.ServerVersion
        End Get
    End Property
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Close() : Cnn.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>
''' Transazione sulla connessione
''' </summary>
Public Class OleDbTransaction
    Inherits DbTransaction
    Private ReadOnly mConn As OleDbConnection
    Private ReadOnly Tx As SQLiteTransaction

    Friend Sub New(conn As OleDbConnection, tx As SQLiteTransaction)
        mConn = conn : Me.Tx = tx
    End Sub
    Public Overrides Sub Commit()
        Tx.Commit()
    End Sub
    Public Overrides Sub Rollback()
        Tx.Rollback()
    End Sub
    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return Tx.IsolationLevel
        End Get
    End Property
    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return mConn
        End Get
    End Property
End Class

''' <summary>
''' Comando SQL Access. Ogni segnaposto (? o @nome, fuori dai testi tra apici) prende il parametro
''' successivo nell'ordine in cui è stato aggiunto, come in OleDb; il nome non conta.
''' </summary>
Public Class OleDbCommand
    Inherits DbCommand
    Private ReadOnly mPar As New OleDbParameterCollection

    Public Sub New()
    End Sub
    Public Sub New(cmdText As String, Optional connection As OleDbConnection = Nothing, Optional transaction As OleDbTransaction = Nothing)
        CommandText = cmdText : DbConnection = connection : DbTransaction = transaction
    End Sub

    Public Overrides Property CommandText As String
    Public Overrides Property CommandTimeout As Integer
    Public Overrides Property CommandType As CommandType = CommandType.Text
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource
    Protected Overrides Property DbConnection As DbConnection
    Protected Overrides Property DbTransaction As DbTransaction
    Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
        Get
            Return mPar
        End Get
    End Property
    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return mPar
        End Get
    End Property
    Protected Overrides Function CreateDbParameter() As DbParameter
        Return New OleDbParameter
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Using c = Prepara()
            Return c.ExecuteNonQuery()
        End Using
    End Function
    Public Overrides Function ExecuteScalar() As Object
        Using c = Prepara()
            Return c.ExecuteScalar()
        End Using
    End Function
    Public Shadows Function ExecuteReader() As OleDbDataReader
        Return ExecuteDbDataReader(CommandBehavior.Default)
    End Function
    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Dim c = Prepara()
        Try
            Return New OleDbDataReader(c.ExecuteReader(behavior), c)
        Catch
            c.Dispose()
            Throw
        End Try
    End Function
    Public Overrides Sub Cancel()
    End Sub
    Public Overrides Sub Prepare()
    End Sub

    ''' <summary>
    ''' Comando SQLite con il testo tradotto: i segnaposto diventano @p1, @p2... legati ai parametri
    ''' in ordine, e la concatenazione "&amp;" di Access diventa "||"
    ''' </summary>
    Private Function Prepara() As SQLiteCommand
        Dim t As String = CommandText
        Dim sql As New StringBuilder
        Dim n, i As Integer
        While i < t.Length
            Dim ch As Char = t(i)
            Dim fine As Integer = i
            If ch = "'"c OrElse ch = "["c Then
                ' testo o nome tra parentesi: copiato così com'è
                fine = t.IndexOf(If(ch = "["c, "]"c, ch), i + 1)
                If fine < 0 Then fine = t.Length - 1
                sql.Append(t, i, fine - i + 1)
            ElseIf ch = "?"c OrElse (ch = "@"c AndAlso i + 1 < t.Length AndAlso (Char.IsLetterOrDigit(t(i + 1)) OrElse t(i + 1) = "_"c)) Then
                If ch = "@"c Then
                    fine += 1
                    While fine + 1 < t.Length AndAlso (Char.IsLetterOrDigit(t(fine + 1)) OrElse t(fine + 1) = "_"c)
                        fine += 1
                    End While
                End If
                n += 1
                sql.Append("@p").Append(n)
            ElseIf ch = "&"c Then
                sql.Append("||")
            Else
                sql.Append(ch)
            End If
            i = fine + 1
        End While
        Dim c As New SQLiteCommand(sql.ToString, CType(DbConnection, OleDbConnection).Cnn)
        For k As Integer = 1 To Math.Min(n, mPar.Count)
            c.Parameters.AddWithValue("@p" & k, mPar(k - 1).Value)
        Next
        Return c
    End Function
End Class

''' <summary>
''' Parametro di un comando: conta solo il valore e la posizione
''' </summary>
Public Class OleDbParameter
    Inherits DbParameter
    Public Overrides Property DbType As DbType
    Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
    Public Overrides Property IsNullable As Boolean
    Public Overrides Property ParameterName As String
    Public Overrides Property Size As Integer
    Public Overrides Property SourceColumn As String
    Public Overrides Property SourceColumnNullMapping As Boolean
    Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
    Public Overrides Property Value As Object
    Public Overrides Sub ResetDbType()
    End Sub
End Class

''' <summary>
''' Parametri di un comando, nell'ordine in cui sono aggiunti
''' </summary>
Public Class OleDbParameterCollection
    Inherits DbParameterCollection
    Private ReadOnly lst As New List(Of DbParameter)

    Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
        Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
        lst.Add(p)
        Return p
    End Function
    Public Overrides Function Add(value As Object) As Integer
        lst.Add(CType(value, DbParameter))
        Return lst.Count - 1
    End Function
    Public Overrides Sub AddRange(values As Array)
        For Each v In values : Add(v) : Next
    End Sub
    Public Overrides Sub Clear()
        lst.Clear()
    End Sub
    Public Overrides Function Contains(value As Object) As Boolean
        Return lst.Contains(TryCast(value, DbParameter))
    End Function
    Public Overrides Function Contains(value As String) As Boolean
        Return IndexOf(value) >= 0
    End Function
    Public Overrides Sub CopyTo(array As Array, index As Integer)
        CType(lst, Collections.ICollection).CopyTo(array, index)
    End Sub
    Public Overrides ReadOnly Property Count As Integer
        Get
            Return lst.Count
        End Get
    End Property
    Public Overrides ReadOnly Property SyncRoot As Object
        Get
            Return lst
        End Get
    End Property
    Public Overrides Function GetEnumerator() As Collections.IEnumerator
        Return lst.GetEnumerator()
    End Function
    Protected Overrides Function GetParameter(index As Integer) As DbParameter
        Return lst(index)
    End Function
    Protected Overrides Function GetParameter(parameterName As String) As DbParameter
        Return lst(IndexOf(parameterName))
    End Function
    Public Overrides Function IndexOf(value As Object) As Integer
        Return lst.IndexOf(TryCast(value, DbParameter))
    End Function
    Public Overrides Function IndexOf(parameterName As String) As Integer
        Return lst.FindIndex(Function(p) p.ParameterName = parameterName)
    End Function
    Public Overrides Sub Insert(index As Integer, value As Object)
        lst.Insert(index, CType(value, DbParameter))
    End Sub
    Public Overrides Sub Remove(value As Object)
        lst.Remove(TryCast(value, DbParameter))
    End Sub
    Public Overrides Sub RemoveAt(index As Integer)
        lst.RemoveAt(index)
    End Sub
    Public Overrides Sub RemoveAt(parameterName As String)
        lst.RemoveAt(IndexOf(parameterName))
    End Sub
    Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
        lst(index) = value
    End Sub
    Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
        lst(IndexOf(parameterName)) = value
    End Sub
End Class

''' <summary>
''' Adattatore che riempie DataTable e DataSet con il comando di selezione
''' </summary>
Public Class OleDbDataAdapter
    Inherits DbDataAdapter

    Public Sub New(selectCommand As OleDbCommand)
        Me.SelectCommand = selectCommand
    End Sub
    Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
        Me.New(New OleDbCommand(selectCommandText, selectConnection))
    End Sub
    Public Shadows Property SelectCommand As OleDbCommand
        Get
            Return CType(MyBase.SelectCommand, OleDbCommand)
        End Get
        Set(value As OleDbCommand)
            MyBase.SelectCommand = value
        End Set
    End Property
End Class

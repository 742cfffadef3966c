' Stand-in for System.Data.OleDb.OleDbDataReader (the Access engine does not run under Mono): it
' reads the rows of a SQLite query, handing every call to System.Data.SQLite's reader.
Imports System.Data.SQLite

''' <summary>
''' Lettore delle righe di una interrogazione
''' </summary>
Public Class OleDbDataReader
    Inherits DbDataReader
    Private ReadOnly r As SQLiteDataReader
    Private ReadOnly cmd As SQLiteCommand

    Friend Sub New(reader As SQLiteDataReader, command As SQLiteCommand)
        r = reader : cmd = command
    End Sub

    ''' <summary>
    ''' Chiude il lettore e libera il comando SQLite che lo ha aperto
    ''' </summary>
    Public Overrides Sub Close()
        ' Besides closing the SQLite reader, this also disposes the command that ran the query,
        ' which the real OleDbDataReader.Close does not do to its command.
        r.Close() : cmd.Dispose()
    End Sub
    Public Overrides Function Read() As Boolean
        Return r.Read()
    End Function
    Public Overrides Function NextResult() As Boolean
        Return r.NextResult()
    End Function
    Public Overrides ReadOnly Property HasRows As Boolean
        Get
            Return r.HasRows
        End Get
    End Property
    Public Overrides ReadOnly Property IsClosed As Boolean
        Get
            Return r.IsClosed
        End Get
    End Property
    Public Overrides ReadOnly Property FieldCount As Integer
        Get
            Return r.FieldCount
        End Get
    End Property
    Public Overrides ReadOnly Property Depth As Integer
        Get
            Return r.Depth
        End Get
    End Property
    Public Overrides ReadOnly Property RecordsAffected As Integer
        Get
            Return r.RecordsAffected
        End Get
    End Property
    Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
        Get
            Return r.GetValue(ordinal)
        End Get
    End Property
    Default Public Overrides ReadOnly Property Item(name As String) As Object
        Get
            Return r.GetValue(r.GetOrdinal(name))
        End Get
    End Property
    Public Overrides Function GetOrdinal(name As String) As Integer
        Return r.GetOrdinal(name)
    End Function
    Public Overrides Function GetName(ordinal As Integer) As String
        Return r.GetName(ordinal)
    End Function
    Public Overrides Function GetDataTypeName(ordinal As Integer) As String
        ' Gives the type names SQLite reports, where the real OleDbDataReader gives OLE DB names
        ' such as DBTYPE_I4.
        Return r.GetDataTypeName(ordinal)
    End Function
    Public Overrides Function GetFieldType(ordinal As Integer) As Type
        Return r.GetFieldType(ordinal)
    End Function
    Public Overrides Function GetSchemaTable() As DataTable
        Return r.GetSchemaTable()
    End Function
    Public Overrides Function GetEnumerator() As Collections.IEnumerator
        Return r.GetEnumerator()
    End Function
    Public Overrides Function GetValue(ordinal As Integer) As Object
        Return r.GetValue(ordinal)
    End Function
    Public Overrides Function GetValues(values() As Object) As Integer
        Return r.GetValues(values)
    End Function
    Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
        Return r.IsDBNull(ordinal)
    End Function
    Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
        Return r.GetBoolean(ordinal)
    End Function
    Public Overrides Function GetByte(ordinal As Integer) As Byte
        Return r.GetByte(ordinal)
    End Function
    Public Overrides Function GetChar(ordinal As Integer) As Char
        Return r.GetChar(ordinal)
    End Function
    Public Overrides Function GetDateTime(ordinal As Integer) As Date
        Return r.GetDateTime(ordinal)
    End Function
    Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
        Return r.GetDecimal(ordinal)
    End Function
    Public Overrides Function GetDouble(ordinal As Integer) As Double
        Return r.GetDouble(ordinal)
    End Function
    Public Overrides Function GetFloat(ordinal As Integer) As Single
        Return r.GetFloat(ordinal)
    End Function
    Public Overrides Function GetGuid(ordinal As Integer) As Guid
        Return r.GetGuid(ordinal)
    End Function
    Public Overrides Function GetInt16(ordinal As Integer) As Short
        Return r.GetInt16(ordinal)
    End Function
    Public Overrides Function GetInt32(ordinal As Integer) As Integer
        Return r.GetInt32(ordinal)
    End Function
    Public Overrides Function GetInt64(ordinal As Integer) As Long
        Return r.GetInt64(ordinal)
    End Function
    Public Overrides Function GetString(ordinal As Integer) As String
        Return r.GetString(ordinal)
    End Function
    Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
        Return r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function
    Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
        Return r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function
End Class

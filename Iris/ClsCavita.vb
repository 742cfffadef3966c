''' <summary>
''' Cavità al di sotto del cassonetto di una persiana avvolgibile
''' </summary>
Public Class ClsCavita
    ''' <summary>
    ''' Id dell'ambiente
    ''' </summary>
    Public Namb As Integer
    ''' <summary>
    ''' aperture tra la cavità e il ambiente [m²]
    ''' </summary>
    Public T As Double
    Public P As Double
    ''' <summary>
    ''' aperture tra la cavità e l'esterno [m²]
    ''' </summary>
    Public Rs As Double
    ''' <summary>
    ''' permeabilità all'aria della persiana a tenda [m²]
    ''' </summary>
    Public Apert As Double

    ''' <summary>
    ''' Copia dell'oggetto
    ''' </summary>
    Public Function Clone() As ClsCavita
        ' Any new field must also be added here, to both Salva, to Apri and to CreaTab.
        Dim A As New ClsCavita
        With A
            .Namb = Namb
            .T = T
            .P = P
            .Rs = Rs
            .Apert = Apert
        End With
        Return A
    End Function

    ''' <summary>
    ''' This Access version does not create the table on failure, so the cavita table must already
    ''' exist. OleDb binds parameters by position, so their order must follow the VALUES list.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer, ByVal nr As Integer)
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("", cnn)
        cmd.CommandText = "INSERT INTO cavita (ID,nr,nAmb,T,P,Rs,Apert) " &
            "VALUES (@ID,@nr,@nAmb,@T,@P,@Rs,@Apert)"
        cmd.Parameters.AddWithValue("@ID", ID)
        cmd.Parameters.AddWithValue("@nr", nr)
        cmd.Parameters.AddWithValue("@nAmb", Me.Namb)
        cmd.Parameters.AddWithValue("@T", Me.T)
        cmd.Parameters.AddWithValue("@P", Me.P)
        cmd.Parameters.AddWithValue("@Rs", Me.Rs)
        cmd.Parameters.AddWithValue("@Apert", Me.Apert)
        cmd.ExecuteNonQuery()
    End Sub
    Public Sub Salva(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer, ByVal nr As Integer)
        Dim cmd As SQLite.SQLiteCommand
        cmd = New SQLite.SQLiteCommand("", cnn)
        cmd.CommandText = "INSERT INTO cavita (ID,nr,nAmb,T,P,Rs,Apert) " &
            "VALUES (@ID,@nr,@nAmb,@T,@P,@Rs,@Apert)"
        cmd.Parameters.AddWithValue("@ID", ID)
        cmd.Parameters.AddWithValue("@nr", nr)
        cmd.Parameters.AddWithValue("@nAmb", Me.Namb)
        cmd.Parameters.AddWithValue("@T", Me.T)
        cmd.Parameters.AddWithValue("@P", Me.P)
        cmd.Parameters.AddWithValue("@Rs", Me.Rs)
        cmd.Parameters.AddWithValue("@Apert", Me.Apert)
        ' Any failure is treated as a missing table: the table is created and the insert is tried
        ' once more. If the table already existed, CreaTab shows the error and the second attempt
        ' throws again.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTab(cnn)
            cmd.ExecuteNonQuery()
        End Try

    End Sub

    Public Sub Apri(ByVal dr As IDataReader)
        Namb = dr.Item("nAmb")
        T = dr.Item("T")
        P = dr.Item("P")
        Rs = dr.Item("Rs")
        Apert = dr.Item("Apert")

    End Sub

    Public Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer, ByVal nr As Integer)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        cmd = New OleDbCommand("SELECT * FROM cavita WHERE ID=@ID AND nr=@nr", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        cmd.Parameters.AddWithValue("@nr", nr)
        ' A failing query, such as a missing table, returns silently and leaves the fields
        ' unchanged. With several matching rows, only the first is read.
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try
        If dr.HasRows Then
            dr.Read()
            Me.Apri(dr)
        End If
        dr.Close()
    End Sub
  Public Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer, ByVal nr As Integer)
    Dim cmd As SQLite.SQLiteCommand
    Dim dr As SQLite.SQLiteDataReader

    cmd = New SQLite.SQLiteCommand("SELECT * FROM cavita WHERE ID=@ID AND nr=@nr", cnn)
    cmd.Parameters.AddWithValue("@ID", ID)
    cmd.Parameters.AddWithValue("@nr", nr)
    Try
      dr = cmd.ExecuteReader()
    Catch ex As Exception
      Exit Sub
    End Try
    If dr.HasRows Then
      dr.Read()
      Me.Apri(dr)
    End If
    dr.Close()
  End Sub
  Private Sub CreaTab(ByVal cnn As SQLite.SQLiteConnection)
        Dim sql As String
        Dim cmd As SQLite.SQLiteCommand

        ' Column names must match those used by Salva and Apri. SQLite ignores case in names, so
        ' Namb here matches nAmb there.
        sql = "CREATE TABLE cavita (
        ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        Namb BYTE DEFAULT 0,
        T DOUBLE DEFAULT 0,
        P DOUBLE DEFAULT 0, 
        Rs DOUBLE DEFAULT 0,
	    Apert DOUBLE DEFAULT 0)"
        cmd = New SQLite.SQLiteCommand(sql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class

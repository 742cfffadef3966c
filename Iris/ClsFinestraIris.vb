' Wraps a window as a one-layer wall element so it can travel through the same ClsPareteIris
' machinery as walls. The first entry of materiali stands in for the window: it holds the
' description, the frame thickness and a conductivity that CalcLambda back-computes from U, Rse
' and Rsi, and every setter and loader that touches those values recomputes it. Import runs in two
' steps: LoadDgv binds the finestre table to a grid and stores the connection in the grid's Tag,
' then Importa reads the ticked rows through that connection, so LoadDgv must run first.
Imports System.Collections.ObjectModel
Imports it.zenvozo.base
Public Class ClsFinestraIris
    Inherits ClsPareteIris
    ''' <summary>
    ''' Returns the base copy cast to this type; the cast throws at run time if the base copy is not
    ''' a ClsFinestraIris.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Return CType(MyBase.CreaCopia(), ClsFinestraIris)
    End Function

    Public Overloads Function Clone() As ClsFinestraIris
        Return CType(CreaCopia(), ClsFinestraIris)
    End Function

    ''' <summary>
    ''' Converts back to the base window type, taking description and frame thickness from the first
    ''' material and area and U from the fields; surface resistances are not carried over.
    ''' </summary>
    Public Function ToFinestra() As ClsFinestra
        Dim fi As New ClsFinestra

        With fi
            .Descr = materiali.Item(0).Descr
            .Area = mArea
            .U = mU
            .Telaio.Spess = materiali.Item(0).Spess
        End With
        Return fi
    End Function

#Region "Gesione importazione"

    Public Overrides Sub LoadDgv(cmd As IDbCommand, ByRef grdImp As System.Windows.Forms.DataGridView)
        Dim dt As DataTable
        Dim pk As String = ""

        ' WHERE 1=0 with SchemaOnly returns no rows, only column metadata, so the first column's
        ' name can be used as the key whatever it is called.
        cmd.CommandText = "SELECT * FROM finestre WHERE 1=0"
        Using rd As IDataReader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
            pk = rd.GetSchemaTable().Rows(0).Item("ColumnName").ToString
        End Using
        dt = New DataTable
        cmd.CommandText = String.Format("SELECT * FROM finestre ORDER BY {0}", pk)
        dt.Load(cmd.ExecuteReader)
        ' Renaming the key to ID and adding a chk column defaulting to False gives Importa a fixed
        ' layout: key in column 0, selection in chk.
        dt.Columns(pk).ColumnName = "ID"
        dt.Columns.Add(New DataColumn("chk", GetType(System.Boolean)) With {.DefaultValue = False})
        Try
            ' Painting is switched off while columns are rebound; the grid must already have at
            ' least five columns, of which column 2 is hidden.
            ZenvozoForm.SendMessage(grdImp.Handle, ZenvozoForm.WM_SETREDRAW, False, 0)
            grdImp.SuspendLayout()
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            grdImp.AutoGenerateColumns = False
            grdImp.Columns.Item(0).DataPropertyName = "chk"
            grdImp.Columns.Item(1).DataPropertyName = "descr"
            grdImp.Columns.Item(3).DataPropertyName = "U"
            grdImp.Columns.Item(4).DataPropertyName = "area"
            grdImp.Columns.Item(1).Visible = True
            grdImp.Columns.Item(2).Visible = False
            grdImp.Columns.Item(3).Visible = True
            grdImp.Columns.Item(4).Visible = True
            grdImp.Columns.Item(3).HeaderCell.Value = "Uw [W/m²K]"
            grdImp.Columns.Item(4).HeaderCell.Value = "Aw [m²]"
            grdImp.Columns.Item(3).DefaultCellStyle.Format = "F3"
            grdImp.Columns.Item(4).DefaultCellStyle.Format = "F2"
            grdImp.DataSource = dt
        Finally
            grdImp.ResumeLayout()
            ZenvozoForm.SendMessage(grdImp.Handle, ZenvozoForm.WM_SETREDRAW, True, 0)
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)

            grdImp.Refresh()
            grdImp.CurrentCell = Nothing
            grdImp.Tag = cmd.Connection
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new window only for each ticked row, reloading it from the database by the key in
    ''' column 0 rather than from the grid values.
    ''' </summary>
    Public Overrides Function Importa(ByRef grdImp As System.Windows.Forms.DataGridView) As IEnumerable(Of ClsInvolucro)
        Dim ocEl As New ObservableCollection(Of ClsInvolucro)
        Dim dt As DataTable

        dt = CType(grdImp.DataSource, DataTable)
        For Each dr As DataRow In dt.Rows()
            If Not CType(dr.Item("chk"), Boolean) Then Continue For
            Dim id As Integer = CInt(dr.Item(0))
            Dim fin As New ClsFinestraIris
            ' The Tag type picks the provider; anything that is not an OleDbConnection is cast to
            ' a SQLite connection.
            If TypeOf grdImp.Tag Is OleDbConnection Then
                fin.Apri(CType(grdImp.Tag, OleDbConnection), id)
            Else
                fin.Apri(CType(grdImp.Tag, SQLite.SQLiteConnection), id)
            End If
            ' A zero frame thickness after loading means the record gave none, so the user is
            ' asked for one in metres.
            If fin.Spess = 0 Then
                Dim strS As String
                strS = InputBox(String.Format("Inserisci lo spessore del telaio dell'elemento '{0}':", fin.Descr), "Spessore telaio [m]")
                fin.Spess = ZenvozoUtil.Val(strS)
            End If
            ocEl.Add(fin)
        Next
        Return ocEl
    End Function
#End Region

#Region "Salva - Apri"
    Public Overrides Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        cmd = New OleDbCommand("SELECT * FROM finestre WHERE ID=@id", cnn)
        cmd.Parameters.AddWithValue("@id", ID)
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            Throw
        End Try
        If dr.HasRows Then
            dr.Read()
            Me.Apri(dr)
        End If
        dr.Close()
        If materiali(0).Spess = 0 Then
            Try
                cmd.CommandText = "SELECT spess FROM finTelai WHERE IDfin=@id"
                ' ExecuteScalar returns Nothing when no row matches, which CDbl turns into 0;
                ' other errors are ignored and the thickness stays 0.
                materiali(0).Spess = CDbl(cmd.ExecuteScalar)
            Catch
            End Try
        End If
        CalcLambda()
    End Sub
    ''' <summary>
    ''' SQLite files may key the same tables either as ID or as IDfin, so each query is retried once
    ''' with the column renamed.
    ''' </summary>
    Public Overrides Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As SQLite.SQLiteCommand
        Dim dr As SQLite.SQLiteDataReader

        cmd = New SQLite.SQLiteCommand("SELECT * FROM finestre WHERE ID=@id", cnn)
        cmd.Parameters.AddWithValue("@id", ID)
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            Try
                ' Replace is case-sensitive, so only the column name changes and @id stays intact,
                ' e.g. WHERE ID=@id becomes WHERE IDfin=@id.
                cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
                dr = cmd.ExecuteReader()
            Catch
                Throw
            End Try
        End Try
        If dr.HasRows Then
            dr.Read()
            Me.Apri(dr)
        End If
        dr.Close()
        If materiali(0).Spess = 0 Then
            Try
                cmd.CommandText = "SELECT spess FROM finTelai WHERE ID=@id"
                materiali(0).Spess = CDbl(cmd.ExecuteScalar)
            Catch ex As Exception
                Try
                    cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
                    materiali(0).Spess = CDbl(cmd.ExecuteScalar)
                Catch
                End Try
            End Try
        End If
        CalcLambda()
    End Sub
    ''' <summary>
    ''' Column reads are optional in steps: area may be absent, U is read from Uw or else from U,
    ''' and spess and mu share one Try, so a missing spess also skips mu.
    ''' </summary>
    Public Overrides Sub Apri(DR As IDataReader)
        Descr = DR.Item("descr").ToString
        materiali(0).Descr = DR.Item("descr").ToString
        Try
            Area = DR.Item("area")
        Catch
        End Try
        Try
            mU = DR.Item("Uw")
        Catch ex As Exception
            mU = DR.Item("U")
        End Try
        Try
            materiali(0).Spess = DR.Item("spess")
            materiali(0).Mu = DR.Item("mu")
        Catch

        End Try
        CalcLambda()
    End Sub

    ''' <summary>
    ''' The insert runs inside a transaction that is rolled back and rethrown on any error and
    ''' disposed in every case.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDbConnection, ID As Integer)
        Dim cmd As OleDbCommand
        Dim tran As OleDbTransaction
        Dim prm As OleDbParameterCollection
        'Apro transazione
        tran = cnn.BeginTransaction()
        Try
        'CREO IL COMANDO
        cmd = New OleDbCommand("", cnn)
        cmd.Transaction = tran
        cmd.CommandText = "INSERT INTO finestre (ID, descr, Uw, spess, mu, area) VALUES (@ID, @descr, @Uw, @spess, @mu, @area)"
        With cmd
            'aggancio i parametri
            prm = .Parameters
            prm.AddWithValue("@ID", ID)
            prm.AddWithValue("@descr", Descr)
            prm.AddWithValue("@Uw", U)
            prm.AddWithValue("@spess", Spess)
            prm.AddWithValue("@mu", materiali(0).Mu)
            prm.AddWithValue("@area", Area)
            prm = Nothing
            .ExecuteNonQuery()
        End With
        tran.Commit()
        Catch
            tran.Rollback()
            Throw
        Finally
            tran.Dispose()
        End Try
    End Sub
#End Region

#Region "Costruttori"
    ''' <summary>
    ''' Every member that uses materiali(0) depends on this single frame material being added here;
    ''' Mu is fixed at 1000000.
    ''' </summary>
    Public Sub New()
        materiali.Add(New ClsMateriale With {.cat = "SER", .Mu = 1000000.0})
    End Sub
    ''' <summary>
    ''' Descr is set while materiali is still empty, so it goes to the base description; the
    ''' material added next receives the same text.
    ''' </summary>
    Public Sub New(fi As it.zenvozo.base.ClsFinestra)
        Descr = fi.Descr
        mArea = fi.Area
        mU = fi.U
        mRse = fi.Trasp.Rse
        mRsi = fi.Trasp.Rsi
        materiali.Add(New ClsMateriale With {.Descr = fi.Descr, .cat = "SER", .Spess = fi.Telaio.Spess, .Mu = 1000000.0})
        CalcLambda()
    End Sub
#End Region

    ''' <summary>
    ''' Solves thickness over the layer resistance left after the surface resistances: U 2, Rse
    ''' 0.04, Rsi 0.13, thickness 0.07 gives 0.07 / (0.5 - 0.17), about 0.212.
    ''' </summary>
    Private Sub CalcLambda()
        materiali(0).Lambda = materiali(0).Spess / ((1 / mU) - mRse - mRsi)
    End Sub
    ''' <summary>
    ''' Resistenza specifica esterna della finestra
    ''' </summary>
    Overrides Property Rse() As Double
        Get
            Return mRse
        End Get
        Set(ByVal value As Double)
            mRse = value
            CalcLambda()
        End Set
    End Property
    ''' <summary>
    ''' Resistenza specifica interna della finestra
    ''' </summary>
    Overrides Property Rsi() As Double
        Get
            Return mRsi
        End Get
        Set(ByVal value As Double)
            mRsi = value
            CalcLambda()
        End Set
    End Property

    ''' <summary>
    ''' With exactly one material the description lives in that material, otherwise in the base;
    ''' change notification fires only when the value actually differs.
    ''' </summary>
    Public Overrides Property Descr As String
        Get
            If materiali.Count = 1 Then
                Return materiali.Item(0).Descr
            Else
                Return MyBase.Descr
            End If

        End Get
        Set(ByVal Value As String)
            If Not String.Equals(Descr, value) Then
                If materiali.Count = 1 Then
                    materiali.Item(0).Descr = value
                Else
                    MyBase.Descr = value
                End If
                NotifyPropertyChanged("Descr")
            End If
        End Set
    End Property
    Public Overrides Property Spess As Double
        Get
            Return materiali.Item(0).Spess
        End Get
        Set(ByVal Value As Double)
            materiali.Item(0).Spess = Value
            CalcLambda()
        End Set
    End Property

    ''' <summary>
    ''' Trasmittanza propria della superficie in [W/m²K]
    ''' </summary>
    Overrides Property U As Double
        Get
            Return mU
        End Get
        Set(ByVal value As Double)
            ' mRes is updated only for positive U, so zero or negative values leave the previous
            ' resistance in place.
            mU = value
            If mU > 0 Then mRes = 1 / mU
            CalcLambda()
        End Set
    End Property
End Class

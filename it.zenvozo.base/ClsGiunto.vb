''' <summary>
''' Holds a joint element of the envelope: a category looked up in categoriePonti, an insulation
''' position, a linear transmittance Psi and nine ClsOmbra entries whose quantities and fractions
''' give the effective length. PsiLim combines the category, the position and the project's climate
''' zone letter to read a limit from zenvozoIO.Prog.PsiLim. Psi and LunghTot are filled on demand
''' through the GetPsi and GetLunghTot events that a listener answers, and changes to either raise
''' SetUcalc; changing BMiglio clears Psi so the next read asks again. Apri reads one row from ponti
''' or finGiunti as chosen by mTipo, while Salva writes to those tables and to grafPonti and
''' ponProg, adding missing columns or renaming the key column when a statement fails. LoadDgv fills
''' an import grid and Importa turns its checked rows into new joints.
''' </summary>
Public Class ClsGiunto
    Inherits ClsInvolucro
    Implements ClsInvolucro.IOmbra

#Region "Proprieta"

    ''' <summary>
    ''' Category key into categoriePonti; empty means no category, which makes Tipo return "" and
    ''' PsiLim Nothing.
    ''' </summary>
    Private mCat As String = ""
    Property Cat As String
        Get
            Return mCat
        End Get
        Set(value As String)
            ' Notifies PsiLim, the value derived from the category, rather than Cat itself;
            ' assigning the same value raises nothing.
            If Not mCat = value Then
                mCat = value
                OnPropertyChanged("PsiLim")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shows the category as "key - description". A category whose Item2 is negative is first
    ''' replaced, through the Cat setter, by the key whose Item2 is its positive counterpart, e.g.
    ''' Item2 -2 becomes the key with Item2 2; First requires such a key to exist.
    ''' </summary>
    Property Tipo As String
        Get
            If String.IsNullOrEmpty(Cat) Then
                Return ""
            End If
            If categoriePonti(Cat).Item2 < 0 Then
                Cat = categoriePonti.ToList.Where(Function(x) x.Value.Item2 = -categoriePonti(Cat).Item2).First.Key
            End If
            Return $"{Cat} - {categoriePonti(Cat).Item1}"
        End Get
        Set(value As String)
            ' Keeps the text before the first hyphen, trimmed, so "K1 - text" sets Cat to "K1".
            Cat = value.Split("-")(0).Trim
        End Set
    End Property

    ''' <summary>
    ''' Index into mBposIsoDescr; -1 means no position chosen.
    ''' </summary>
    Private mBposIso As Integer = -1
    Private ReadOnly mBposIsoDescr As New List(Of String) From {"sul lato esterno", "sul lato interno", "in intercapedine"}
    Property BposIso As Integer
        Set(value As Integer)
            If mBposIso = value Then Exit Property

            mBposIso = value
            OnPropertyChanged("PsiLim")
        End Set
        Get
            Return mBposIso
        End Get
    End Property
    Property BposIsoDescr As String
        Get
            ' Categories with Item2 0 take no insulation position, so their description stays
            ' empty even when an index is stored.
            If BposIso = -1 OrElse categoriePonti(Cat).Item2 = 0 Then
                Return ""
            Else
                Return mBposIsoDescr(BposIso)
            End If
        End Get
        Set(value As String)
            ' Text not in the list makes IndexOf return -1, which clears the position.
            BposIso = mBposIsoDescr.IndexOf(value)
        End Set
    End Property
    ''' <summary>
    ''' Selects the table Apri reads: 0 for ponti keyed by IDpar, any other value for finGiunti
    ''' keyed by ID, with tipo matched against this value in both.
    ''' </summary>
    Public mTipo As Byte

    ReadOnly Property PsiLim As Double?
        Get
            ' No limit without a category, for categories with Item2 0, or without a position.
            If String.IsNullOrEmpty(Cat) _
            OrElse categoriePonti(Cat).Item2 = 0 _
            OrElse BposIso < 0 Then
                Return Nothing
            End If
            ' The climate zone letter picks the column (Asc minus 65 maps "A" to 0) and the
            ' absolute Item2 minus one picks the row of the table for the current position; e.g.
            ' Item2 -3, position 1 and zone "C" read PsiLim(1)(2, 2). A character below "A" gives
            ' 0.
            Return If(Asc(zenvozoIO.Prog.Clima.ZC) - 65 < 0, 0.0, zenvozoIO.Prog.PsiLim(BposIso)(Math.Abs(categoriePonti(Cat).Item2) - 1, Asc(zenvozoIO.Prog.Clima.ZC) - 65))
        End Get
    End Property

    Dim mColore As Color = Color.Black
    Property Colore As Color
        Get
            ' A stored black turns red while Psi is non-zero; reading Psi here can raise GetPsi.
            If Psi <> 0 AndAlso (mColore.R = 0 And mColore.G = 0 And mColore.B = 0) Then
                Return Color.Red
            Else
                Return mColore
            End If
        End Get
        Set(value As Color)
            mColore = value
        End Set
    End Property

#Region "Ombre"

#Region "Lunghezza"

    Public Property Lungh0 As Double
        Get
            ' Length of the first shade entry; needs Ombre filled by the constructor or by
            ' assignment.
            Return Ombre(0).Qta
        End Get
        Set(value As Double)
            Ombre(0).Qta = value
        End Set
    End Property
    Public Property Perc0 As Double
        Get
            ' Kept as a fraction and exposed as a percentage: 50 is stored as 0.5.
            Return Ombre(0).Perc * 100
        End Get
        Set(value As Double)
            Ombre(0).Perc = value / 100
        End Set
    End Property

#End Region

#Region "Trasmittanza"
    ''' <summary>
    ''' Raised when Psi is read as 0, so a handler can compute and assign it.
    ''' </summary>
    Public Event GetPsi()
    Dim mPsi As Double
    Property Psi As Double
        Get
            ' Zero counts as not computed: a handler that assigns Psi during the event makes this
            ' read return the new value.
            If mPsi = 0 Then RaiseEvent GetPsi()
            Return mPsi
        End Get
        Set(value As Double)
            If mPsi <> value Then
                mPsi = value
                ' Fires only on a real change, so listeners recompute what depends on Psi.
                RaiseEvent SetUcalc()
            End If
        End Set
    End Property
#End Region

#Region "Area"

    Public Event GetLunghTot()
    Dim mLunghTot As Double
    Property LunghTot As Double
        Get
            ' Handlers may refresh mLunghTot before the shade sum is taken.
            RaiseEvent GetLunghTot()

            Dim dSum = (From j In Enumerable.Range(0, 9) Select Ombre(j).Qta * Ombre(j).Perc).Sum

            ' Convert.ToByte turns the test into 1 or 0, so the shade sum replaces mLunghTot
            ' whenever it is positive: one entry with Qta 4 and Perc 0.5 gives 2, while all-zero
            ' entries return mLunghTot.
            Return mLunghTot - Convert.ToByte(dSum > 0) * (mLunghTot - dSum)

        End Get
        Set(ByVal value As Double)
            If mLunghTot <> value Then
                mLunghTot = value
                RaiseEvent SetUcalc()
            End If
        End Set
    End Property
    Dim mBMiglio As Boolean
    Property BMiglio As Boolean
        Get
            Return mBMiglio
        End Get
        Set(value As Boolean)
            If mBMiglio <> value Then
                mBMiglio = value
                ' Clearing Psi makes the next read raise GetPsi, so the value is obtained again
                ' for the new setting.
                Psi = 0
            End If
        End Set
    End Property

#End Region

#End Region
    ''' <summary>
    ''' Nine slots, indices 0 to 8, matching the loops that clone and save the shades.
    ''' </summary>
    Private mOmbre(8) As ClsOmbra
    Public Overridable Property Ombre As ClsOmbra() Implements ClsInvolucro.IOmbra.Ombre
        Get
            Return mOmbre
        End Get
        Set(value As ClsOmbra())
            mOmbre = value
        End Set
    End Property

#End Region


#Region "New,  Import, Clone"
    Public Sub New()
        If Not zenvozoIO.Prog Is Nothing AndAlso
            Not zenvozoIO.Prog.Clima Is Nothing Then
            ' Shade entries are created only when a project with climate data is loaded; otherwise
            ' the nine slots stay Nothing.
            Ombre = [Enumerable].Range(0, 9).Select(Function(j) New ClsOmbra(j, 2)).ToArray
        End If
    End Sub

    Protected Overrides Function CreaCopia() As ClsInvolucro

        ' Builds a new joint instead of using the base MemberwiseClone, so the copy has its own
        ' Ombre array and no event handlers.
        Dim oRet = New ClsGiunto()
        With oRet
            .Descr = Me.mDescr
            ' Backing fields are copied directly so the copy raises no SetUcalc and no Psi reset;
            ' Cat and BposIso go through setters whose notifications have no listeners yet.
            .mBMiglio = Me.mBMiglio
            .Cat = Me.Cat
            .BposIso = Me.BposIso
            .mPsi = Me.mPsi
            For j = 0 To 8
                ' Each slot takes the Clone of the matching original entry; mOmbre is declared
                ' with nine slots, so this works even when the constructor left them Nothing.
                .Ombre(j) = Me.Ombre(j).Clone
            Next
            .mLunghTot = Me.mLunghTot
            .mColore = Me.mColore
        End With
        Return oRet

    End Function

    Public Function Clone() As ClsGiunto
        Return CreaCopia()
    End Function

    Public Overrides Sub LoadDgv(cmd As IDbCommand, ByRef grdImp As DataGridView)
        Dim dt As New DataTable
        cmd.CommandText = "SELECT * FROM ponti ORDER BY 1"
        dt.Load(cmd.ExecuteReader)
        ' Extra columns filled per row from categoriePonti (description and Item2) plus an
        ' unchecked selection flag.
        dt.Columns.Add("catDescr", GetType(String))
        dt.Columns.Add("catTipoPsi", GetType(Double))
        dt.Columns.Add(New DataColumn("chk", GetType(Boolean)) With {.DefaultValue = False})

        For Each dr As DataRow In dt.Rows
            Dim sCat = dr("cat").ToString()
            ' Every cat value in the table must be a key of categoriePonti.
            dr("catDescr") = categoriePonti(sCat).Item1
            dr("catTipoPsi") = categoriePonti(sCat).Item2
        Next

        Try
            ' Redraw and automatic sizing are off while the data source is bound; Finally restores
            ' them even if binding fails.
            ZenvozoForm.SendMessage(grdImp.Handle, ZenvozoForm.WM_SETREDRAW, False, 0)
            grdImp.SuspendLayout()

            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            grdImp.AutoGenerateColumns = False
            ' The grid must already have at least five columns in this order: check, description,
            ' category, internal Psi, external Psi.
            grdImp.Columns(0).DataPropertyName = "chk"
            grdImp.Columns(1).DataPropertyName = "descr"
            grdImp.Columns(2).DataPropertyName = "catDescr"
            grdImp.Columns(3).DataPropertyName = "PsiInt"
            grdImp.Columns(4).DataPropertyName = "PsiEst"

            grdImp.Columns(2).Visible = True
            grdImp.Columns(3).Visible = True
            grdImp.Columns(4).Visible = True

            grdImp.Columns(3).HeaderCell.Value = "Ψi" & vbCrLf & "[W/mK]"
            grdImp.Columns(4).HeaderCell.Value = "Ψe" & vbCrLf & "[W/mK]"

            grdImp.Columns(3).DefaultCellStyle.Format = "F3"
            grdImp.Columns(4).DefaultCellStyle.Format = "F3"

            ' For one product name, categories with Item2 0 are hidden from the view.
            If My.Application.Info.ProductName = "Pan" Then
                dt.DefaultView.RowFilter = "catTipoPsi<>0"
            End If

            grdImp.DataSource = dt

        Finally
            grdImp.ResumeLayout()
            ZenvozoForm.SendMessage(grdImp.Handle, ZenvozoForm.WM_SETREDRAW, True, 0)
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
            grdImp.Refresh()
            grdImp.CurrentCell = Nothing
        End Try

    End Sub
    Public Overrides Function Importa(ByRef grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Dim oc As New ObjectModel.ObservableCollection(Of ClsInvolucro)
        ' Reads the DataTable bound by LoadDgv, so that call must come first.
        Dim dt As DataTable = grdImp.DataSource
        For Each dr As DataRow In dt.Rows
            If Not Convert.ToBoolean(dr("chk")) Then Continue For

            Dim oGiu As New ClsGiunto
            With oGiu
                .Descr = dr("descr").ToString
                .Cat = dr("cat").ToString

                ' The grid's Tag picks the value: 1 takes PsiInt, anything else PsiEst.
                .Psi = If(CByte(grdImp.Tag) = 1, CDbl(dr("PsiInt")), CDbl(dr("PsiEst")))
                If dt.Columns.Contains("bPosIso") Then
                    .BposIso = CInt(dr("bPosIso"))
                    ' A stored 255 is read as no position, -1.
                    If .BposIso = 255 Then .BposIso = -1
                End If
            End With
            oc.Add(oGiu)

        Next
        Return oc
    End Function
#End Region

#Region "Load,Save"
    ''' <summary>
    ''' Raised when Psi or the stored total length changes.
    ''' </summary>
    Public Event SetUcalc()

    Overrides Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim cmd As New OleDbCommand
        Dim sTab, sKey As String
        If mTipo = 0 Then
            sTab = "ponti" : sKey = "IDpar"
        Else
            sTab = "finGiunti" : sKey = "ID"
        End If
        Dim sCmd = $"SELECT * FROM {sTab} WHERE {sKey}={ID} AND tipo={mTipo}"
        cmd.Connection = cnn
        cmd.CommandText = sCmd
        Dim DR As OleDbDataReader
        ' On failure the query is retried with each "ID" in its text replaced by IDpon or IDfin,
        ' for tables whose key column has that name; only the first matching row is read.
        Try
            DR = cmd.ExecuteReader
        Catch
            If mTipo = 0 Then
                cmd.CommandText = sCmd.Replace("ID", "IDpon")
            Else
                cmd.CommandText = sCmd.Replace("ID", "IDfin")
            End If
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Me.Apri(DR)
        End If
        DR.Close()
    End Sub
    ''' <summary>
    ''' Same lookup as the OleDb overload, on a SQLite connection.
    ''' </summary>
    Overrides Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand
        Dim sTab, sKey As String
        If mTipo = 0 Then
            sTab = "ponti" : sKey = "IDpar"
        Else
            sTab = "finGiunti" : sKey = "ID"
        End If
        Dim sCmd = $"SELECT * FROM {sTab} WHERE {sKey}={ID} AND tipo={mTipo}"
        cmd.Connection = cnn
        cmd.CommandText = sCmd
        Dim DR As SQLite.SQLiteDataReader
        Try
            DR = cmd.ExecuteReader
        Catch
            If mTipo = 0 Then
                cmd.CommandText = sCmd.Replace("ID", "IDpon")
            Else
                cmd.CommandText = sCmd.Replace("ID", "IDfin")
            End If
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Me.Apri(DR)
        End If
        DR.Close()
    End Sub
    Overrides Sub Apri(DR As IDataReader)

        ' Column names are collected once so optional columns are read only when present; psi is
        ' read without a check.
        Dim lstCol As HashSet(Of String) = (From i In Enumerable.Range(0, DR.FieldCount) Select DR.GetName(i)).ToHashSet
        ' Backing fields for bMiglio, psi and colour are set directly, so loading neither clears
        ' Psi nor raises SetUcalc.
        If lstCol.Contains("bMiglio") Then mBMiglio = Convert.ToBoolean(DR("bMiglio"))
        If lstCol.Contains("descr") Then Descr = DR("descr").ToString
        If lstCol.Contains("cat") Then Cat = DR("cat").ToString
        If lstCol.Contains("bPosIso") Then BposIso = CInt(DR("bPosIso"))
        mPsi = CDbl(DR("psi"))
        If lstCol.Contains("lungh") Then Ombre(0).Qta = CDbl(DR("lungh"))
        ' Without perc the first shade counts in full.
        If lstCol.Contains("perc") Then
            Ombre(0).Perc = CDbl(DR("perc"))
        Else
            Ombre(0).Perc = 1
        End If
        If lstCol.Contains("R") AndAlso lstCol.Contains("G") AndAlso lstCol.Contains("B") Then
            mColore = Color.FromArgb(CByte(DR("R")), CByte(DR("G")), CByte(DR("B")))
        Else
            ' Without colour columns the colour follows psi: black when 0, red otherwise.
            mColore = If(mPsi = 0, Color.Black, Color.Red)
        End If

    End Sub
    Overloads Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, i As Integer, j As Integer, ti As Byte)
        Dim cmd As New OleDbCommand("", cnn)
        ' A failing insert is ignored and the updates below set psi, perc and colour on the same
        ' zone, structure, i, j and bTipo key, so an existing row is overwritten.
        cmd.CommandText = $"INSERT INTO grafPonti (IDzona, IDstrutt, i, j, bTipo, cat, descr) VALUES ({IDzona},{IDstrutt},{i},{j},{ti},?,?)"
        cmd.Parameters.AddWithValue("@cat", If(Cat, ""))
        cmd.Parameters.AddWithValue("@descr", If(Descr, ""))
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        cmd.Parameters.Clear()
        ' perc gets the first shade fraction below 1, scanning entries 0 to 8, or 1 if none:
        ' fractions 1, 0.7, 0.4 give 0.7.
        Dim dPerc As Double = 1
        For jj = 0 To 8
            If Ombre(jj).Perc < 1 Then dPerc = Ombre(jj).Perc : Exit For
        Next
        ' Reading Psi may raise GetPsi, and Colore may give red for a stored black.
        cmd.CommandText = $"UPDATE grafPonti SET psi={VirgPunto(Psi.ToString)}, perc={VirgPunto(dPerc.ToString)} WHERE IDzona={IDzona} AND IDstrutt={IDstrutt} AND i={i} AND j={j} AND bTipo={ti}"
        cmd.ExecuteNonQuery()

        cmd.CommandText = $"UPDATE grafPonti SET R={Colore.R}, G={Colore.G}, B={Colore.B} WHERE IDzona={IDzona} AND IDstrutt={IDstrutt} AND i={i} AND j={j} AND bTipo={ti}"
        cmd.ExecuteNonQuery()

    End Sub
    Overrides Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, IDpon As Integer, IDprog As Integer)
        ' Links the joint to zone, structure and project, then each of the nine shades saves
        ' itself under IDpon.
        Dim cmd As New OleDbCommand("INSERT INTO ponProg (IDzona, IDstrutt, IDpon, IDprog) VALUES (@IDzona, @IDstrutt, @IDpon, @IDprog)", cnn)
        With cmd.Parameters
            .AddWithValue("@IDzona", IDzona)
            .AddWithValue("@IDstrutt", IDstrutt)
            .AddWithValue("@IDpon", IDpon)
            .AddWithValue("@IDprog", IDprog)
        End With
        cmd.ExecuteNonQuery()
        For j = 0 To 8
            Ombre(j).Salva(cnn, IDpon)
        Next
    End Sub

    Overloads Sub Salva(cnn As OleDbConnection, ID As Integer, ti As Byte, sTab As String, Optional IDpar As Integer = 0)
        Dim cmd As New OleDbCommand("", cnn)
        'tipo=0        tipo=1
        'id = idpon    id = IDfin
        'IDpar=IDpar   id = 0
        If IDpar = 0 Then
            ' IDpar 0 leaves the IDpar column out; a failing insert is ignored.
            cmd.CommandText = $"INSERT INTO {sTab} (ID, tipo, psi, lungh, bMiglio) VALUES ({ID},{ti},{VirgPunto(mPsi.ToString)},{VirgPunto(Ombre(0).Qta.ToString)},{mBMiglio})"
        Else
            cmd.CommandText = $"INSERT INTO {sTab} (ID, IDpar, tipo, psi, lungh, bMiglio) VALUES ({ID},{IDpar},{ti},{VirgPunto(mPsi.ToString)},{VirgPunto(Ombre(0).Qta.ToString)},{mBMiglio})"
        End If
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        ' Only tipo 0 rows get descr, cat, perc, bPosIso and colour. Each update that fails adds
        ' its column with the default shown and runs again; a positive IDpar narrows the match.
        If ti = 0 Then
            Dim cmdAlter As New OleDbCommand("", cnn)
            cmd.CommandText = $"UPDATE {sTab} SET descr='{Apo2(Descr)}' WHERE ID={ID} AND tipo=0"
            If IDpar > 0 Then cmd.CommandText &= $" AND IDpar={IDpar}"
            cmd.ExecuteNonQuery()
            Try
                cmd.CommandText = $"UPDATE {sTab} SET cat=? WHERE ID={ID} AND tipo=0"
                If IDpar > 0 Then cmd.CommandText &= $" AND IDpar={IDpar}"
                ' OleDb parameters are positional, so the ? receives this value.
                cmd.Parameters.AddWithValue("@cat", If(Cat, ""))
                cmd.ExecuteNonQuery()
            Catch
                cmdAlter.CommandText = $"ALTER TABLE {sTab} ADD cat TEXT"
                cmdAlter.ExecuteNonQuery()
                cmd.ExecuteNonQuery()
            End Try
            ' Cleared so the later statements run without the cat parameter.
            cmd.Parameters.Clear()
            Try
                cmd.CommandText = $"UPDATE {sTab} SET perc={VirgPunto(Ombre(0).Perc.ToString)} WHERE ID={ID} AND tipo=0"
                If IDpar > 0 Then cmd.CommandText &= $" AND IDpar={IDpar}"
                cmd.ExecuteNonQuery()
            Catch
                cmdAlter.CommandText = $"ALTER TABLE {sTab} ADD perc DOUBLE DEFAULT 1"
                cmdAlter.ExecuteNonQuery()
                cmd.ExecuteNonQuery()

            End Try

            Try
                cmd.CommandText = $"UPDATE {sTab} SET bPosIso='{BposIso}' WHERE ID={ID} AND tipo=0"
                If IDpar > 0 Then cmd.CommandText &= $" AND IDpar={IDpar}"
                cmd.ExecuteNonQuery()
            Catch
                cmdAlter.CommandText = $"ALTER TABLE {sTab} ADD bPosIso INTEGER DEFAULT 0"
                cmdAlter.ExecuteNonQuery()
                cmd.ExecuteNonQuery()
            End Try

            Try
                cmd.CommandText = $"UPDATE {sTab} SET R={Colore.R}, G={Colore.G}, B={Colore.B} WHERE ID={ID} AND tipo=0"
                If IDpar > 0 Then cmd.CommandText &= $" AND IDpar={IDpar}"
                cmd.ExecuteNonQuery()
            Catch
                cmdAlter.CommandText = $"ALTER TABLE {sTab} ADD R BYTE DEFAULT 0"
                cmdAlter.ExecuteNonQuery()
                cmdAlter.CommandText = $"ALTER TABLE {sTab} ADD G BYTE DEFAULT 0"
                cmdAlter.ExecuteNonQuery()
                cmdAlter.CommandText = $"ALTER TABLE {sTab} ADD B BYTE DEFAULT 0"
                cmdAlter.ExecuteNonQuery()
                cmd.ExecuteNonQuery()
            End Try

        End If
    End Sub
    Overloads Sub Salva(cnn As SQLite.SQLiteConnection, ID As Integer, ti As Byte, sTab As String)
        Dim cmd As New SQLite.SQLiteCommand("", cnn)
        ' Unlike the OleDb overload this writes the Psi, LunghTot and BMiglio properties, so
        ' reading them may raise GetPsi and GetLunghTot, and lungh gets the shade-weighted total
        ' when that is positive.
        cmd.CommandText = $"INSERT INTO {sTab} (ID,tipo,psi,lungh,bMiglio) VALUES ({ID},{ti},{VirgPunto(Psi.ToString)},{VirgPunto(LunghTot.ToString)},{BMiglio})"
        Dim sCmd As String
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception When ex.Message Like "*no such table*"
            ' A missing table is created and the insert repeated.
            CreaTabella(cnn, sTab)
            cmd.ExecuteNonQuery()
        Catch
            ' Any other failure renames a key column named IDpon or IDfin to ID and retries; a
            ' second failure is ignored.
            Try
                If ti = 0 Then
                    sCmd = $"ALTER TABLE {sTab} RENAME COLUMN IDpon TO ID"
                Else
                    sCmd = $"ALTER TABLE {sTab} RENAME COLUMN IDfin TO ID"
                End If
                Dim cmdAlter As New SQLite.SQLiteCommand(sCmd, cnn)
                cmdAlter.ExecuteNonQuery()
                cmd.ExecuteNonQuery()
            Catch
            End Try
        End Try
        ' For tipo 0 rows descr, cat and bPosIso are updated, adding cat or bPosIso when missing;
        ' perc and colour are not written here.
        If ti = 0 Then
            cmd.CommandText = $"UPDATE {sTab} SET descr='{Apo2(Descr)}' WHERE ID={ID} AND tipo=0"
            cmd.ExecuteNonQuery()

            Try
                cmd.CommandText = $"UPDATE {sTab} SET cat=@cat WHERE ID={ID} AND tipo=0"
                cmd.Parameters.AddWithValue("@cat", If(Cat, ""))
                cmd.ExecuteNonQuery()
            Catch
                ' The parameter is dropped before the ALTER, then added again for the repeated
                ' update.
                cmd.Parameters.Clear()
                cmd.CommandText = $"ALTER TABLE {sTab} ADD cat TEXT"
                cmd.ExecuteNonQuery()
                cmd.CommandText = $"UPDATE {sTab} SET cat=@cat WHERE ID={ID} AND tipo=0"
                cmd.Parameters.AddWithValue("@cat", If(Cat, ""))
                cmd.ExecuteNonQuery()
            End Try
            cmd.Parameters.Clear()

            Try
                cmd.CommandText = $"UPDATE {sTab} SET bPosIso='{BposIso}' WHERE ID={ID} AND tipo=0"
                cmd.ExecuteNonQuery()
            Catch
                cmd.CommandText = $"ALTER TABLE {sTab} ADD bPosIso INTEGER DEFAULT 0"
                cmd.ExecuteNonQuery()
                cmd.CommandText = $"UPDATE {sTab} SET bPosIso='{BposIso}' WHERE ID={ID} AND tipo=0"
                cmd.ExecuteNonQuery()
            End Try
        End If
    End Sub

    Public Sub Elimina(cnn As SQLite.SQLiteConnection, ID As Integer, ti As Byte)
        Dim sTab, sCmd As String
        ' Tipo 0 deletes every ponti row with the ID; other types delete only the finGiunti row
        ' with the same tipo.
        If ti = 0 Then
            sTab = "ponti"
            sCmd = $"DELETE FROM {sTab} WHERE ID={ID}"
        Else
            sTab = "finGiunti"
            sCmd = $"DELETE FROM {sTab} WHERE ID={ID} AND tipo={ti}"
        End If
        Dim cmd As New SQLite.SQLiteCommand(sCmd, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception When ex.Message Like "*no such table*"
            ' With no table there is nothing to delete, so the table is only created.
            CreaTabella(cnn, sTab)
        Catch
            ' Other failures rename the IDpon or IDfin key column to ID and repeat the delete.
            Try
                If ti = 0 Then
                    sCmd = $"ALTER TABLE {sTab} RENAME COLUMN IDpon TO ID"
                Else
                    sCmd = $"ALTER TABLE {sTab} RENAME COLUMN IDfin TO ID"
                End If
                Dim cmdAlter As New SQLite.SQLiteCommand(sCmd, cnn)
                cmdAlter.ExecuteNonQuery()
                cmd.ExecuteNonQuery()
            Catch
            End Try
        End Try

    End Sub

    Public Overrides Sub CreaTabella(cnn As SQLite.SQLiteConnection, Optional tabella As String = "")
        ' Holds the columns Apri(DR) reads; only ponti gets descr. perc defaults to 1, a full
        ' shade fraction. BYTE is not a SQLite type name, so those columns get numeric affinity.
        Dim sIniz As String = $"CREATE TABLE {tabella} (ID INTEGER DEFAULT 0,"
        If tabella = "ponti" Then sIniz &= "descr TEXT,"
        sIniz &= "tipo BYTE DEFAULT 0,
        cat TEXT,
        bPosIso INTEGER DEFAULT 0,
        psi DOUBLE DEFAULT 0,
        lungh DOUBLE DEFAULT 0,
        perc DOUBLE DEFAULT 1,
        bMiglio BYTE DEFAULT 0,
        R byte DEFAULT 0,
        G byte DEFAULT 0,
        B byte DEFAULT 0)"
        Dim cmd = New SQLite.SQLiteCommand(sIniz, cnn)
        cmd.ExecuteNonQuery()
    End Sub
#End Region

End Class

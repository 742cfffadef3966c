' Loads this element from a data-reader row and writes it, with its materials and child objects,
' to SQLite or OleDb databases, all sharing one ID. Apri reads optional columns only when the row
' has them, so rows from older tables still load and keep field defaults. The SQLite Salva
' overload that takes a save mode picks the ID: it reuses the ID of a row with the same descr
' after confirmation and deletes that row, or takes MAX(ID)+1. It then calls the ID overload. That
' overload inserts the ponti row, runs the soil-button UPDATE, writes matPonti rows, then nodo,
' Terreno, cli and each Cavita. On SQLite failures it adds missing columns with ALTER TABLE and
' retries once.
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports it.zenvozo.base

Partial Public MustInherit Class ClsPonte
    Inherits ClsInvolucro


    ''' <summary>
    ''' Copies one row into the object. Optional columns are looked up in a set of the reader's
    ''' column names first, so rows missing them leave the current field values untouched.
    ''' </summary>
    Public Overrides Sub Apri(DR As System.Data.IDataReader)
        ' The set uses the default string comparer, so the Contains checks below must match the
        ' column names' case exactly.
        Dim colName = Enumerable.Range(0, DR.FieldCount).Select(Function(x) DR.GetName(x)).ToHashSet
        Me.Descr = DR.Item("descr").ToString
        ' The flag is stored as a byte; only the value 1 gives True, and any other value gives
        ' False.
        If colName.Contains("bVal") = True Then Me.bVal = CType(DR.Item("bVal"), Byte) = 1
        ' The same row is handed on to nodo and cli, which read their own fields from it.
        Me.nodo.Apri(DR)
        cli.Apri(DR)

        ' Both columns must exist; if only one of the pair is present, neither is read.
        If colName.Contains("PsiInt") AndAlso colName.Contains("PsiEst") Then
            mPsiInt = CType(DR.Item("PsiInt"), Double)
            mPsiEst = CType(DR.Item("PsiEst"), Double)
        End If

        ' Same rule as above: the two flags are read only as a pair.
        If colName.Contains("bCond") AndAlso colName.Contains("bMuffa") Then
            mBcond = CType(DR.Item("bCond"), Byte)
            mBmuffa = CType(DR.Item("bMuffa"), Byte)
        End If

        ' All four values share one Try, so a failure keeps what was already assigned. For
        ' example, if RsiOa is absent, Rse and RsiV are set while RsiOa and RsiOb keep their
        ' previous values.
        Try
            Me.Rse = CDbl(DR.Item("Rse"))
            Me.RsiV = CDbl(DR.Item("RsiV"))
            Me.RsiOa = CDbl(DR.Item("RsiOa"))
            Me.RsiOb = CDbl(DR.Item("RsiOb"))
        Catch ex As Exception

        End Try

        ' The four layer descriptions are written straight into the backing fields, with the same
        ' partial-assignment behaviour on a missing column.
        Try
            Me.mParInf.Descr = DR.Item("descrParInf").ToString
            Me.mParSup.Descr = DR.Item("descrParSup").ToString
            Me.mSolDx.Descr = DR.Item("descrSolDx").ToString
            Me.mSolSx.Descr = DR.Item("descrSolSx").ToString
        Catch ex As Exception

        End Try

        ' Codice SOIL BUTTON
        If colName.Contains("bSb") Then
            ' Area and U belong to the element itself when its category is "SB", and to the
            ' soil-button fields otherwise. The same split is used when saving.
            Me.Bsb = CByte(DR("bSb"))
            If Me.Bsb >= 1 AndAlso colName.Contains("descrSb") Then
                Me.DescrSb = DR("DescrSb").ToString
                If Me.mCat = "SB" Then
                    Me.mArea = CDbl(DR("Area"))
                    Me.mUm = CDbl(DR.Item("U"))
                Else
                    Me.mAreaSB = CDbl(DR("Area"))
                    Me.mUsb = CDbl(DR.Item("U"))
                End If
            End If
        End If

        ' Read only when present, so older rows keep the current BposIso.
        If colName.Contains("bPosIso") Then BposIso = CInt(DR("bPosIso"))
        ' Nota
        If colName.Contains("nota") Then Nota = DR("nota").ToString
    End Sub


#Region "Ciclo di vita classe"

    ''' <summary>
    ''' Creates the ponti and matPonti tables. Each CREATE runs in its own Try, so an
    ''' already-existing ponti table does not stop matPonti from being created.
    ''' </summary>
    Public Overrides Sub CreaTabella(cnn As SQLite.SQLiteConnection, Optional tabella$ = "")
        Dim strSql As String
        strSql = "CREATE TABLE ponti (
        ID INTEGER DEFAULT 0,
        cat TEXT,
        descr TEXT,
        indMese INTEGER DEFAULT 0,
        bCliDefault TINYINT DEFAULT 0,
        m INTEGER DEFAULT 0,
        n INTEGER DEFAULT 0,
        PsiInt DOUBLE DEFAULT 0,
        PsiEst DOUBLE DEFAULT 0, 
        bCond TINYINT DEFAULT 0,
        bMuffa TINYINT DEFAULT 0,
        Rse DOUBLE DEFAULT 0,
        RsiV DOUBLE DEFAULT 0,
        RsiOa DOUBLE DEFAULT 0,
        RsiOb DOUBLE DEFAULT 0,
        Test DOUBLE DEFAULT 0,
	    URest DOUBLE DEFAULT 0,
        descrParInf TEXT,
        descrParSup TEXT,
        descrSolSx TEXT,
        descrSolDx TEXT,
        bPosIso TINYINT DEFAULT 0,
        bSb TINYINT DEFAULT 0,
        descrSb TEXT,
        Area DOUBLE DEFAULT 0,
        U DOUBLE DEFAULT 0,
        bSempl BYTE DEFAULT 0,
        potenza DOUBLE DEFAULT 0,
        spessSb DOUBLE DEFAULT 0,
        nota TEXT)"

        ' Errors are ignored here, which lets this run against a database that already has the
        ' table.
        Dim cmd As New SQLiteCommand(strSql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch
        End Try

        ' matPonti holds one row per material: ID links it to ponti, tipo names the part (par,
        ' sol, par2, sol2 or nodo), and m and n give its position. Colour channels default to 255.
        strSql = "CREATE TABLE matPonti (
        ID INTEGER DEFAULT 0,
        tipo TEXT,
        n INTEGER DEFAULT 0,
        m INTEGER DEFAULT 0,
        cat TEXT,
        descr TEXT,
        lambda DOUBLE DEFAULT 0,
        mu DOUBLE DEFAULT 0,
        spess DOUBLE DEFAULT 0,      
        colR INTEGER DEFAULT 255,
        colG INTEGER DEFAULT 255,
        colB INTEGER DEFAULT 255)"
        cmd.CommandText = strSql
        Try
            cmd.ExecuteNonQuery()
        Catch
        End Try

    End Sub

    ''' <summary> Salvataggio su database SQLite </summary>
    Overrides Sub Salva(cnn As SQLite.SQLiteConnection, ByRef bSalva As it.zenvozo.base.ZenvozoIO.Salva)
        ' descr acts as the identity for overwriting: an existing row with the same description is
        ' what triggers the overwrite question.
        Dim cmd As New SQLiteCommand("SELECT * FROM ponti WHERE descr=@descr", cnn)
        cmd.Parameters.AddWithValue("@descr", Me.Descr)
        Dim DR As SQLiteDataReader
        ' ID stays 1 if the table is empty or missing, because the MAX lookup below then fails and
        ' the error is ignored.
        Dim ID As Integer = 1

        Try
            DR = cmd.ExecuteReader
            If DR.HasRows Then
                ' In domanda or forza mode the custom dialog is shown, and its DR result becomes
                ' the mode used for the following elements of the same batch.
                If bSalva = ZenvozoIO.Salva.domanda Or bSalva = ZenvozoIO.Salva.forza Then
                    Dim frm As New FrmSalvaProgToArch
                    With frm
                        .lblSalva.Text = $"Elemento '{Descr}' già presente, sovrascrivere?"
                        .ShowDialog()
                        bSalva = .DR
                    End With
                    ' A negative dialog result means the user declined: nothing is written, and the
                    ' next element of the batch is asked about again.
                    If bSalva < 0 Then bSalva = ZenvozoIO.Salva.domanda : Exit Sub
                ElseIf bSalva = ZenvozoIO.Salva.nulla Then
                    ' In nulla mode a plain Yes/No box is used; Yes switches the mode to forza so
                    ' later elements are overwritten without asking.
                    Dim sc = MessageBox.Show($"Elemento '{Descr}' già presente, sovrascrivere?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If sc = System.Windows.Forms.DialogResult.No Then
                        DR.Close()
                        Exit Sub
                    Else
                        bSalva = ZenvozoIO.Salva.forza
                    End If
                End If
                ' The first matching row's ID is reused. Elimina clears that record and its
                ' children, so the new insert takes the same ID and outside references to it still
                ' hold.
                DR.Read()
                ID = CInt(DR.Item("ID"))
                DR.Close()
                Elimina(cnn, ID)
            Else
                DR.Close()
                cmd.Parameters.Clear()
                ' A new element gets the next ID. Existing IDs 1, 2 and 5 give 6. On an empty
                ' table MAX returns NULL, CInt throws, and ID stays 1.
                cmd.CommandText = "SELECT MAX(ID) FROM ponti"
                Try
                    ID = CInt(cmd.ExecuteScalar) + 1
                Catch
                End Try
                ' After the first new element is written, nulla becomes forza so later duplicates
                ' in the batch are overwritten without the Yes/No box.
                If bSalva = ZenvozoIO.Salva.nulla Then bSalva = ZenvozoIO.Salva.forza
            End If

        Catch ex As Exception
            ' A missing table is created on the fly. Saving then continues with the ID reached so
            ' far, which is 1 when the first query failed.
            If ex.Message Like "*no such table*" Then Me.CreaTabella(cnn)
            If bSalva = ZenvozoIO.Salva.nulla Then bSalva = ZenvozoIO.Salva.forza
        End Try

        ' The row and its children are written under the chosen ID.
        Me.Salva(cnn, ID)

    End Sub

    ''' <summary>
    ''' OleDb version of the insert. It has no column repair, so any failure goes straight to the
    ''' caller. OleDb binds parameters by position, not by name, so the AddWithValue order must
    ''' follow the column list.
    ''' </summary>
    Overrides Sub Salva(cnn As OleDbConnection, ID As Integer)
        Dim cmd As New OleDbCommand("", cnn)
        Dim strSql = "INSERT INTO ponti (ID, cat, descr, bCond, bMuffa, PsiInt, PsiEst, Rse, RsiV, RsiOa, RsiOb, descrParInf, descrParSup, descrSolSx, descrSolDx, bPosIso, nota) VALUES (@ID, @cat, @descr, @bCond, @bMuffa, @PsiInt, @PsiEst, @Rse, @RsiV, @RsiOa, @RsiOb, @descrParInf, @descrParSup, @descrSolSx, @descrSolDx, @bPosIso, @nota)"
        cmd.CommandText = strSql
        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@cat", Me.Cat)
            .AddWithValue("@descr", Me.Descr)
            .AddWithValue("@bCond", Bcond)
            .AddWithValue("@bMuffa", Bmuffa)
            .AddWithValue("@PsiInt", PsiInt)
            .AddWithValue("@PsiEst", PsiEst)
            .AddWithValue("@Rse", Rse)
            .AddWithValue("@RsiV", RsiV)
            .AddWithValue("@RsiOa", RsiOa)
            .AddWithValue("@RsiOb", RsiOb)
            .AddWithValue("@descrParInf", ParInf.Descr)
            .AddWithValue("@descrParSup", ParSup.Descr)
            .AddWithValue("@descrSolSx", SolSx.Descr)
            .AddWithValue("@descrSolDx", SolDx.Descr)
            .AddWithValue("@bPosIso", BposIso)
            .AddWithValue("@nota", Nota)
        End With
        cmd.ExecuteNonQuery()
        ' nodo is written right after the main row with the same ID.
        Me.nodo.Salva(cnn, ID)

        'Soil button

        If Bsb >= 1 Then
            ' Soil-button data is written as a separate UPDATE of the row just inserted. The
            ' parameters are added in SET/WHERE order because of positional binding.
            cmd.CommandText = "UPDATE ponti SET bSb=@Bsb, descrSb=@descrSb, area=@area, U=@U WHERE ID=@ID"
            With cmd.Parameters
                ' The command is reused, so the insert's parameters must be cleared first.
                .Clear()
                .AddWithValue("@Bsb", Bsb)
                .AddWithValue("@descrSb", DescrSb)
                If mCat = "SB" Then
                    .AddWithValue("@area", Area)
                    .AddWithValue("@U", Um)
                Else
                    .AddWithValue("@area", AreaSb)
                    .AddWithValue("@U", Usb)
                End If
                .AddWithValue("@ID", ID)
            End With
            cmd.ExecuteNonQuery()
        End If

        Me.SalvaMat(cnn, ID)
        Terreno.Salva(cnn, ID, 0)
        cli.Salva(cnn, ID)

        ' Cavities are numbered from 1: three cavities are saved with indices 1, 2 and 3.
        Dim mCav = Cavita.Count
        For i = 1 To mCav
            Cavita(i - 1).Salva(cnn, ID, i)
        Next

    End Sub

    ''' <summary>
    ''' SQLite version of the insert. It upgrades older ponti tables by adding missing columns when
    ''' the insert fails.
    ''' </summary>
    Overrides Sub Salva(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand("", cnn)
        cmd.CommandText = "INSERT INTO ponti (ID, cat, descr, bCond, bMuffa, PsiInt, PsiEst, Rse, RsiV, RsiOa, RsiOb, descrParInf, descrParSup, descrSolSx, descrSolDx, bPosIso, nota) VALUES (@ID, @cat, @descr, @bCond, @bMuffa, @PsiInt, @PsiEst, @Rse, @RsiV, @RsiOa, @RsiOb, @descrParInf, @descrParSup, @descrSolSx, @descrSolDx, @bPosIso, @nota)"

        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@cat", Me.Cat)
            .AddWithValue("@descr", Me.Descr)
            .AddWithValue("@bCond", Bcond)
            .AddWithValue("@bMuffa", Bmuffa)
            .AddWithValue("@PsiInt", PsiInt)
            .AddWithValue("@PsiEst", PsiEst)
            .AddWithValue("@Rse", Rse)
            .AddWithValue("@RsiV", RsiV)
            .AddWithValue("@RsiOa", RsiOa)
            .AddWithValue("@RsiOb", RsiOb)
            .AddWithValue("@descrParInf", ParInf.Descr)
            .AddWithValue("@descrParSup", ParSup.Descr)
            .AddWithValue("@descrSolSx", SolSx.Descr)
            .AddWithValue("@descrSolDx", SolDx.Descr)
            .AddWithValue("@bPosIso", BposIso)
            .AddWithValue("@nota", Nota)
        End With
        ' A failed insert is treated as a table missing newer columns. Each group of ALTERs has
        ' its own Try, so an existing column does not block the other groups. Inside a group, a
        ' failing first ALTER skips the rest of that group.
        Try
            cmd.ExecuteNonQuery()
        Catch
            Dim mCmd As New SQLiteCommand("", cnn)

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD bCond TINYINT DEFAULT 0"
                mCmd.ExecuteNonQuery()
                mCmd.CommandText = "ALTER TABLE ponti ADD bMuffa TINYINT DEFAULT 0"
                mCmd.ExecuteNonQuery()
            Catch
            End Try

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD PsiInt DOUBLE DEFAULT 0"
                mCmd.ExecuteNonQuery()
                mCmd.CommandText = "ALTER TABLE ponti ADD PsiEst DOUBLE DEFAULT 0"
                mCmd.ExecuteNonQuery()
            Catch

            End Try

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD Rse DOUBLE DEFAULT 0"
                mCmd.ExecuteNonQuery()
                mCmd.CommandText = "ALTER TABLE ponti ADD RsiV DOUBLE DEFAULT 0"
                mCmd.ExecuteNonQuery()
                mCmd.CommandText = "ALTER TABLE ponti ADD RsiOa DOUBLE DEFAULT 0"
                mCmd.ExecuteNonQuery()
                mCmd.CommandText = "ALTER TABLE ponti ADD RsiOb DOUBLE DEFAULT 0"
                mCmd.ExecuteNonQuery()
            Catch

            End Try

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD descrParInf TEXT"
                mCmd.ExecuteNonQuery()
            Catch

            End Try

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD descrParSup TEXT"
                mCmd.ExecuteNonQuery()
            Catch

            End Try

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD descrSolSx TEXT"
                mCmd.ExecuteNonQuery()
            Catch

            End Try

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD descrSolDx TEXT"
                mCmd.ExecuteNonQuery()
            Catch

            End Try

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD bPosIso TINYINT DEFAULT 0"
                mCmd.ExecuteNonQuery()
            Catch

            End Try

            Try
                mCmd.CommandText = "ALTER TABLE ponti ADD nota TEXT"
                mCmd.ExecuteNonQuery()
            Catch

            End Try

            ' Retried once after the columns are added; a second failure goes to the caller.
            cmd.ExecuteNonQuery()

        End Try

        Me.nodo.Salva(cnn, ID)

        'Soil button

        If Bsb >= 1 Then
            ' Only elements with the soil-button flag set get this UPDATE; otherwise the columns
            ' keep their table defaults.
            cmd.CommandText = "UPDATE ponti SET bSb=@Bsb, descrSb=@descrSb, area=@area, U=@U WHERE ID=@ID"
            With cmd.Parameters
                .Clear()
                .AddWithValue("@Bsb", Bsb)
                .AddWithValue("@descrSb", DescrSb)
                ' Same category split as in Apri: "SB" elements store their own Area and Um,
                ' others store AreaSb and Usb.
                .AddWithValue("@area", If(mCat = "SB", Area, AreaSb))
                .AddWithValue("@U", If(mCat = "SB", Um, Usb))
                .AddWithValue("@ID", ID)
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch
                ' Adds the soil-button columns when the UPDATE fails, then retries once. bSb is
                ' tried on its own; the other three are added as a group.
                Dim mCmd As New SQLiteCommand("", cnn)
                Try
                    mCmd.CommandText = "ALTER TABLE ponti ADD bSb BYTE DEFAULT 0"
                    mCmd.ExecuteNonQuery()
                Catch
                End Try

                Try
                    mCmd.CommandText = "ALTER TABLE ponti ADD descrSb TEXT"
                    mCmd.ExecuteNonQuery()
                    mCmd.CommandText = "ALTER TABLE ponti ADD area DOUBLE DEFAULT 0"
                    mCmd.ExecuteNonQuery()
                    mCmd.CommandText = "ALTER TABLE ponti ADD U DOUBLE DEFAULT 0"
                    mCmd.ExecuteNonQuery()
                Catch
                End Try

                cmd.ExecuteNonQuery()
            End Try

        End If


        ' Children are written after the main row, all keyed by the same ID, which Elimina later
        ' uses to remove them.
        Me.SalvaMat(cnn, ID)
        Terreno.Salva(cnn, ID)
        cli.Salva(cnn, ID)

        Dim mCav = Cavita.Count
        For i = 1 To mCav
            Cavita(i - 1).Salva(cnn, ID, i)
        Next

    End Sub

    ''' <summary>
    ''' Writes every material of the four layers and the node grid into matPonti. Layer materials
    ''' get n counted from 1 with m = 0, so a lower layer with two materials gives rows (par, 0, 1)
    ''' and (par, 0, 2). Node cells use 0-based m and n.
    ''' </summary>
    Protected Sub SalvaMat(cnn As OleDbConnection, ID As Integer)
        Dim n As Integer
        With Me.mParInf
            For Each mat In .materiali
                n += 1
                SalvaMateriale(mat, cnn, "par", ID, 0, n)
            Next
        End With

        ' The counter is reset so each layer numbers its materials from 1.
        n = 0
        With Me.SolDx
            For Each mat In .materiali
                n += 1
                SalvaMateriale(mat, cnn, "sol", ID, 0, n)
            Next
        End With

        n = 0
        With Me.ParSup
            For Each mat In .materiali
                n += 1
                SalvaMateriale(mat, cnn, "par2", ID, 0, n)
            Next
        End With

        n = 0
        With Me.SolSx
            For Each mat In .materiali
                n += 1
                SalvaMateriale(mat, cnn, "sol2", ID, 0, n)
            Next
        End With
        Dim m As Integer
        ' nodo.mat is indexed row first, then column. A 2 by 3 grid writes six rows with m from 0
        ' to 1 and n from 0 to 2.
        For m = 0 To nodo.M - 1
            For n = 0 To nodo.N - 1
                SalvaMateriale(nodo.mat(m)(n), cnn, "nodo", ID, m, n)
            Next
        Next
    End Sub

    ''' <summary>
    ''' SQLite version of the material walk, with the same tipo tags and numbering as the OleDb one.
    ''' </summary>
    Protected Sub SalvaMat(cnn As SQLiteConnection, ID As Integer)
        Dim n As Integer
        With Me.mParInf
            For Each mat In .materiali
                n += 1
                SalvaMateriale(mat, cnn, "par", ID, 0, n)
            Next
        End With

        n = 0
        With Me.SolDx
            For Each mat In .materiali
                n += 1
                SalvaMateriale(mat, cnn, "sol", ID, 0, n)
            Next
        End With

        n = 0
        With Me.ParSup
            For Each mat In .materiali
                n += 1
                SalvaMateriale(mat, cnn, "par2", ID, 0, n)
            Next
        End With

        n = 0
        With Me.SolSx
            For Each mat In .materiali
                n += 1
                SalvaMateriale(mat, cnn, "sol2", ID, 0, n)
            Next
        End With
        Dim m As Integer
        For m = 0 To nodo.M - 1
            For n = 0 To nodo.N - 1
                SalvaMateriale(nodo.mat(m)(n), cnn, "nodo", ID, m, n)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Inserts one material row. The colour is split into its R, G and B bytes, and any error goes
    ''' to the caller.
    ''' </summary>
    Private Sub SalvaMateriale(ByVal mat As it.zenvozo.base.ClsMateriale, cnn As OleDbConnection, tipo$, ID As Integer, m As Integer, n As Integer)
        Dim cmd As New OleDbCommand("", cnn)
        Dim strSql As String
        strSql = "INSERT INTO matPonti (ID, tipo, m, n, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (@ID, @tipo, @m, @n, @cat, @descr, @lambda, @mu, @spess, @colR, @colG, @colB)"
        cmd.CommandText = strSql

        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@tipo", tipo)
            .AddWithValue("@m", m)
            .AddWithValue("@n", n)
            .AddWithValue("@cat", mat.cat)
            .AddWithValue("@descr", mat.Descr)
            .AddWithValue("@lambda", mat.Lambda)
            .AddWithValue("@mu", mat.Mu)
            .AddWithValue("@spess", mat.Spess)
            .AddWithValue("@colR", mat.Colore.R)
            .AddWithValue("@colG", mat.Colore.G)
            .AddWithValue("@colB", mat.Colore.B)
        End With

        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' SQLite version of the material insert, with repair of the colour columns.
    ''' </summary>
    Private Sub SalvaMateriale(ByVal mat As it.zenvozo.base.ClsMateriale, cnn As SQLiteConnection, tipo$, ID As Integer, m As Integer, n As Integer)
        Dim cmd As New SQLiteCommand(cnn)
        cmd.CommandText = "INSERT INTO matPonti (ID, tipo, m, n, cat, descr, lambda, mu, spess, colR, colG, colB) VALUES (@ID, @tipo, @m, @n, @cat, @descr, @lambda, @mu, @spess, @colR, @colG, @colB)"
        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@tipo", tipo)
            .AddWithValue("@m", m)
            .AddWithValue("@n", n)
            .AddWithValue("@cat", mat.cat)
            .AddWithValue("@descr", mat.Descr)
            .AddWithValue("@lambda", mat.Lambda)
            .AddWithValue("@mu", mat.Mu)
            .AddWithValue("@spess", mat.Spess)
            .AddWithValue("@colR", mat.Colore.R)
            .AddWithValue("@colG", mat.Colore.G)
            .AddWithValue("@colB", mat.Colore.B)
        End With

        ' A failed insert is treated as a matPonti table without colour columns. The three columns
        ' are added as one group and the insert is retried once.
        Try
            cmd.ExecuteNonQuery()
        Catch
            Dim myCmd As New SQLiteCommand("", cnn)
            Try
                myCmd.CommandText = "ALTER TABLE matPonti ADD colR INTEGER DEFAULT 255"
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "ALTER TABLE matPonti ADD colG INTEGER DEFAULT 255"
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "ALTER TABLE matPonti ADD colB INTEGER DEFAULT 255"
                myCmd.ExecuteNonQuery()
            Catch
            End Try
            cmd.ExecuteNonQuery()
        End Try

    End Sub

    ''' <summary> Eliminazione riga da database SQLite </summary>
    Overrides Sub Elimina(ByVal cnn As SQLiteConnection, ID As Integer)
        ' Deletes the record and every child table keyed by the same ID; terreno links through
        ' IDponte instead. If one statement throws, for example on a missing table, the deletes
        ' after it do not run. When called from the saving path, that exception lands in the
        ' saving method's Catch.
        Dim cmd As New SQLiteCommand($"DELETE FROM ponti WHERE ID={ID}", cnn)
        cmd.ExecuteNonQuery()
        cmd.CommandText = $"DELETE FROM matPonti WHERE ID={ID}"
        cmd.ExecuteNonQuery()

        cmd.CommandText = $"DELETE FROM terreno WHERE IDponte={ID}"
        cmd.ExecuteNonQuery()

        cmd.CommandText = $"DELETE FROM condContorno WHERE ID={ID}"
        cmd.ExecuteNonQuery()

        ' Cavità
        cmd.CommandText = $"DELETE FROM cavita WHERE ID={ID}"
        cmd.ExecuteNonQuery()

    End Sub

#End Region

End Class

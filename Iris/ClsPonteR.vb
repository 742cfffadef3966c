' Specializes the base model for a junction with two active branches, the lower wall mParInf and
' the right slab mSolDx; the constructor sets the upper wall and left slab to zero length. The
' constructor sets default boundary flags and climate values for each category. ApriV5 reads the
' header row, the climate data, the four material lists and the node grid, then pads and
' rearranges them and calls DefRs. DefRs chooses the surface resistances and recomputes the branch
' U values, which CalcPsi reads to build the four ClsFlusso flows. ScriviH applies the same side
' rules to the coefficients of the element grid, and CalcBordoIni finds where each boundary starts
' on the grid map.
Imports it.zenvozo.base

Public Class ClsPonteR
    Inherits ClsPonte

    ''' <summary>
    ''' Returns the copy made by the base CreaCopia, typed as this class.
    ''' </summary>
    Public Function Clone() As ClsPonteR
        Return CreaCopia()
    End Function

    ''' <summary>
    ''' Each side flag in cli.Bint sets both branches: zero gives Rse to both; otherwise the wall
    ''' gets RsiV and the slab gets RsiV when mBpianta is 1, else RsiOa or RsiOb by comparing the
    ''' two temperatures. Side 0 uses &gt; and side 1 uses &gt;=, so with equal temperatures side 0
    ''' takes RsiOb and side 1 takes RsiOa.
    ''' </summary>
    Public Overrides Sub DefRs()
        If cli.Bint(0) = 0 Then
            mParInf.Rse = elFin.Rse
            mSolDx.Rse = elFin.Rse
        Else
            mParInf.Rse = elFin.RsiV
            If mBpianta = 1 Then
                mSolDx.Rse = elFin.RsiV
            Else
                If cli.Temper(1) > cli.Temper(0) Then
                    mSolDx.Rse = elFin.RsiOa
                Else
                    mSolDx.Rse = elFin.RsiOb
                End If
            End If
        End If
        If cli.Bint(1) = 0 Then
            mParInf.Rsi = elFin.Rse
            mSolDx.Rsi = elFin.Rse
        Else
            mParInf.Rsi = elFin.RsiV
            If mBpianta = 1 Then
                mSolDx.Rsi = elFin.RsiV
            Else
                If cli.Temper(1) >= cli.Temper(0) Then
                    mSolDx.Rsi = elFin.RsiOa
                Else
                    mSolDx.Rsi = elFin.RsiOb
                End If
            End If
        End If
        ' U must be recomputed after the resistances change, because CalcPsi reads mParInf.U and
        ' mSolDx.U directly.
        mParInf.CalcU()
        mSolDx.CalcU()
    End Sub

    Public Sub New(ct As String)
        MyBase.New(ct)
        ' Zero length on the upper wall and left slab leaves only mParInf and mSolDx as working
        ' branches.
        mParSup.Lungh = 0
        mSolSx.Lungh = 0
        ' Categories matching "C*" get mBpianta = 1, which makes DefRs and ScriviH use the
        ' vertical values for the slab as well, plus a slab orientation of 1.
        If mCat Like "C*" Then
            mBpianta = 1
            mSolDx.Orient = 1
        End If

        ' By default side 0 has flag 0 and side 1 has flag 2. Category "Cb" swaps them: side 0
        ' becomes flag 2 at 20 and 0.65, and side 1 becomes flag 0 at -5 and 0.9.
        cli.Bint(0) = 0
        cli.Bint(1) = 2
        If mCat = "Cb" Then
            cli.Bint(0) = 2
            cli.Temper(0) = 20
            cli.UR(0) = 0.65
            cli.Bint(1) = 0
            cli.Temper(1) = -5
            cli.UR(1) = 0.9
        End If

        For i As Integer = 0 To 1
            ' Gives nAmb(0) = 1 and nAmb(1) = 2; indices 2 and 3 are then both set to 1.
            nAmb(i) = i + 1
        Next
        nAmb(2) = 1
        nAmb(3) = 1

    End Sub

    Protected Overrides Sub CalcPsi()
        ' Point coordinates must be current before the areas below are derived from mPx and mPy.
        CalcPxy()

        btr1 = 1
        btr2 = 1
        Ufin1 = 0
        Ufin2 = 0
        AiFin1 = 0
        AeFin1 = 0
        AiFin2 = 0
        AeFin2 = 0
        U1 = mParInf.U
        U2 = mSolDx.U

        'Calcola Flussi
        If cli.Bint(0) = 2 Then
            ' A flag of 2 on side 0 makes side 0 the interior. With the "Cb" defaults Ti = 20 and
            ' Te = -5, so Dt = 25.
            Ti = cli.Temper(0)
            Te = cli.Temper(1)
            'Esterno
            mAe1 = mPyFin(1) - mPyIni(1)
            mAe2 = mPxFin(1) - mPxIni(1)
            'Interno
            mAi1 = mPyIni(2) - mPyFin(0)
            mAi2 = mPxIni(2) - mPxFin(0)
            ' Interior flows add the element flow and the fin flow of the interior side; exterior
            ' flows take the same sum on the other side with its sign inverted.
            flI1 = elFin(0) + elFin.FlFinV(0)
            flI2 = elFin.FlSol(0) + elFin.FlFinH(0)
            flE1 = -elFin(1) - elFin.FlFinV(1)
            flE2 = -elFin.FlSol(1) - elFin.FlFinH(1)
        Else
            ' Mirror case: side 1 is the interior, so the two area formulas and the flow indices
            ' swap roles.
            Ti = cli.Temper(1)
            Te = cli.Temper(0)
            mAi1 = mPyFin(1) - mPyIni(1)
            mAi2 = mPxFin(1) - mPxIni(1)
            mAe1 = mPyIni(2) - mPyFin(0)
            mAe2 = mPxIni(2) - mPxFin(0)
            flI1 = elFin(1) + elFin.FlFinV(1)
            flI2 = elFin.FlSol(1) + elFin.FlFinH(1)
            flE1 = -elFin(0) - elFin.FlFinV(0)
            flE2 = -elFin.FlSol(0) - elFin.FlFinH(0)
        End If

        ' The test passes only when exactly one of the two side-0 fin flows is nonzero. A nonzero
        ' sum rules out both being zero, and a zero product rules out both being nonzero.
        If elFin.FlFinV(0) + elFin.FlFinH(0) <> 0 And elFin.FlFinV(0) * elFin.FlFinH(0) = 0 Then
            If elFin.FlFinV(0) <> 0 Then
                ModFluFin(1, mParInf.Lungh, 0)
            ElseIf elFin.FlFinH(0) <> 0 Then
                ModFluFin(2, mSolDx.Lungh, 0)
            End If
        End If

        Dim ar1, ar2, ae1, ae2 As Double

        ' The mAreaSB area is taken from the wall branch when there is no vertical fin flow on
        ' side 0, otherwise from the slab branch. It is passed as ar and ae only to that branch's
        ' flows; the other branch keeps 0.
        If mBsb >= 1 Then
            If elFin.FlFinV(0) = 0 Then
                mAi1 -= mAreaSB
                mAe1 -= mAreaSB
                ar1 = mAreaSB
                ae1 = mAreaSB
            Else
                mAi2 -= mAreaSB
                mAe2 -= mAreaSB
                ar2 = mAreaSB
                ae2 = mAreaSB
            End If
        End If

        Dim Dt As Double = Ti - Te
        ' All four flows share the same Dt. The wall pair uses U1 and the slab pair uses U2.
        mFlInt1 = New ClsFlusso(Dt, flI1, mAi1, U1, 1, ar1, ae1, 0, 0)
        mFlInt2 = New ClsFlusso(Dt, flI2, mAi2, U2, 1, ar2, ae2, 0, 0)
        mFlEst1 = New ClsFlusso(Dt, flE1, mAe1, U1, 1, ar1, ae1, 0, 0)
        mFlEst2 = New ClsFlusso(Dt, flE2, mAe2, U2, 1, ar2, ae2, 0, 0)
    End Sub

    Protected Overrides Sub ScriviH(btipo As Byte)
        ' btipo 1 selects the pressure-side coefficients and compares cli.Press. Any other value
        ' selects the thermal ones and compares cli.Temper. hv is filled for the wall and ho for
        ' the slab.
        If btipo = 1 Then
            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.hPe
                elFin.ho(0) = elFin.hPe
            Else
                elFin.hv(0) = elFin.hPiV
                If mBpianta = 1 Then
                    elFin.ho(0) = elFin.hPiV
                Else
                    If cli.Press(0) < cli.Press(1) Then
                        elFin.ho(0) = elFin.hPiOa
                    Else
                        elFin.ho(0) = elFin.hPiOb
                    End If
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.hPe
                elFin.ho(1) = elFin.hPe
            Else
                elFin.hv(1) = elFin.hPiV
                If mBpianta = 1 Then
                    elFin.ho(1) = elFin.hPiV
                Else
                    ' Side 1 uses <= where side 0 uses <, so equal pressures send side 0 to hPiOb
                    ' and side 1 to hPiOa, matching the split in DefRs.
                    If cli.Press(0) <= cli.Press(1) Then
                        elFin.ho(1) = elFin.hPiOa
                    Else
                        elFin.ho(1) = elFin.hPiOb
                    End If
                End If
            End If
        Else
            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.he
                elFin.ho(0) = elFin.he
            Else
                elFin.hv(0) = elFin.hiV
                If mBpianta = 1 Then
                    elFin.ho(0) = elFin.hiV
                Else
                    If cli.Temper(0) < cli.Temper(1) Then
                        elFin.ho(0) = elFin.hiOa
                    Else
                        elFin.ho(0) = elFin.hiOb
                    End If
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.he
                elFin.ho(1) = elFin.he
            Else
                elFin.hv(1) = elFin.hiV
                If mBpianta = 1 Then
                    elFin.ho(1) = elFin.hiV
                Else
                    If cli.Temper(0) <= cli.Temper(1) Then
                        elFin.ho(1) = elFin.hiOa
                    Else
                        elFin.ho(1) = elFin.hiOb
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The scans assume that a nonzero map cell is reached. Any index other than 0 or 1 stores 0,0.
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(index As Integer)
        Dim i, j As Integer
        Select Case index
            Case 0
                'Parete inferiore
                j = elFin.Ntot
                ' Boundary 0 walks up column Ntot from the last row to the first occupied cell.
                i = elFin.Mtot
                Do While elFin.mappa(i, j) = 0
                    i -= 1
                Loop
            Case 1
                'solaio destro
                j = elFin.Ntot
                ' Boundary 1 walks left along row 0 from column Ntot to the first occupied cell.
                i = 0
                Do While elFin.mappa(i, j) = 0
                    j -= 1
                Loop
        End Select
        elFin.iBordoIni(index) = i
        elFin.jBordoIni(index) = j
    End Sub

    Public Overrides Sub ScriviComp(ByRef GrdComp As DataGridView, ByRef GrdRT As DataGridView)
        ' Row 0 holds the wall and row 1 the slab. Clearing CurrentCell removes the default
        ' selection.
        GrdComp.Rows(2).HeaderCell.Value = "Struttura 3"
        ScriviRigaComp(GrdComp, 0, ParInf)
        ScriviRigaComp(GrdComp, 1, SolDx)
        GrdComp.CurrentCell = Nothing
    End Sub

    Public Overrides Sub CaricaComp(ByRef GrdComp As DataGridView)
        GrdComp.Visible = True
        ' Only rows 0 and 1 are shown, matching the two active branches written by ScriviComp.
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = True
        GrdComp.Rows(2).Visible = False
        GrdComp.Rows(3).Visible = False
    End Sub

    'Sovrascrivo il metodo per caricare i dati
    Public Overrides Sub ApriV5(cnn As SQLite.SQLiteConnection, ID As Integer)
        'Comando di interrogazione al database
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM ponti WHERE ID=@ID", cnn)
        ' If the query fails the method returns with nothing loaded. Each optional column sits in
        ' its own Try, so a missing column leaves that field at its current or default value
        ' without stopping the load.
        cmd.Parameters.AddWithValue("@ID", ID)
        Dim rd As SQLite.SQLiteDataReader
        Dim M, N, MAdd, MAdd1, NAdd, NAdd1 As Integer
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Try
        If rd.HasRows Then
            rd.Read()
            Descr = rd("descr").ToString()
            M = rd("m")
            N = rd("n")
            Try
                ' If any of these columns is missing, the remaining ones keep 0. With M = 3, MAdd
                ' = 1 and MAdd1 = 1, the grid gets 5 rows.
                MAdd = rd("mAdd")
                MAdd1 = rd("mAdd1")
                NAdd = rd("nAdd")
                NAdd1 = rd("nAdd1")
            Catch ex As Exception

            End Try
            nodo.M = M + MAdd + MAdd1
            nodo.N = N + NAdd + NAdd1
            cli.Apri(cnn, ID)

            Try
                mPsiInt = rd("PsiInt")
                mPsiEst = rd("PsiEst")
            Catch ex As Exception

            End Try

            Try
                'Info Nodo
                mBcond = rd("bCond")
                mBmuffa = rd("bMuffa")
            Catch ex As Exception
            End Try

            Try
                mBpianta = rd("bPianta")
            Catch ex As Exception

            End Try

            Try
                'Rsi e Rse
                Rse = rd("Rse")
                RsiV = rd("RsiV")
                RsiOa = rd("RsiOa")
                RsiOb = rd("RsiOb")
            Catch ex As Exception

            End Try

        End If
        Finally
            ' The reader is closed even when a cast in the block above throws.
            rd.Close()
        End Try
        ' Resistances are set from the freshly read climate and header values before the material
        ' lists are loaded.
        DefRs()

        'Legge i materiali della parte equivalente
        ApriMat(cnn, "par", ID)
        ApriMat(cnn, "sol", ID)
        ApriMat(cnn, "par2", ID)
        ApriMat(cnn, "sol2", ID)

        ' For "C*" categories the slab is replaced by a clone of the upper wall but keeps its own
        ' length, and the upper wall list is then emptied. The padding below refills it.
        If mCat Like "C*" Then
            Dim k As Double = mSolDx.Lungh
            mSolDx = mParSup.Clone
            mSolDx.Lungh = k
            mParSup.materiali.Clear()
        End If

        'Controlla che ci siano lo stesso numero di materiali
        Dim bRic As Boolean = False
        ' The shorter list is padded with empty materials so that the index-wise thickness copy
        ' below cannot run past either list.
        If mParSup.materiali.Count < mParInf.materiali.Count Then
            'Se non è cosi se ci sono pochi materiali sulla parte superiore, aggiunge materiali
            For i As Integer = 1 To mParInf.materiali.Count - mParSup.materiali.Count
                mParSup.materiali.Add(New ClsMateriale())
            Next
        Else
            'Se non è cosi se ci sono pochi materiali sulla parte inferiore, aggiunge materiali
            For i As Integer = 1 To mParSup.materiali.Count - mParInf.materiali.Count
                mParInf.materiali.Add(New ClsMateriale())
            Next
        End If

        'Copia gli spessori sulla parte superiore
        For i As Integer = 0 To mParInf.materiali.Count - 1
            mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
        Next

        'Controlla che ci sialo stesso numero di materiali sulla parte di destra e sinistra
        If mSolSx.materiali.Count < mSolDx.materiali.Count Then
            'Se non è cosi se ci sono pochi materiali sulla parte superiore, aggiunge materiali
            For i As Integer = 1 To mSolDx.materiali.Count - mSolSx.materiali.Count
                ' The same padding is done for the two slabs, and afterwards the left slab takes
                ' the right slab's thicknesses.
                mSolSx.materiali.Add(New ClsMateriale())
            Next
        Else
            'Se non è cosi se ci sono pochi materiali sulla parte inferiore, aggiunge materiali
            For i As Integer = 1 To mSolSx.materiali.Count - mSolDx.materiali.Count
                mSolDx.materiali.Add(New ClsMateriale())
            Next
        End If

        'Copia gli spessori sulla parte superiore
        For i As Integer = 0 To mSolDx.materiali.Count - 1
            mSolSx.materiali(i).Spess = mSolDx.materiali(i).Spess
        Next

        'Inizializza il nodo
        For i As Integer = 0 To nodo.M - 1
            For j As Integer = 0 To nodo.N - 1
                ' Each cell gets a fresh material first, so cells with no "nodo" row stay valid
                ' objects.
                nodo.mat(i)(j) = New ClsMateriale
            Next
        Next
        'Legge i materiali del nodo
        ApriMat(cnn, "nodo", ID)

        'Aggiunge i materiali a sinistra
        For i As Integer = 0 To MAdd1 - 1
            ' The first MAdd1 extra rows are inserted at the front in reverse order: i = 0 takes
            ' the last grid row, i = 1 the one before it, and so on.
            Dim a As New ClsMateriale With {.Spess = nodo.mat(nodo.M - 1 - i)(0).Spess}
            mSolSx.materiali.Insert(i, a.Clone)
            mSolDx.materiali.Insert(i, a.Clone)
        Next
        'Aggiunge i materiali a Destra
        For i As Integer = 0 To MAdd - 1
            ' Extra rows after the original M are appended in order, starting at row M.
            Dim a As New ClsMateriale With {.Spess = nodo.mat(M + i)(0).Spess}
            mSolSx.materiali.Add(a.Clone)
            mSolDx.materiali.Add(a.Clone)
        Next

        'Aggiunge i materiali inferiori
        For i As Integer = 0 To NAdd1 - 1
            ' The same scheme runs on grid columns for the walls: the last NAdd1 columns are
            ' inserted at the front in reverse order, and columns from N onward are appended.
            Dim a As New ClsMateriale With {.Spess = nodo.mat(0)(nodo.N - 1 - i).Spess}
            mParInf.materiali.Insert(i, a.Clone)
            mParSup.materiali.Insert(i, a.Clone)
        Next
        'Aggiunge i materiali superiori
        For i As Integer = 0 To NAdd - 1
            Dim a As New ClsMateriale With {.Spess = nodo.mat(0)(N + i).Spess}
            mParInf.materiali.Add(a.Clone)
            mParSup.materiali.Add(a.Clone)
        Next

        'Ora scambia le matrici
        Dim MTemp(nodo.M, nodo.N) As ClsMateriale
        ' A snapshot of cloned materials is taken so the reshuffle below reads the old layout
        ' while overwriting the grid.
        For i As Integer = 0 To nodo.M - 1
            For j As Integer = 0 To nodo.N - 1
                MTemp(i, j) = nodo.mat(i)(j).Clone
            Next
        Next

        ' The extra rows at the end move to the front in reverse order, and the other rows shift
        ' down by MAdd1. With 5 rows and MAdd1 = 1, new row 0 is old row 4 and new rows 1 to 4 are
        ' old rows 0 to 3.
        For i As Integer = 0 To MAdd1 - 1
            'quadrante 1
            For j As Integer = 0 To NAdd1 - 1
                nodo.mat(i)(j) = MTemp(nodo.M - 1 - i, nodo.N - 1 - j).Clone
            Next
            'quadrante 4
            For j As Integer = NAdd1 To nodo.N - 1
                ' Columns follow the same rule: the first NAdd1 columns are mirrored from the end
                ' and the rest shift right by NAdd1.
                nodo.mat(i)(j) = MTemp(nodo.M - 1 - i, j - NAdd1).Clone
            Next
        Next

        'Ora gli interni
        For i As Integer = MAdd1 To nodo.M - 1
            'quadrante 1
            For j As Integer = 0 To NAdd1 - 1
                nodo.mat(i)(j) = MTemp(i - MAdd1, nodo.N - 1 - j).Clone
            Next
            'quadrante 4
            For j As Integer = NAdd1 To nodo.N - 1
                nodo.mat(i)(j) = MTemp(i - MAdd1, j - NAdd1).Clone
            Next
        Next
        ' The climate is read again and DefRs runs once more after the material lists are
        ' complete, ending with fresh CalcU calls on both branches.
        cli.Apri(cnn, ID)
        DefRs()
    End Sub

    ''' <summary>
    ''' The tipo value picks the target list: "par" the lower wall, "sol" the right slab, "par2" the
    ''' upper wall, "sol2" the left slab. Any other value, including "nodo", works on a fresh
    ''' throwaway part. Rows arrive ordered by n, and the target list is cleared first.
    ''' </summary>
    Protected Overrides Sub ApriMat(cnn As SQLite.SQLiteConnection, tipo As String, ID As Integer)
        'Istanzia il comando
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM matPonti WHERE ID=@ID AND tipo=@tipo ORDER BY n", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        cmd.Parameters.AddWithValue("@tipo", tipo)
        Dim rd As SQLite.SQLiteDataReader
        'Aziona la lettura
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Dim par As New ClsPareteIris
        Select Case tipo
            Case "par"
                par = mParInf
            Case "sol"
                par = mSolDx
            Case "par2"
                par = mParSup
            Case "sol2"
                par = mSolSx
        End Select
        'Pulisce l'elenco
        par.materiali.Clear()
        'legge i dati
        Do While rd.Read
            Dim mat As New ClsMateriale With {
                .cat = rd("cat").ToString(),
                .Descr = rd("descr").ToString(),
                .Lambda = rd("lambda"),
                .Mu = rd("mu"),
                .Spess = rd("spess")
            }
            Try
                ' Black, white or unreadable colour columns fall back to the default colour for
                ' the material category.
                If CInt(rd("colR")) + CInt(rd("colG")) + CInt(rd("colB")) = 0 Or (CInt(rd("colR")) = 255 And CInt(rd("colG")) = 255 And CInt(rd("colB")) = 255) Then
                    mat.Colore = ZenvozoGraf.Colore(mat.cat)
                Else
                    mat.Colore = Color.FromArgb(CInt(rd("colR")), CInt(rd("colG")), CInt(rd("colB")))
                End If
            Catch ex As Exception
                mat.Colore = ZenvozoGraf.Colore(mat.cat)
            End Try

            If tipo = "nodo" Then
                Try
                    ' "nodo" rows go into the grid at their m and n cells; a row with indices
                    ' outside the grid is skipped silently.
                    nodo.mat(rd("m"))(rd("n")) = mat.Clone
                Catch ex As Exception
                End Try
            Else
                par.materiali.Add(mat)
            End If
        Loop
        rd.Close()
        par.CalcTot()
        ' In category "R" an empty slab list gets one placeholder material 0.3 thick, so the slab
        ' is never left with no layers.
        If mCat = "R" And tipo = "sol" Then
            If par.materiali.Count = 0 Then par.materiali.Add(New ClsMateriale With {.Spess = 0.3})
        End If
    End Sub

    Protected Overrides Sub ApriMat(cnn As OleDbConnection, tipo As String, ID As Integer)
        ' Same logic as the SQLite overload. OleDb binds the ? placeholders by position, so the
        ' parameters must be added in the order ID, then tipo.
        Dim cmd As New OleDbCommand("SELECT * FROM matPonti WHERE ID=? AND tipo=? ORDER BY n", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        cmd.Parameters.AddWithValue("@tipo", tipo)
        Dim rd As OleDbDataReader
        'Aziona la lettura
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Dim par As New ClsPareteIris
        Select Case tipo
            Case "par"
                par = mParInf
            Case "sol"
                par = mSolDx
            Case "par2"
                par = mParSup
            Case "sol2"
                par = mSolSx
        End Select
        'Pulisce l'elenco
        par.materiali.Clear()
        'legge i dati
        Do While rd.Read
            Dim mat As New ClsMateriale With {
                .cat = rd("cat").ToString(),
                .Descr = rd("descr").ToString(),
                .Lambda = rd("lambda"),
                .Mu = rd("mu"),
                .Spess = rd("spess")
            }
            Try
                If CInt(rd("colR")) + CInt(rd("colG")) + CInt(rd("colB")) = 0 Or (CInt(rd("colR")) = 255 And CInt(rd("colG")) = 255 And CInt(rd("colB")) = 255) Then
                    mat.Colore = ZenvozoGraf.Colore(mat.cat)
                Else
                    mat.Colore = Color.FromArgb(CInt(rd("colR")), CInt(rd("colG")), CInt(rd("colB")))
                End If
            Catch ex As Exception
                mat.Colore = ZenvozoGraf.Colore(mat.cat)
            End Try

            If tipo = "nodo" Then
                Try
                    nodo.mat(rd("m"))(rd("n")) = mat.Clone
                Catch ex As Exception
                End Try
            Else
                par.materiali.Add(mat)
            End If
        Loop
        rd.Close()
        par.CalcTot()
        If mCat = "R" And tipo = "sol" Then
            If par.materiali.Count = 0 Then par.materiali.Add(New ClsMateriale With {.Spess = 0.3})
        End If
    End Sub
End Class

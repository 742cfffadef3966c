' Loads a wall-type bridge record from the "ponti" table through either an OleDb or a SQLite
' connection and computes the heat flows across it. Each open path reads the row, loads boundary
' conditions into cli, runs DefRs, fills the paired layer lists (mParInf/mParSup and
' mSolDx/mSolSx) and the nodo material grid, and ends with CalcPonte(0). In the SQLite path,
' records that store added rows or columns are handed to ApriV5, which inserts the extra layers
' and rotates the grid. DefRs must run whenever the cli flags or the layers change, because
' CalcPsi later reads the U values it sets on ParInf and ParSup.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports it.zenvozo.base


''' <summary>
''' mCat holds the category. Setting Bsb to 1 turns it into "Wd". When a "W" or "Wa" record has any
''' "SER" layer in ParInf, Apri turns it into "Wd" or "Wc".
''' </summary>
Public Class ClsPonteW
    Inherits ClsPonte

    ''' <summary>
    ''' Hides the base Clone so callers get a ClsPonteW. The copy itself comes from CreaCopia.
    ''' </summary>
    Public Shadows Function Clone() As ClsPonteW
        Return Me.CreaCopia()

    End Function

    ''' <summary>
    ''' Setting the value to 1 forces mCat to "Wd". Any other value leaves mCat as it was.
    ''' </summary>
    Public Overrides Property Bsb() As Byte
        Get
            Return mBsb
        End Get
        Set(value As Byte)
            mBsb = value

            If mBsb = 1 Then mCat = "Wd"

        End Set
    End Property


    ''' <summary>
    ''' cli.Bint(0) selects the Rse of both structures and cli.Bint(1) selects their Rsi. A flag of
    ''' 0 takes elFin.Rse, and any other value takes elFin.RsiV. CalcU then recomputes the U values
    ''' from the new resistances.
    ''' </summary>
    Public Overrides Sub DefRs()
        If cli.Bint(0) = 0 Then
            mParInf.Rse = elFin.Rse
            mParSup.Rse = elFin.Rse
        Else
            mParInf.Rse = elFin.RsiV
            mParSup.Rse = elFin.RsiV

        End If
        If cli.Bint(1) = 0 Then
            mParInf.Rsi = elFin.Rse
            mParSup.Rsi = elFin.Rse
        Else
            mParInf.Rsi = elFin.RsiV
            mParSup.Rsi = elFin.RsiV

        End If

        mParInf.CalcU()
        mParSup.CalcU()
    End Sub


    ''' <summary>
    ''' Both SolDx and SolSx start with zero length. Apri therefore loads "sol" and "sol2" from the
    ''' database unless a record gives them a length.
    ''' </summary>
    Public Sub New(ByVal ct As String)
        MyBase.New(ct)
        mSolDx.Lungh = 0
        mSolSx.Lungh = 0

        nAmb(0) = 1
        nAmb(1) = 2
        nAmb(2) = 2
        nAmb(3) = 1

    End Sub

    ''' <summary>
    ''' CalcPxy runs first, and only afterwards are mPyIni, mPyFin and mSpessY read to size the two
    ''' areas.
    ''' </summary>
    Protected Overrides Sub CalcPsi()
        CalcPxy()


        btr1 = 1
        btr2 = 1

        Ufin1 = 0
        Ufin2 = 0

        AiFin1 = 0
        AeFin1 = 0
        AiFin2 = 0
        AeFin2 = 0

        ' Every flux object below is built with this difference, or with its negation when
        ' cli.Bint(0) = 2.
        Dim dt As Double = cli.Temper(1) - cli.Temper(0)

        ' A product is non-zero only if both of its factors are, so bit 1 is set only when
        ' FlFinV(0) and FlFinV(1) are both non-zero. Bit 2 works the same way for FlFinH. For
        ' example, FlFinV = (0.5, 0.3) with FlFinH = (0, 0.2) gives mBfin = 1.
        mBfin = 0
        If Not elFin.FlFinV(0) * elFin.FlFinV(1) = 0 Then mBfin = 1
        If Not elFin.FlFinH(0) * elFin.FlFinH(1) = 0 Then mBfin += 2

        Select Case mBfin
            Case 0, 3
                ' The split point is the mean of the two thicknesses. With mSpessY = (0.3, 0.5),
                ' mPyIni(1) = 0.1 and mPyFin(2) = 1.0, the split is 0.4, so mAi1 = 0.3 and mAi2 =
                ' 0.6.
                mAi1 = (mSpessY(1) + mSpessY(0)) / 2 - mPyIni(1)
                mAi2 = mPyFin(2) - (mSpessY(1) + mSpessY(0)) / 2

                mAe1 = mAi1
                mAe2 = mAi2

                ' A flag of 2 swaps the sides: dt changes sign, the index-1 fluxes go to the Est
                ' objects and the index-0 fluxes go to the Int objects.
                If cli.Bint(0) = 2 Then

                    mFlEst1 = New ClsFlusso(-dt, -elFin.FlPar(1) - elFin.FlFinV(1), mAi1, ParInf.U)
                    mFlEst2 = New ClsFlusso(-dt, -elFin.FlSol(1) - elFin.FlFinH(1), mAi2, ParSup.U)
                    mFlInt1 = New ClsFlusso(-dt, elFin.FlPar(0) + elFin.FlFinV(0), mAe1, ParInf.U)
                    mFlInt2 = New ClsFlusso(-dt, elFin.FlSol(0) + elFin.FlFinH(0), mAi2, ParSup.U)
                Else

                    mFlInt1 = New ClsFlusso(dt, elFin.FlPar(1) + elFin.FlFinV(1), mAi1, ParInf.U)
                    mFlInt2 = New ClsFlusso(dt, elFin.FlSol(1) + elFin.FlFinH(1), mAi2, ParSup.U)
                    mFlEst1 = New ClsFlusso(dt, -elFin.FlPar(0) - elFin.FlFinV(0), mAe1, ParInf.U)
                    mFlEst2 = New ClsFlusso(dt, -elFin.FlSol(0) - elFin.FlFinH(0), mAi2, ParSup.U)
                End If

            Case 1

                ' Side 1 takes the length of ParInf, and side 2 takes the rest of the span.
                mAi1 = mParInf.Lungh
                mAi2 = mPyFin(2) - mPyIni(1) - mAi1

                mAe1 = mAi1
                mAe2 = mAi2

                If cli.Bint(0) = 2 Then


                    ' Side 1 carries only a one-dimensional flow of area × U × dt, and side 2
                    ' carries the summed fluxes minus that share. With mAi1 = 2, U = 0.5 and dt =
                    ' 20, side 1 gets 20, so a total of 100 leaves 80 for side 2.
                    mFlEst2 = New ClsFlusso(-dt, -elFin.FlPar(1) - elFin.FlSol(1) - elFin.FlFinV(1) - elFin.FlFinH(1) - mAi1 * ParInf.U * dt, mAi2, ParSup.U)
                    mFlEst1 = New ClsFlusso(-dt, mAi1 * ParInf.U * dt, mAi1, ParInf.U)
                    mFlInt2 = New ClsFlusso(-dt, elFin.FlPar(0) + elFin.FlSol(0) + elFin.FlFinV(0) + elFin.FlFinH(0) - mAe1 * ParInf.U * dt, mAe2, ParSup.U)
                    mFlInt1 = New ClsFlusso(-dt, mAe1 * ParInf.U * dt, mAe1, ParInf.U)

                Else


                    mFlInt2 = New ClsFlusso(dt, elFin.FlPar(1) + elFin.FlSol(1) + elFin.FlFinV(1) + elFin.FlFinH(1) - mAi1 * ParInf.U * dt, mAi2, ParSup.U)
                    mFlInt1 = New ClsFlusso(dt, mAi1 * ParInf.U * dt, mAi1, ParInf.U)
                    mFlEst2 = New ClsFlusso(dt, -elFin.FlPar(0) - elFin.FlSol(0) - elFin.FlFinV(0) - elFin.FlFinH(0) - mAe1 * ParInf.U * dt, mAe2, ParSup.U)
                    mFlEst1 = New ClsFlusso(dt, mAe1 * ParInf.U * dt, mAe1, ParInf.U)
                End If


            Case 2

                ' This case mirrors case 1: the length of ParSup fixes side 2, and side 1 takes
                ' the remainder and the reduced total.
                mAi2 = mParSup.Lungh
                mAi1 = mPyFin(2) - mPyIni(1) - mAi2


                mAe1 = mAi1
                mAe2 = mAi2

                If cli.Bint(0) = 2 Then

                    mFlEst1 = New ClsFlusso(-dt, -elFin.FlPar(1) - elFin.FlSol(1) - elFin.FlFinH(1) - elFin.FlFinV(1) - mAi2 * ParSup.U * dt, mAi1, ParInf.U)
                    mFlEst2 = New ClsFlusso(-dt, mAi2 * ParSup.U * dt, mAi2, ParSup.U)
                    mFlInt1 = New ClsFlusso(-dt, elFin.FlPar(0) + elFin.FlSol(0) + elFin.FlFinH(0) + elFin.FlFinV(0) - mAe2 * ParSup.U * dt, mAe1, ParInf.U)
                    mFlInt2 = New ClsFlusso(-dt, mAe2 * ParSup.U * dt, mAi2, ParSup.U)
                Else

                    mFlInt1 = New ClsFlusso(dt, elFin.FlPar(1) + elFin.FlSol(1) + elFin.FlFinH(1) + elFin.FlFinV(1) - mAi2 * ParSup.U * dt, mAi1, ParInf.U)
                    mFlInt2 = New ClsFlusso(dt, mAi2 * ParSup.U * dt, mAi2, ParSup.U)
                    mFlEst1 = New ClsFlusso(dt, -elFin.FlPar(0) - elFin.FlSol(0) - elFin.FlFinH(0) - elFin.FlFinV(0) - mAe2 * ParSup.U * dt, mAe1, ParInf.U)
                    mFlEst2 = New ClsFlusso(dt, mAe2 * ParSup.U * dt, mAe2, ParSup.U)

                End If


        End Select

        ' The mAreaSB part is carved out only when mBsb is at least 1.
        If Not mBsb >= 1 Then Exit Sub

        ' With mBfin = 1 the area comes out of the side-2 pair. With 0, 2 or 3 it comes out of the
        ' side-1 pair.
        If mBfin = 1 Then
            mFlInt2 = New ClsFlusso(mFlInt2.DeltaT, mFlInt2.Flusso, mFlInt2.Area - mAreaSB, mFlInt2.U, mFlInt2.Btr, mAreaSB, mUsb)
            mFlEst2 = New ClsFlusso(mFlEst2.DeltaT, mFlEst2.Flusso, mFlEst2.Area - mAreaSB, mFlEst2.U, mFlEst2.Btr, mAreaSB, mUsb)
        Else
            mFlInt1 = New ClsFlusso(mFlInt1.DeltaT, mFlInt1.Flusso, mFlInt1.Area - mAreaSB, mFlInt1.U, mFlInt2.Btr, mAreaSB, mUsb)
            mFlEst1 = New ClsFlusso(mFlEst1.DeltaT, mFlEst1.Flusso, mFlEst1.Area - mAreaSB, mFlEst1.U, mFlEst2.Btr, mAreaSB, mUsb)
        End If

    End Sub

    ''' <summary>
    ''' When btipo is 1, each side takes hPe or hPiV. Any other btipo takes he or hiV. On each side
    ''' a cli.Bint flag of 0 selects the first option of the pair.
    ''' </summary>
    Protected Overrides Sub ScriviH(btipo As Byte)
        'hvf nodo...
        If btipo = 1 Then
            'nodo esterno
            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.hPe
            Else
                elFin.hv(0) = elFin.hPiV
            End If

            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.hPe
            Else
                elFin.hv(1) = elFin.hPiV
            End If

        Else
            'nodo interno
            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.he
            Else
                elFin.hv(0) = elFin.hiV
            End If

            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.he
            Else
                elFin.hv(1) = elFin.hiV
            End If

        End If

        ' ho ends up equal to hv on both sides.
        elFin.ho(0) = elFin.hv(0)
        elFin.ho(1) = elFin.hv(1)

    End Sub

    ''' <summary>
    ''' Index 0 scans row Mtot from column 0 upward, and index 1 scans row 0 from column Ntot
    ''' downward. Each scan stops at the first non-zero cell of mappa, so that row needs at least
    ''' one non-zero cell before the index leaves the array. Any other index stores 0, 0.
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(index As Integer)

        Dim mmb, nnb As Integer

        Select Case index
            Case 0
                nnb = 0
                mmb = elFin.Mtot
                While elFin.mappa(mmb, nnb) = 0
                    nnb += 1
                End While

            Case 1
                nnb = elFin.Ntot
                mmb = 0

                While elFin.mappa(mmb, nnb) = 0
                    nnb -= 1

                End While

        End Select

        elFin.iBordoIni(index) = mmb
        elFin.jBordoIni(index) = nnb

    End Sub

    Public Overrides Sub ScriviComp(ByRef GrdComp As DataGridView, ByRef GrdRT As DataGridView)
        ' Only rows 0 and 1 receive data, from ParInf and ParSup. Clearing the current cell leaves
        ' no cell selected in the grid.
        GrdComp.Rows(2).HeaderCell.Value = "Struttura 3"

        ScriviRigaComp(GrdComp, 0, ParInf)
        ScriviRigaComp(GrdComp, 1, ParSup)


        GrdComp.CurrentCell = Nothing


    End Sub

    Public Overrides Sub CaricaComp(ByRef GrdComp As DataGridView)
        ' Only the first two rows are shown, to match the two structures written by ScriviComp.
        GrdComp.Visible = True
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = True
        GrdComp.Rows(2).Visible = False
        GrdComp.Rows(3).Visible = False

    End Sub

    ''' <summary>
    ''' This path is taken for records with added rows or columns (mAdd, mAdd1, nAdd, nAdd1). It
    ''' grows the nodo grid and the layer lists to fit them.
    ''' </summary>
    Public Overrides Sub ApriV5(cnn As SQLiteConnection, ID As Integer)

        Dim cmd As New SQLiteCommand(String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
        Dim rd As SQLiteDataReader

        Dim m, n, mAdd, mAdd1, nAdd, nAdd1 As Integer
        Dim matTemp As ClsMateriale
        Dim mat(,) As ClsMateriale

        ' If the query fails, the method returns with nothing loaded.
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        Try
        If rd.HasRows Then
            rd.Read()
            Descr = rd("descr").ToString()

            m = CInt(rd("m"))
            n = CInt(rd("n"))

            ' Missing columns leave the remaining counts at 0. A failure on mAdd also skips the
            ' three reads after it.
            Try
                mAdd = CInt(rd("mAdd"))
                mAdd1 = CInt(rd("mAdd1"))
                nAdd = CInt(rd("nAdd"))
                nAdd1 = CInt(rd("nAdd1"))
            Catch ex As Exception

            End Try

            ' Category "W" always uses one added column on each side and moves all added rows to
            ' the front. For example, mAdd = 2 and mAdd1 = 1 become mAdd = 0 and mAdd1 = 3.
            If mCat = "W" Then
                nAdd = 1
                nAdd1 = 1

                mAdd1 += mAdd
                mAdd = 0

            End If


            nodo.M = m + mAdd + mAdd1
            nodo.N = n + nAdd + nAdd1


            Call cli.Apri(cnn, ID)


            ' Each group of optional columns is read on its own, so a missing group keeps its
            ' previous values without stopping the later reads.
            Try
                mPsiInt = CDbl(rd("PsiInt"))
                mPsiEst = CDbl(rd("PsiEst"))
            Catch ex As Exception

            End Try

            Try
                mBcond = CByte(rd("bCond"))
                mBmuffa = CByte(rd("bMuffa"))
            Catch ex As Exception

            End Try

            Try
                mBpianta = CByte(rd("bPianta"))

            Catch ex As Exception

            End Try

            Try
                Rse = CDbl(rd("Rse"))
                RsiV = CDbl(rd("RsiV"))
                RsiOa = CDbl(rd("RsiOa"))
                RsiOb = CDbl(rd("RsiOb"))
            Catch ex As Exception

            End Try

        End If
        Finally
            ' The reader is closed even if a conversion outside the inner Try blocks throws.
            rd.Close()
        End Try


        Call DefRs()

        Call ApriMat(cnn, "par", ID)
        Call ApriMat(cnn, "sol", ID)

        Call ApriMat(cnn, "par2", ID)
        Call ApriMat(cnn, "sol2", ID)

        'carica materiali

        'per sicurezza, equalizza l'altezza delle due strutture
        If mParSup.materiali.Count < mParInf.materiali.Count Then
            For k As Integer = 1 To mParInf.materiali.Count - mParSup.materiali.Count
                mParSup.materiali.Add(New ClsMateriale)
            Next
        Else
            For k As Integer = 1 To mParSup.materiali.Count - mParInf.materiali.Count
                mParInf.materiali.Add(New ClsMateriale)
            Next
        End If

        For k = 0 To mParInf.materiali.Count - 1
            mParSup.materiali.Item(k).Spess = mParInf.materiali.Item(k).Spess
        Next


        'per sicurezza, equalizza l'altezza delle due strutture
        If mSolSx.materiali.Count < mSolDx.materiali.Count Then
            For k As Integer = 1 To mSolDx.materiali.Count - mSolSx.materiali.Count
                mSolSx.materiali.Add(New ClsMateriale)
            Next
        Else
            For k As Integer = 1 To mSolSx.materiali.Count - mSolDx.materiali.Count
                mSolDx.materiali.Add(New ClsMateriale)
            Next
        End If

        For k = 0 To mSolDx.materiali.Count - 1
            mSolSx.materiali.Item(k).Spess = mSolDx.materiali.Item(k).Spess
        Next

        ' Every cell gets a fresh material before "nodo" is loaded, so cells the record does not
        ' fill still hold an object that can be cloned.
        For j = 0 To nodo.M - 1
            For i = 0 To nodo.N - 1
                nodo.mat(j)(i) = New ClsMateriale
            Next
        Next

        Call ApriMat(cnn, "nodo", ID)

        'Addizione colonne per simulare balconi

        For k = 0 To mAdd1 - 1
            ' Added rows are inserted at the front, taking their thicknesses from the last grid
            ' rows counted backward. Each list receives its own clone.
            matTemp = New ClsMateriale
            matTemp.Spess = nodo.mat(nodo.M - 1 - k)(0).Spess
            mSolSx.materiali.Insert(k, matTemp.Clone)
            mSolDx.materiali.Insert(k, matTemp.Clone)
        Next

        For k = 0 To mAdd - 1
            matTemp = New ClsMateriale
            ' Trailing added rows take their thicknesses from grid rows m onward, the rows beyond
            ' the stored count.
            matTemp.Spess = nodo.mat(m + k)(0).Spess
            mSolSx.materiali.Add(matTemp.Clone)
            mSolDx.materiali.Add(matTemp.Clone)
        Next


        'Addizione righe per simulare balconi
        For k = 0 To nAdd1 - 1
            ' Added columns follow the same scheme for ParInf and ParSup. Leading columns copy the
            ' last grid columns in reverse, and trailing ones copy columns from n onward.
            matTemp = New ClsMateriale
            matTemp.Spess = nodo.mat(0)(nodo.N - 1 - k).Spess
            mParInf.materiali.Insert(k, matTemp.Clone)
            mParSup.materiali.Insert(k, matTemp.Clone)
        Next

        For k = 0 To nAdd - 1
            matTemp = New ClsMateriale
            matTemp.Spess = nodo.mat(0)(n + k).Spess
            mParInf.materiali.Add(matTemp.Clone)
            mParSup.materiali.Add(matTemp.Clone)
        Next


        ' The upper bounds make this array one row and one column larger than needed. Only indices
        ' below nodo.M and nodo.N are used.
        ReDim mat(nodo.M, nodo.N)


        'copia tutta la matrice nodo nella variabile temporanea "mat"
        For j = 0 To nodo.M - 1
            For i = 0 To nodo.N - 1
                ' The full snapshot is needed because the shift below writes into nodo.mat cells
                ' whose old contents it still has to read.
                mat(j, i) = nodo.mat(j)(i).Clone()
            Next
        Next


        'effettua gli scambi opportuni tra i due array temporanei mat e nodo
        For j = 0 To mAdd1 - 1
            ' The grid moves down by mAdd1 rows and right by nAdd1 columns, and the trailing rows
            ' and columns wrap to the top-left in reverse order. With M = 5 and mAdd1 = 1, new row
            ' 0 takes old row 4 and new row j takes old row j − 1.
            For i = 0 To nAdd1 - 1
                nodo.mat(j)(i) = mat(nodo.M - 1 - j, nodo.N - 1 - i).Clone
            Next
            For i = nAdd1 To nodo.N - 1
                nodo.mat(j)(i) = mat(nodo.M - 1 - j, i - nAdd1).Clone
            Next
        Next

        For j = mAdd1 To nodo.M - 1
            For i = 0 To nAdd1 - 1
                nodo.mat(j)(i) = mat(j - mAdd1, nodo.N - 1 - i).Clone
            Next
            For i = nAdd1 To nodo.N - 1
                nodo.mat(j)(i) = mat(j - mAdd1, i - nAdd1).Clone
            Next
        Next


        If mCat = "W" Then

            ' A ParSup without material is rebuilt from grid row 0 while keeping the ParInf
            ' thicknesses, and then that grid row is removed. ParSup must hold at least nodo.N
            ' entries for this loop.
            If mParSup.SpessMat(0) = 0 Then
                'se non ha materiali la nuova struttura, eliminala
                For i = 0 To nodo.N - 1
                    mParSup.materiali(i) = nodo.mat(0)(i).Clone
                    mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
                Next
                mParSup.CalcTot()
                Call DeleteRow(1)

            End If

            ' This is the same rule for ParInf, using and then removing the last grid row.
            If mParInf.SpessMat(0) = 0 Then
                'se non ha materiali la nuova struttura, eliminala
                For i = 0 To nodo.N - 1
                    mParInf.materiali(i) = nodo.mat(nodo.M - 1)(i).Clone
                    mParInf.materiali(i).Spess = mParSup.materiali(i).Spess
                Next
                mParInf.CalcTot()
                Call DeleteRow(nodo.M)

            End If


        End If

        ' cli is reloaded and DefRs runs again after the layer lists are final, so the resistances
        ' and U values match the loaded layers.
        cli.Apri(cnn, ID)

        Call DefRs()


    End Sub

    ''' <summary>
    ''' The base class reads the row. This method then fills in the boundary conditions, the layers,
    ''' the ground and the cavities.
    ''' </summary>
    Public Overrides Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDbCommand(String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
        Dim rd As OleDbDataReader

        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            If rd.HasRows Then
                rd.Read()

                Call MyBase.Apri(rd)

            End If
        Finally
            rd.Close()
        End Try

        'carica condizioni al contorno
        cli.ApriCondCont(cnn, ID)

        Call DefRs()

        ' "par" is skipped only when ParInf is empty while ParSup has a length. The same rule
        ' applies to "sol" with SolDx.
        If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then Call ApriMat(cnn, "par", ID)
        If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then Call ApriMat(cnn, "sol", ID)

        ' If only ParInf has a length, ParSup becomes a CloneSpess copy of it instead of being
        ' loaded. The two blocks below cover the opposite case, so both members of a pair end up
        ' populated.
        If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then
            Call ApriMat(cnn, "par2", ID)
        Else
            mParSup = mParInf.CloneSpess
        End If

        If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then
            Call ApriMat(cnn, "sol2", ID)
        Else
            mSolSx = mSolDx.CloneSpess

        End If

        If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then
            mParInf = mParSup.CloneSpess

        End If

        If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then
            mSolDx = mSolSx.CloneSpess

        End If

        Call ApriMat(cnn, "nodo", ID)

        Terreno.Apri(cnn, ID, 0)

        Call ApriCav(cnn, ID)

        If mCat = "W" Or mCat = "Wa" Then
            ' A "W" or "Wa" record with any "SER" layer in ParInf becomes "Wd" when Bsb is 1, or
            ' "Wc" otherwise.
            If mParInf.materiali.Any(Function(m) m.cat = "SER") Then
                mCat = If(Bsb = 1, "Wd", "Wc")

            End If

        End If


        ' Errors from CalcPonte are dropped in this path. The SQLite path lets them propagate.
        Try
            CalcPonte(0)
        Catch

        End Try
    End Sub

    Public Overrides Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLiteCommand(String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
        Dim rd As SQLiteDataReader
        Dim nAdd As Integer

        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try


        If rd.HasRows Then
            rd.Read()

            Try

                ' If the four counts sum above zero, this reader is closed and ApriV5 takes over.
                ' When a count column is missing, CInt throws and loading continues on the plain
                ' path.
                nAdd = CInt(rd("nAdd")) + CInt(rd("mAdd")) + CInt(rd("nAdd1")) + CInt(rd("mAdd1"))
                If nAdd > 0 Then
                    rd.Close()
                    ApriV5(cnn, ID)
                    Exit Sub
                End If


            Catch ex As Exception

            End Try

            Call MyBase.Apri(rd)

            rd.Close()

        Else
            rd.Close()
        End If

        'carica condizioni al contorno
        cli.ApriCondCont(cnn, ID)

        Call DefRs()

        If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then Call ApriMat(cnn, "par", ID)
        If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then Call ApriMat(cnn, "sol", ID)

        If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then
            Call ApriMat(cnn, "par2", ID)
        Else
            ' This path uses Clone and then zeroes Lungh, rather than calling CloneSpess as the
            ' OleDb path does.
            mParSup = mParInf.Clone
            mParSup.Lungh = 0

        End If

        If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then
            Call ApriMat(cnn, "sol2", ID)
        Else
            mSolSx = mSolDx.Clone
            mSolSx.Lungh = 0

        End If

        If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then
            mParInf = mParSup.Clone
            mParInf.Lungh = 0

        End If

        If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then
            mSolDx = mSolSx.Clone
            mSolDx.Lungh = 0

        End If


        Call ApriMat(cnn, "nodo", ID)

        With mParInf
            ' ParInf is padded up to nodo.N and SolDx up to nodo.M. Each partner list gets the
            ' same number of additions whatever its own count is.
            If .materiali.Count < nodo.N Then
                For k = .materiali.Count To nodo.N - 1
                    .materiali.Add(New ClsMateriale)
                    mParSup.materiali.Add(New ClsMateriale)
                Next
            End If
        End With

        With mSolDx
            If .materiali.Count < nodo.M Then
                For k = .materiali.Count To nodo.M - 1
                    .materiali.Add(New ClsMateriale)
                    mSolSx.materiali.Add(New ClsMateriale)
                Next
            End If
        End With

        Call Terreno.Apri(cnn, ID)

        Call ApriCav(cnn, ID)

        If mCat = "W" Or mCat = "Wa" Then
            If mParInf.materiali.Any(Function(m) m.cat = "SER") Then
                mCat = If(Bsb = 1, "Wd", "Wc")

            End If

        End If

        ' Unlike the OleDb path, an exception from CalcPonte here reaches the caller.
        CalcPonte(0)

    End Sub


End Class

''' <summary>
''' Configures a ClsPonte variant in which only mSolDx and mParSup keep a length, because the
''' constructor sets mSolSx and mParInf to zero length. ApriV5 loads a record from the SQLite table
''' ponti along with its material lists and node grid, aligns the layer lists of the paired
''' elements, and ends by calling DefRs. DefRs picks each surface resistance from the side flags in
''' cli.Bint and the temperatures in cli.Temper, then recomputes U. ScriviH chooses the elFin
''' coefficients with the same side flags. CalcPsi turns the elFin fluxes and the projected lengths
''' from CalcPxy into four ClsFlusso objects. The two grid methods show and fill only the first two
''' rows of the component table.
''' </summary>
Public Class ClsPontePP : Inherits ClsPonte
    Public Function Clone() As ClsPontePP
        ' Narrows the base copy to this type, so CreaCopia has to yield a ClsPontePP instance for
        ' the conversion to succeed.
        Return CreaCopia()
    End Function
    Public Overrides Sub DefRs()
        ' A side 0 flag of 0 gives both elements the exterior resistance. Any other value gives
        ' mParSup RsiV, and gives mSolDx RsiV when mBpianta is 1, otherwise RsiOb or RsiOa by
        ' comparing temperatures.
        If cli.Bint(0) = 0 Then
            mParSup.Rse = elFin.Rse
            mSolDx.Rse = elFin.Rse
        Else
            mParSup.Rse = elFin.RsiV
            If mBpianta = 1 Then
                mSolDx.Rse = elFin.RsiV
            Else
                ' The comparison here is strict, but side 1 uses >=. So with equal temperatures
                ' side 0 gets RsiOa and side 1 gets RsiOb.
                If cli.Temper(1) > cli.Temper(0) Then
                    mSolDx.Rse = elFin.RsiOb
                Else
                    mSolDx.Rse = elFin.RsiOa
                End If
            End If
        End If
        If cli.Bint(1) = 0 Then
            mParSup.Rsi = elFin.Rse
            mSolDx.Rsi = elFin.Rse
        Else
            mParSup.Rsi = elFin.RsiV
            If mBpianta = 1 Then
                mSolDx.Rsi = elFin.RsiV
            Else
                If cli.Temper(1) >= cli.Temper(0) Then
                    mSolDx.Rsi = elFin.RsiOb
                Else
                    mSolDx.Rsi = elFin.RsiOa
                End If
            End If
        End If
        ' U is recomputed here so that it reflects the resistances just assigned.
        mParSup.CalcU()
        mSolDx.CalcU()
    End Sub

    Public Sub New(ByVal ct As String)
        MyBase.New("PP")
        mSolSx.Lungh = 0
        mParInf.Lungh = 0
        ' Side 0 starts at 0, which DefRs and ScriviH treat as exterior, and side 1 starts at 2.
        ' CalcPsi treats side 0 as interior only when Bint(0) is 2, so these defaults put the
        ' interior on side 1.
        cli.Bint(0) = 0
        cli.Bint(1) = 2
        cli.Bint(2) = -1
        cli.Bint(3) = -1
        ' Sets nAmb(0) through nAmb(3) to 1, then overrides entry 2 with 2.
        Dim i As Integer = 0
        Do
            nAmb(i) = 1
            i += 1
        Loop While i <= 3
        nAmb(2) = 2
    End Sub
    Protected Overrides Sub ScriviH(ByVal btipo As Byte)
        ' A btipo of 1 picks the P-suffixed coefficients and compares cli.Press. Any other value
        ' picks the plain coefficients and compares cli.Temper.
        If btipo = 1 Then
            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.hPe
                elFin.ho(0) = elFin.hPe
            Else
                elFin.hv(0) = elFin.hPiV
                ' As in DefRs, side 0 uses < and side 1 uses <=. For example, with Press(0) =
                ' Press(1), ho(0) gets hPiOa and ho(1) gets hPiOb.
                If cli.Press(0) < cli.Press(1) Then
                    elFin.ho(0) = elFin.hPiOb
                Else
                    elFin.ho(0) = elFin.hPiOa
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.hPe
                elFin.ho(1) = elFin.hPe
            Else
                elFin.hv(1) = elFin.hPiV
                If cli.Press(0) <= cli.Press(1) Then
                    elFin.ho(1) = elFin.hPiOb
                Else
                    elFin.ho(1) = elFin.hPiOa
                End If
            End If
        Else
            If cli.Bint(0) = 0 Then
                elFin.hv(0) = elFin.he
                elFin.ho(0) = elFin.he
            Else
                elFin.hv(0) = elFin.hiV
                If cli.Temper(0) < cli.Temper(1) Then
                    elFin.ho(0) = elFin.hiOb
                Else
                    elFin.ho(0) = elFin.hiOa
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.hv(1) = elFin.he
                elFin.ho(1) = elFin.he
            Else
                elFin.hv(1) = elFin.hiV
                If cli.Temper(0) <= cli.Temper(1) Then
                    elFin.ho(1) = elFin.hiOb
                Else
                    elFin.ho(1) = elFin.hiOa
                End If
            End If
        End If
    End Sub
    Protected Overrides Sub CalcBordoIni(ByVal index As Integer)
        Dim i, j As Integer
        ' Finds the first nonzero cell of elFin.mappa. Index 0 scans row Mtot rightwards from
        ' column 0, and index 1 scans column Ntot upwards from row Mtot. The scan relies on such a
        ' cell existing, and any other index stores (0, 0).
        Select Case index
            Case 0
                j = 0
                i = elFin.Mtot
                While elFin.mappa(i, j) = 0
                    j += 1
                End While
            Case 1
                j = elFin.Ntot
                i = elFin.Mtot
                While elFin.mappa(i, j) = 0
                    i -= 1
                End While
        End Select
        elFin.iBordoIni(index) = i
        elFin.jBordoIni(index) = j
    End Sub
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
        U1 = mSolDx.U
        U2 = mParSup.U
        ' A Bint(0) of 2 makes side 0 the interior, so interior areas, temperature and fluxes come
        ' from index 0 data and exterior ones from index 1, with the exterior fluxes negated.
        ' Otherwise the roles swap.
        If cli.Bint(0) = 2 Then
            mAe1 = mPxIni(2) - mPxFin(2)
            mAe2 = mPyFin(2) - mPyIni(2)
            mAi1 = mPxFin(1) - mPxIni(3)
            mAi2 = mPyIni(3) - mPyFin(1)
            Ti = cli.Temper(0)
            Te = cli.Temper(1)
            flI1 = elFin.FlSol(0) + elFin.FlFinH(0)
            flI2 = elFin(0) + elFin.FlFinV(0)
            flE1 = -elFin.FlSol(1) - elFin.FlFinH(1)
            flE2 = -elFin(1) - elFin.FlFinV(1)
        Else
            mAi1 = mPxIni(2) - mPxFin(2)
            mAi2 = mPyFin(2) - mPyIni(2)
            mAe1 = mPxFin(1) - mPxIni(3)
            mAe2 = mPyIni(3) - mPyFin(1)
            Ti = cli.Temper(1)
            Te = cli.Temper(0)
            flI1 = elFin.FlSol(1) + elFin.FlFinH(1)
            flI2 = elFin(1) + elFin.FlFinV(1)
            flE1 = -elFin.FlSol(0) - elFin.FlFinH(0)
            flE2 = -elFin(0) - elFin.FlFinV(0)
        End If
        ' This is true exactly when one of FlFinV(0) and FlFinH(0) is nonzero, because a nonzero
        ' sum with a zero product rules out both being zero and both being nonzero. The flux
        ' locals are already set before ModFluFin runs.
        If elFin.FlFinV(0) + elFin.FlFinH(0) <> 0 And elFin.FlFinV(0) * elFin.FlFinH(0) = 0 Then
            If elFin.FlFinV(0) <> 0 Then
                ModFluFin(2, mParSup.Lungh, 0)
            ElseIf elFin.FlFinH(0) <> 0 Then
                ModFluFin(1, mSolDx.Lungh, 0)
            End If
        End If
        ' dt is positive when the interior is warmer. All four fluxes share it, with element 1
        ' using the U of mSolDx and element 2 the U of mParSup.
        Dim dt As Double = Ti - Te
        mFlInt1 = New ClsFlusso(dt, flI1, mAi1, U1, 1, 0, 0, 0, 0)
        mFlInt2 = New ClsFlusso(dt, flI2, mAi2, U2, 1, 0, 0, 0, 0)
        mFlEst1 = New ClsFlusso(dt, flE1, mAe1, U1, 1, 0, 0, 0, 0)
        mFlEst2 = New ClsFlusso(dt, flE2, mAe2, U2, 1, 0, 0, 0, 0)
    End Sub
    Public Overrides Sub ScriviComp(ByRef GrdComp As System.Windows.Forms.DataGridView, ByRef GrdRT As System.Windows.Forms.DataGridView)
        ' Row 0 shows SolDx and row 1 shows ParSup, matching CaricaComp, which hides rows 2 and 3.
        GrdComp.Rows(2).HeaderCell.Value = "Struttura 3"
        ScriviRigaComp(GrdComp, 0, SolDx)
        ScriviRigaComp(GrdComp, 1, ParSup)
        GrdComp.CurrentCell = Nothing
    End Sub
    Public Overrides Sub CaricaComp(ByRef GrdComp As System.Windows.Forms.DataGridView)
        GrdComp.Visible = True
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = True
        GrdComp.Rows(2).Visible = False
        GrdComp.Rows(3).Visible = False
    End Sub
    Public Overrides Sub ApriV5(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmm As New System.Data.SQLite.SQLiteCommand(String.Format("SELECT * FROM ponti WHERE ID={0}", ID), cnn)
        Dim rd As System.Data.SQLite.SQLiteDataReader
        Dim m, n, mX, mX1, nX, nX1 As Integer
        ' If the query throws, the method returns with nothing loaded and DefRs never runs.
        Try
            rd = cmm.ExecuteReader
        Catch ex As Exception
            cmm.Dispose()
            Exit Sub
        End Try
        Try
        ' With no matching row the fields keep their previous values, but the material loading and
        ' DefRs below still run.
        If rd.HasRows Then
            rd.Read()
            Descr = rd("descr").ToString
            m = rd("m")
            n = rd("n")
            ' These columns are optional. A missing column throws inside its Try, so later fields
            ' in the same block are skipped, and any counters not yet read stay 0.
            Try
                mX = rd("mAdd")
                mX1 = rd("mAdd1")
                nX = rd("nAdd")
                nX1 = rd("nAdd1")
            Catch ex As Exception
            End Try
            nodo.M = m + mX + mX1
            nodo.N = n + nX + nX1
            cli.Apri(cnn, ID)
            Try
                mPsiInt = rd("PsiInt")
                mPsiEst = rd("PsiEst")
            Catch ex As Exception
            End Try
            Try
                mBcond = rd("bCond")
                mBmuffa = rd("bMuffa")
            Catch ex As Exception
            End Try
            Try
                mBpianta = rd("bPianta")
            Catch ex As Exception
            End Try
            Try
                Rse = rd("Rse")
                RsiV = rd("RsiV")
                RsiOa = rd("RsiOa")
                RsiOb = rd("RsiOb")
            Catch ex As Exception
            End Try
        End If
        Finally
            rd.Close()
            cmm.Dispose()
        End Try
        ' Applies the resistances just read before the material lists are aligned. DefRs runs
        ' again at the end, after cli is reloaded.
        DefRs()
        ApriMat(cnn, "par", ID)
        ApriMat(cnn, "sol", ID)
        ApriMat(cnn, "par2", ID)
        ApriMat(cnn, "sol2", ID)

        ' A record without upper-wall materials reuses the lower wall's layers for mParSup and
        ' moves the length from mParInf to mParSup.
        If Not mParSup.materiali.Any Then
            mParSup = mParInf.Clone
            mParInf.Lungh = 0
            mParSup.Lungh = 1
            mParSup.CalcLungh()
        End If
        ' Pads the shorter list with empty materials so both walls have the same layer count, then
        ' copies each thickness from mParInf to mParSup.
        If mParSup.materiali.Count < mParInf.materiali.Count Then
            For i = 1 To mParInf.materiali.Count - mParSup.materiali.Count
                mParSup.materiali.Add(New ClsMateriale)
            Next i
        Else
            For i = 1 To mParSup.materiali.Count - mParInf.materiali.Count
                mParInf.materiali.Add(New ClsMateriale)
            Next i
        End If
        For j As Integer = 0 To mParInf.materiali.Count - 1
            mParSup.materiali(j).Spess = mParInf.materiali(j).Spess
        Next j
        ' Applies the same alignment to the solids, with mSolDx as the source of thicknesses.
        If mSolSx.materiali.Count < mSolDx.materiali.Count Then
            For i = 1 To mSolDx.materiali.Count - mSolSx.materiali.Count
                mSolSx.materiali.Add(New ClsMateriale)
            Next i
        Else
            For i = 1 To mSolSx.materiali.Count - mSolDx.materiali.Count
                mSolDx.materiali.Add(New ClsMateriale)
            Next i
        End If
        For j As Integer = 0 To mSolDx.materiali.Count - 1
            mSolSx.materiali(j).Spess = mSolDx.materiali(j).Spess
        Next j
        ' Gives every grid cell a fresh material before ApriMat fills the stored ones from the
        ' nodo records.
        For i = 0 To nodo.M - 1
            For j = 0 To nodo.N - 1
                nodo.mat(i)(j) = New ClsMateriale
            Next j
        Next i
        ApriMat(cnn, "nodo", ID)
        ' The mX1 extra rows sit at the bottom of the stored grid. Inserting them at positions 0,
        ' 1 and so on from row M-1 upwards puts them in front of the solid layers in reverse
        ' order, while the mX rows that follow the base m rows are appended. Only the thickness
        ' from column 0 is copied.
        For i = 0 To mX1 - 1
            Dim mat1 As New ClsMateriale With {
                .Spess = nodo.mat(nodo.M - 1 - i)(0).Spess
            }
            mSolSx.materiali.Insert(i, mat1.Clone)
            mSolDx.materiali.Insert(i, mat1.Clone)
        Next i
        For i = 0 To mX - 1
            Dim mat1 As New ClsMateriale With {
                .Spess = nodo.mat(m + i)(0).Spess
            }
            mSolSx.materiali.Add(mat1.Clone)
            mSolDx.materiali.Add(mat1.Clone)
        Next i
        ' Does the same for columns: the last nX1 columns go in front of the wall layers in
        ' reverse order, and the nX columns after the base n are appended, taking thicknesses from
        ' row 0.
        For j = 0 To nX1 - 1
            Dim mat1 As New ClsMateriale With {
                .Spess = nodo.mat(0)(nodo.N - 1 - j).Spess
            }
            mParInf.materiali.Insert(j, mat1.Clone)
            mParSup.materiali.Insert(j, mat1.Clone)
        Next j
        For j = 0 To nX - 1
            Dim mat1 As New ClsMateriale With {
                .Spess = nodo.mat(0)(n + j).Spess
            }
            mParInf.materiali.Add(mat1.Clone)
            mParSup.materiali.Add(mat1.Clone)
        Next j
        ' Takes a snapshot of the loaded grid so the rearrangement below can read old positions
        ' while writing new ones.
        Dim mt(nodo.M, nodo.N) As ClsMateriale
        For i = 0 To nodo.M - 1
            For j = 0 To nodo.N - 1

                mt(i, j) = nodo.mat(i)(j).Clone

            Next j
        Next i
        ' Moves the extra rows and columns to the front. New row i is old row M-1-i for i < mX1,
        ' and old row i-mX1 otherwise, and columns follow the same rule with nX1. For example,
        ' m=3, mX=1, mX1=1 gives M=5, so new row 0 is old row 4 and new rows 1 to 4 are old rows 0
        ' to 3, matching the layer order built above.
        For i = 0 To mX1 - 1
            For j = 0 To nX1 - 1
                nodo.mat(i)(j) = mt(nodo.M - 1 - i, nodo.N - 1 - j).Clone
            Next j
            For j = nX1 To nodo.N - 1
                nodo.mat(i)(j) = mt(nodo.M - 1 - i, j - nX1).Clone
            Next j
        Next i
        For i = mX1 To nodo.M - 1
            For j = 0 To nX1 - 1
                nodo.mat(i)(j) = mt(i - mX1, nodo.N - 1 - j).Clone
            Next j
            For j = nX1 To nodo.N - 1
                nodo.mat(i)(j) = mt(i - mX1, j - nX1).Clone
            Next j
        Next i
        ' Reloads cli and reapplies DefRs so the resistances and the U of mParSup and mSolDx
        ' reflect the final layers.
        cli.Apri(cnn, ID)
        DefRs()
    End Sub
End Class

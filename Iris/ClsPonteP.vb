' Specializes ClsPonte for a layout built from two Sol packages (mSolSx, mSolDx) and two Par
' packages (mParInf, mParSup) around the nodo grid, with sides 0 and 1 of cli supplying the
' conditions. Loading goes through one of the Apri overloads or ApriV5. Each reads the ponti row,
' loads conditions and calls DefRs to set Rsi, Rse and U on the Sol packages, then loads the
' packages and the node grid and aligns their layer counts. The SQLite Apri hands over to ApriV5
' when the row carries counts that extend nodo.M and nodo.N. CalcPsi then combines elFin fluxes,
' computed side lengths and the Sol U values into four ClsFlusso results, while ScriviH and
' CalcBordoIni prepare elFin coefficients and border positions.
Imports System.Data.SQLite
Imports it.zenvozo.base

Public Class ClsPonteP
    Inherits ClsPonte

    ''' <summary>
    ''' Assigns CreaCopia's result to the return variable, so the copy must be a ClsPonteP at run
    ''' time; how deep the copy goes is up to CreaCopia.
    ''' </summary>
    Public Function Clone() As ClsPonteP
        Clone = CreaCopia()
    End Function
    ''' <summary>
    ''' Gives both Sol packages the same Rsi and Rse and then recomputes their U. A side whose Bint
    ''' is 0 gets elFin.Rse. Otherwise mBpianta = 1 selects RsiV, and any other mBpianta picks RsiOa
    ''' or RsiOb by comparing the two temperatures.
    ''' </summary>
    Public Overrides Sub DefRs()
        If cli.Bint(0) = 0 Then
            mSolSx.Rsi = elFin.Rse
            mSolDx.Rsi = elFin.Rse
        Else
            If mBpianta = 1 Then
                mSolSx.Rsi = elFin.RsiV
                mSolDx.Rsi = elFin.RsiV
            Else
                ' With Temper(0)=20 and Temper(1)=0 this gives RsiOa, and equal temperatures also
                ' give RsiOa.
                If cli.Temper(0) >= cli.Temper(1) Then
                    mSolSx.Rsi = elFin.RsiOa
                    mSolDx.Rsi = elFin.RsiOa
                Else
                    mSolSx.Rsi = elFin.RsiOb
                    mSolDx.Rsi = elFin.RsiOb
                End If
            End If
        End If
        If cli.Bint(1) = 0 Then
            mSolSx.Rse = elFin.Rse
            mSolDx.Rse = elFin.Rse
        Else
            If mBpianta = 1 Then
                mSolSx.Rse = elFin.RsiV
                mSolDx.Rse = elFin.RsiV
            Else
                ' The test is mirrored from the Rsi side. With Temper(0)=20 and Temper(1)=0 it is
                ' false and Rse is RsiOa, so both sides agree, but equal temperatures give RsiOb
                ' here and RsiOa for Rsi.
                If cli.Temper(1) >= cli.Temper(0) Then
                    mSolSx.Rse = elFin.RsiOb
                    mSolDx.Rse = elFin.RsiOb
                Else
                    mSolSx.Rse = elFin.RsiOa
                    mSolDx.Rse = elFin.RsiOa
                End If
            End If
        End If
        ' U has to be recalculated after the resistances change, because CalcPsi reads mSolSx.U
        ' and mSolDx.U directly.
        mSolSx.CalcU()
        mSolDx.CalcU()
    End Sub
    ''' <summary>
    ''' The defaults are both Par lengths zero, mBpianta = 1, Bint 2 on side 0 and Bint 0 on side 1.
    ''' With these, DefRs gives RsiV on the inner side and elFin.Rse on the outer, and CalcPsi takes
    ''' Ti from Temper(0).
    ''' </summary>
    Public Sub New(ByVal ct As String)
        MyBase.New(ct)
        mBpianta = 1
        mParInf.Lungh = 0
        mParSup.Lungh = 0
        nAmb(0) = 1 : nAmb(1) = 1
        nAmb(2) = 2 : nAmb(3) = 2
        cli.Bint(0) = 2
        cli.Bint(1) = 0
    End Sub

    ''' <summary>
    ''' Fills elFin.ho for sides 0 and 1. btipo = 1 picks from the hP values and compares Press,
    ''' while any other btipo picks from the h values and compares Temper. A side with Bint 0 gets
    ''' the exterior value (hPe or he), and mBpianta = 1 gives the V value.
    ''' </summary>
    Protected Overrides Sub ScriviH(ByVal btipo As Byte)
        If btipo = 1 Then
            If cli.Bint(0) = 0 Then
                elFin.ho(0) = elFin.hPe
            Else
                If mBpianta = 1 Then
                    elFin.ho(0) = elFin.hPiV
                Else
                    ' A tie goes to hPiOb for side 0 but to hPiOa for side 1 (strict < here, <=
                    ' below), so equal pressures give the sides different values; the Temper
                    ' branch follows the same pattern.
                    If cli.Press(0) < cli.Press(1) Then elFin.ho(0) = elFin.hPiOa Else elFin.ho(0) = elFin.hPiOb
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.ho(1) = elFin.hPe
            Else
                If mBpianta = 1 Then
                    elFin.ho(1) = elFin.hPiV
                Else
                    If cli.Press(0) <= cli.Press(1) Then elFin.ho(1) = elFin.hPiOa Else elFin.ho(1) = elFin.hPiOb
                End If
            End If
        Else
            If cli.Bint(0) = 0 Then
                elFin.ho(0) = elFin.he
            Else
                If mBpianta = 1 Then
                    elFin.ho(0) = elFin.hiV
                Else
                    If cli.Temper(0) < cli.Temper(1) Then elFin.ho(0) = elFin.hiOa Else elFin.ho(0) = elFin.hiOb
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.ho(1) = elFin.he
            Else
                If mBpianta = 1 Then
                    elFin.ho(1) = elFin.hiV
                Else
                    If cli.Temper(0) <= cli.Temper(1) Then elFin.ho(1) = elFin.hiOa Else elFin.ho(1) = elFin.hiOb
                End If
            End If
        End If
        ' After every branch, hv holds exactly the values just written to ho.
        elFin.hv(0) = elFin.ho(0)
        elFin.hv(1) = elFin.ho(1)
    End Sub

    ''' <summary>
    ''' Works out four lengths (mAi1, mAi2, mAe1, mAe2) by extending the Sol widths across
    ''' conductive Par layers. It then picks the interior and exterior side from cli.Bint and builds
    ''' four ClsFlusso objects from the temperature difference, an elFin flux, a length and a Sol U.
    ''' </summary>
    Protected Overrides Sub CalcPsi()
        Dim i As Integer, spess As Double, spess1 As Double
        Dim dTemp As Double

        CalcPxy()
        ' Resets the fin totals and areas so nothing from a previous run carries into this one.
        btr1 = 1
        btr2 = 1
        Ufin1 = 0
        Ufin2 = 0
        AiFin1 = 0 : AeFin1 = 0
        AiFin2 = 0 : AeFin2 = 0

        'console 1
        spess = mSpessX(0) - mPxIni(0)
        ' Scans up from nodo.M - 1 to find the last Sol row with Lambda > 0 and non-zero Spess;
        ' rows with Lambda <= 0 or Spess = 0 are skipped.
        i = nodo.M - 1
        Do While (mSolSx.materiali(i).Lambda <= 0 Or mSolSx.materiali(i).Spess = 0)
            i -= 1
        Loop
        ' Walks the Par columns from 0 upward, adding each layer's Spess while node (i, l)
        ' conducts and row i + 1 does not (or i is the last row). A zero-thickness Par layer never
        ' stops the walk and adds nothing; the first column that fails ends the sum.
        For l As Integer = 0 To nodo.N - 1
            If nodo.mat(i)(l).Lambda > 0 Or mParInf.materiali(l).Spess = 0 Then
                If (i = nodo.M - 1 OrElse nodo.mat(i + 1)(l).Lambda <= 0) Or mParInf.materiali(l).Spess = 0 Then
                    spess += mParInf.materiali(l).Spess
                Else
                    Exit For
                End If
            Else
                Exit For
            End If
        Next

        ' Same scan for the far side: it starts from the part beyond mSpessX(1) and walks columns
        ' from nodo.N - 1 down. The thicknesses still come from mParInf.
        spess1 = mPxFin(1) - mSpessX(1)
        i = nodo.M - 1
        Do While (mSolDx.materiali(i).Lambda <= 0 Or mSolDx.materiali(i).Spess = 0)
            i -= 1
        Loop
        For l As Integer = nodo.N - 1 To 0 Step -1
            If nodo.mat(i)(l).Lambda > 0 Or mParInf.materiali(l).Spess = 0 Then
                If (i = nodo.M - 1 OrElse nodo.mat(i + 1)(l).Lambda <= 0) Or mParInf.materiali(l).Spess = 0 Then
                    spess1 += mParInf.materiali(l).Spess
                Else
                    Exit For
                End If
            Else
                Exit For
            End If
        Next
        ' Reconciles the two lengths with the span mPxFin(1) - mPxIni(0). If they fall short, the
        ' gap is split evenly: a span of 10 with spess 3 and spess1 4 gives 4.5 and 5.5. If they
        ' overlap, each keeps its outer part plus half of mSpessX(1) - mSpessX(0): with
        ' mPxIni(0)=0, mSpessX 2 and 8 and mPxFin(1)=10, both become 5.
        If spess + spess1 < mPxFin(1) - mPxIni(0) Then
            spess = spess + (mPxFin(1) - mPxIni(0) - (spess + spess1)) / 2
            spess1 = mPxFin(1) - mPxIni(0) - spess
        ElseIf spess + spess1 > mPxFin(1) - mPxIni(0) Then
            spess = mSpessX(0) - mPxIni(0) + (mSpessX(1) - mSpessX(0)) / 2
            spess1 = mPxFin(1) - mSpessX(1) + (mSpessX(1) - mSpessX(0)) / 2
        End If

        ' Bint(0) = 2 sends this pass, built from the last conductive row, to the interior
        ' lengths; otherwise it fills the exterior ones.
        If cli.Bint(0) = 2 Then
            'parete sinistra nel console 1
            mAi1 = spess
            mAi2 = spess1
        Else
            mAe1 = spess
            mAe2 = spess1
        End If

        ' The second pass mirrors the first from the other end. The first conductive Sol row is
        ' found from index 0 upward, and the neighbour checked is row i - 1.
        spess = mSpessX(0) - mPxIni(0)
        i = 0
        Do While (mSolSx.materiali(i).Lambda <= 0 Or mSolSx.materiali(i).Spess = 0)
            i += 1
        Loop
        For l As Integer = 0 To nodo.N - 1
            If nodo.mat(i)(l).Lambda > 0 Or mParInf.materiali(l).Spess = 0 Then
                If (i = 0 OrElse nodo.mat(i - 1)(l).Lambda <= 0) Or mParInf.materiali(l).Spess = 0 Then
                    spess += mParInf.materiali(l).Spess
                Else
                    Exit For
                End If
            Else
                Exit For
            End If
        Next

        spess1 = mPxFin(1) - mSpessX(1)
        i = 0
        Do While (mSolDx.materiali(i).Lambda <= 0 Or mSolDx.materiali(i).Spess = 0)
            i += 1
        Loop
        For l As Integer = nodo.N - 1 To 0 Step -1
            If nodo.mat(i)(l).Lambda > 0 Or mParInf.materiali(l).Spess = 0 Then
                If (i = 0 OrElse nodo.mat(i - 1)(l).Lambda <= 0) Or mParInf.materiali(l).Spess = 0 Then
                    spess1 += mParInf.materiali(l).Spess
                Else
                    Exit For
                End If
            Else
                Exit For
            End If
        Next
        If spess + spess1 < mPxFin(1) - mPxIni(0) Then
            spess = spess + (mPxFin(1) - mPxIni(0) - (spess + spess1)) / 2
            spess1 = mPxFin(1) - mPxIni(0) - spess
        ElseIf spess + spess1 > mPxFin(1) - mPxIni(0) Then
            spess = mSpessX(0) - mPxIni(0) + (mSpessX(1) - mSpessX(0)) / 2
            spess1 = mPxFin(1) - mSpessX(1) + (mSpessX(1) - mSpessX(0)) / 2
        End If

        ' If both Bint values are 2, or neither is, this pass overwrites the pair the first pass
        ' stored, and the other pair keeps whatever value it held before.
        If cli.Bint(1) = 2 Then
            'parete destra nel console 2
            mAi1 = spess
            mAi2 = spess1
        Else
            mAe1 = spess
            mAe2 = spess1
        End If


        ' U1 goes with the first entry of each length pair and U2 with the second.
        U1 = mSolSx.U : U2 = mSolDx.U
        ' With Bint(0) = 2, side 0 supplies Ti and the interior fluxes (Par then Sol, each plus
        ' its V or H fin term), and side 1 supplies the negated exterior ones (Sol then Par).
        ' Otherwise the sides trade roles and the Par/Sol order within each pair flips as well.
        If cli.Bint(0) = 2 Then
            Ti = cli.Temper(0) : Te = cli.Temper(1)
            flI1 = elFin.FlPar(0) + elFin.FlFinV(0)
            flI2 = elFin.FlSol(0) + elFin.FlFinH(0)
            flE1 = -elFin.FlSol(1) - elFin.FlFinH(1)
            flE2 = -elFin.FlPar(1) - elFin.FlFinV(1)
        Else
            Ti = cli.Temper(1) : Te = cli.Temper(0)
            flI1 = elFin.FlSol(1) + elFin.FlFinH(1)
            flI2 = elFin.FlPar(1) + elFin.FlFinV(1)
            flE1 = -elFin.FlPar(0) - elFin.FlFinV(0)
            flE2 = -elFin.FlSol(0) - elFin.FlFinH(0)
        End If

        'pertite laterali (console)
        If (elFin.FlFinV(0) + elFin.FlFinH(0)) <> 0 And elFin.FlFinV(0) * elFin.FlFinH(0) = 0 Then
            ' Reached only when exactly one of FlFinV(0) and FlFinH(0) is non-zero (sum non-zero,
            ' product zero). The V case passes code 1 with mSolSx.Lungh, and the H case passes
            ' code 2 with mSolDx.Lungh.
            If elFin.FlFinV(0) <> 0 Then
                ModFluFin(1, mSolSx.Lungh, 0)
            ElseIf elFin.FlFinH(0) <> 0 Then
                ModFluFin(2, mSolDx.Lungh, 0)
            End If
        End If

        ' All four flux objects share this difference; with Ti = 20 and Te = 0 each gets 20.
        dTemp = Ti - Te
        'calcola il flusso (da moltiplicare per psi per avere il flusso)
        mFlInt1 = New ClsFlusso(dTemp, flI1, mAi1, U1, 1, 0, 0, 0, 0)
        mFlInt2 = New ClsFlusso(dTemp, flI2, mAi2, U2, 1, 0, 0, 0, 0)
        mFlEst1 = New ClsFlusso(dTemp, flE1, mAe1, U1, 1, 0, 0, 0, 0)
        mFlEst2 = New ClsFlusso(dTemp, flE2, mAe2, U2, 1, 0, 0, 0, 0)
    End Sub
    ''' <summary>
    ''' Finds, in an edge column of elFin.mappa, the first non-zero cell for the start and end of a
    ''' border. Index 0 scans columns 0 (start) and Ntot (end) from row 0 with increasing i. Index 1
    ''' scans columns Ntot (start) and 0 (end) from row Mtot with decreasing i. Any other index
    ''' stores (0, 0) for both, and each scan needs a non-zero cell in its column.
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(ByVal index As Integer)
        'calcolo posizione bordo
        Dim i As Integer, j As Integer
        Select Case index
            Case 0
                j = 0 : i = 0
                Do While elFin.mappa(i, j) = 0
                    i += 1
                Loop
            Case 1
                j = elFin.Ntot : i = elFin.Mtot
                Do While elFin.mappa(i, j) = 0
                    i -= 1
                Loop
        End Select
        elFin.iBordoIni(index) = i
        elFin.jBordoIni(index) = j
        'calcolo bordo finale
        Select Case index
            Case 0
                j = elFin.Ntot : i = 0
                Do While elFin.mappa(i, j) = 0
                    i += 1
                Loop
            Case 1
                j = 0 : i = elFin.Mtot
                Do While elFin.mappa(i, j) = 0
                    i -= 1
                Loop
        End Select
        elFin.iBordoFin(index) = i
        elFin.jBordoFin(index) = j
    End Sub

    ''' <summary>
    ''' Labels row 2 "Struttura 3" and writes rows 0 and 1 from SolSx and SolDx; clearing
    ''' CurrentCell leaves no cell selected.
    ''' </summary>
    Public Overrides Sub ScriviComp(ByRef GrdComp As System.Windows.Forms.DataGridView, ByRef GrdRT As System.Windows.Forms.DataGridView)
        GrdComp.Rows(2).HeaderCell.Value = "Struttura 3"
        ScriviRigaComp(GrdComp, 0, SolSx)
        ScriviRigaComp(GrdComp, 1, SolDx)
        GrdComp.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' Shows only rows 0 and 1, the rows ScriviComp fills, and hides rows 2 and 3.
    ''' </summary>
    Public Overrides Sub CaricaComp(ByRef GrdComp As System.Windows.Forms.DataGridView)
        GrdComp.Visible = True
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = True
        GrdComp.Rows(2).Visible = False
        GrdComp.Rows(3).Visible = False
    End Sub
    ''' <summary>
    ''' OLE DB load. If the query throws, the method returns at once. If no row exists, the base
    ''' read is skipped, but conditions, packages, nodes, Terreno and cavities are still loaded for
    ''' this ID.
    ''' </summary>
    Public Overrides Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        Dim ris As OleDbDataReader
        Dim dc As New OleDbCommand("SELECT * FROM ponti WHERE ID=?", cnn)
        dc.Parameters.AddWithValue("?", ID)
        Try : ris = dc.ExecuteReader
        Catch ex As Exception : Exit Sub : End Try
        If ris.HasRows Then
            ris.Read() : MyBase.Apri(ris)
        End If
        ris.Close()
        cli.ApriCondCont(cnn, ID)
        DefRs()

        ' A Par or Sol package is read when it has a length or its partner has none; otherwise it
        ' is copied from the partner with CloneSpess. The two lines after cover the reverse case,
        ' so a zero-length package takes its layers from a partner that has length.
        If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then ApriMat(cnn, "par", ID)
        If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then ApriMat(cnn, "sol", ID)
        If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then ApriMat(cnn, "par2", ID) Else mParSup = mParInf.CloneSpess
        If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then ApriMat(cnn, "sol2", ID) Else mSolSx = mSolDx.CloneSpess
        If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then mParInf = mParSup.CloneSpess
        If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then mSolDx = mSolSx.CloneSpess
        ' For category "P", mParSup is forced onto mParInf's thicknesses: a full clone when the
        ' layer counts differ, and only Spess copied when they match.
        If mCat = "P" Then
            If mParSup.materiali.Count <> mParInf.materiali.Count Then
                mParSup = mParInf.Clone
            Else
                For i As Integer = 0 To mParInf.materiali.Count - 1
                    mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
                Next
            End If
        End If

        ApriMat(cnn, "nodo", ID)
        Terreno.Apri(cnn, ID, 0)
        ApriCav(cnn, ID)
        ' Any error from CalcPonte is swallowed, so a record that loads but fails to compute still
        ' opens.
        Try : Me.CalcPonte(0)
        Catch : End Try
    End Sub
    Public Overrides Sub Apri(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim ris As SQLiteDataReader
        Dim dc As New SQLiteCommand("SELECT * FROM ponti WHERE ID=@ID", cnn)
        dc.Parameters.AddWithValue("@ID", ID)
        Try : ris = dc.ExecuteReader
        Catch ex As Exception : Exit Sub : End Try
        If ris.HasRows Then
            ris.Read()
            Try
                ' If the four add columns sum above zero, the reader is closed and ApriV5 takes
                ' over completely. A missing or null column throws, the error is ignored, and the
                ' row is read as a normal one.
                Dim cont As Integer = CInt(ris.Item("nAdd")) + CInt(ris.Item("mAdd")) + CInt(ris.Item("nAdd1")) + CInt(ris.Item("mAdd1"))
                If cont > 0 Then
                    ris.Close()
                    Me.ApriV5(cnn, ID)
                    Exit Sub
                End If
            Catch : End Try
            MyBase.Apri(ris)
        End If
        ris.Close()
        cli.ApriCondCont(cnn, ID)
        DefRs()

        If mParInf.Lungh > 0 Or mParSup.Lungh = 0 Then ApriMat(cnn, "par", ID)
        If mSolDx.Lungh > 0 Or mSolSx.Lungh = 0 Then ApriMat(cnn, "sol", ID)
        ' Unlike the OLE DB path, the copy is a full Clone with Lungh reset to zero. In this
        ' single-line If, the statement after the colon belongs only to the Else branch.
        If mParSup.Lungh > 0 Or mParInf.Lungh = 0 Then ApriMat(cnn, "par2", ID) Else mParSup = mParInf.Clone : mParSup.Lungh = 0
        If mSolSx.Lungh > 0 Or mSolDx.Lungh = 0 Then ApriMat(cnn, "sol2", ID) Else mSolSx = mSolDx.Clone : mSolSx.Lungh = 0
        If mParInf.Lungh = 0 And mParSup.Lungh > 0 Then mParInf = mParSup.Clone : mParInf.Lungh = 0
        If mSolDx.Lungh = 0 And mSolSx.Lungh > 0 Then mSolDx = mSolSx.Clone : mSolDx.Lungh = 0
        If mCat = "P" Then
            If mParSup.materiali.Count <> mParInf.materiali.Count Then
                mParSup = mParInf.Clone
            Else
                For i As Integer = 0 To mParInf.materiali.Count - 1
                    mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
                Next
            End If
        End If

        ApriMat(cnn, "nodo", ID)
        ' Pads both Par lists with empty ClsMateriale until mParInf reaches nodo.N. The number
        ' added depends on mParInf alone: 3 entries with N = 5 adds 2 to each list.
        If mParInf.materiali.Count < nodo.N Then
            Dim n1 As Integer = mParInf.materiali.Count
            For i As Integer = 1 To nodo.N - n1
                mParInf.materiali.Add(New ClsMateriale)
                mParSup.materiali.Add(New ClsMateriale)
            Next
        End If
        ' The Sol lists are padded the same way to nodo.M, with mSolDx setting the count.
        If mSolDx.materiali.Count < nodo.M Then
            Dim n1 As Integer = mSolDx.materiali.Count
            For i As Integer = 1 To nodo.M - n1
                mSolDx.materiali.Add(New ClsMateriale)
                mSolSx.materiali.Add(New ClsMateriale)
            Next
        End If
        Terreno.Apri(cnn, ID)
        ApriCav(cnn, ID)
        ' Unlike the OLE DB overload, errors from CalcPonte reach the caller.
        CalcPonte(0)
    End Sub
    ''' <summary>
    ''' Loads a ponti row whose mAdd and mAdd1 extend nodo.M and whose nAdd and nAdd1 extend nodo.N.
    ''' It rebuilds the node grid and packages so the mAdd1 rows and nAdd1 columns come first. For
    ''' categories P and S it then rebuilds the Par packages from node row 0 and swaps climate sides
    ''' 0 and 1.
    ''' </summary>
    Public Overrides Sub ApriV5(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim ris As SQLiteDataReader
        Dim dc As New SQLiteCommand("SELECT * FROM ponti WHERE ID=@ID", cnn)
        dc.Parameters.AddWithValue("@ID", ID)
        Dim m As Integer = 0, n As Integer = 0
        Dim mAdd As Integer = 0, mAdd1 As Integer = 0, nAdd As Integer = 0, nAdd1 As Integer = 0
        Try : ris = dc.ExecuteReader
        Catch ex As Exception : Exit Sub : End Try
        If ris.HasRows Then
            ris.Read()
            Descr = ris.Item("descr").ToString
            m = CInt(ris.Item("m"))
            n = CInt(ris.Item("n"))
            ' Each optional group sits in its own Try. A missing column leaves that field, and the
            ' fields after it in the same group, at their earlier values.
            Try
                mAdd = ris.Item("mAdd")
                mAdd1 = ris.Item("mAdd1")
                nAdd = ris.Item("nAdd")
                nAdd1 = ris.Item("nAdd1")
            Catch ex As Exception
            End Try

            ' For P and S, row additions mAdd are dropped and nAdd is folded into n; for example n
            ' = 4 with nAdd = 2 gives n = 6 and nAdd = 0.
            If mCat = "P" Or mCat = "S" Then
                mAdd = 0
                n += nAdd
                nAdd = 0
            End If
            ' For example m = 3, mAdd = 1 and mAdd1 = 2 give nodo.M = 6.
            nodo.M = m + mAdd + mAdd1 : nodo.N = n + nAdd + nAdd1
            cli.Apri(cnn, ID)

            Try
                mPsiInt = CDbl(ris.Item("PsiInt"))
                mPsiEst = CDbl(ris.Item("PsiEst"))
            Catch ex As Exception
            End Try
            Try
                mBcond = ris.Item("bCond")
                mBmuffa = ris.Item("bMuffa")
            Catch ex As Exception
            End Try
            Try
                mBpianta = ris.Item("bPianta")
            Catch ex As Exception
            End Try
            Try
                Rse = ris.Item("Rse")
                RsiV = ris.Item("RsiV")
                RsiOa = ris.Item("RsiOa")
                RsiOb = ris.Item("RsiOb")
            Catch ex As Exception
            End Try
        End If
        ris.Close()
        ' Uses the conditions as first read; DefRs runs again at the end in case the sides are
        ' swapped.
        DefRs()

        ' All four packages are read unconditionally here, unlike in Apri.
        ApriMat(cnn, "par", ID)
        ApriMat(cnn, "sol", ID)

        ApriMat(cnn, "par2", ID)
        ApriMat(cnn, "sol2", ID)

        Dim In1 As Boolean = False
        ' For P and S with a zero first mSolDx layer, the Sol packages are rebuilt from the Par
        ' packages but keep their own Lungh. If the rebuilt mSolDx has no layers, it copies
        ' mSolSx, and In1 records this so the first Par thickness is doubled later.
        If (mCat Like "P" Or mCat Like "S") And mSolDx.SpessMat(0) = 0 Then
            Dim l As Double = mSolSx.Lungh
            mSolSx = mParInf.Clone : mSolSx.Lungh = l
            l = mSolDx.Lungh
            mSolDx = mParSup.Clone : mSolDx.Lungh = l
            If Not mSolDx.materiali.Any Then
                mSolDx = mSolSx.Clone : In1 = True
            End If
        End If

        ' Pads the shorter Par list with empty materials so the counts match, then copies mParInf
        ' thicknesses onto mParSup; the Sol lists get the same treatment with mSolDx as the
        ' source.
        If mParSup.materiali.Count < mParInf.materiali.Count Then
            For i As Integer = 1 To mParInf.materiali.Count - mParSup.materiali.Count
                mParSup.materiali.Add(New ClsMateriale)
            Next
        Else
            For i As Integer = 1 To mParSup.materiali.Count - mParInf.materiali.Count
                mParInf.materiali.Add(New ClsMateriale)
            Next
        End If
        For i As Integer = 0 To mParInf.materiali.Count - 1
            mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
        Next
        If mSolSx.materiali.Count < mSolDx.materiali.Count Then
            For i As Integer = 1 To mSolDx.materiali.Count - mSolSx.materiali.Count
                mSolSx.materiali.Add(New ClsMateriale)
            Next
        Else
            For i As Integer = 1 To mSolSx.materiali.Count - mSolDx.materiali.Count
                mSolDx.materiali.Add(New ClsMateriale)
            Next
        End If
        For i As Integer = 0 To mSolDx.materiali.Count - 1
            mSolSx.materiali(i).Spess = mSolDx.materiali(i).Spess
        Next
        ' Resets every node to a new ClsMateriale before the "nodo" load, so any node that load
        ' does not set holds an empty material.
        For i As Integer = 0 To nodo.M - 1 : For j As Integer = 0 To nodo.N - 1
                nodo.mat(i)(j) = New ClsMateriale
            Next : Next

        ApriMat(cnn, "nodo", ID)
        'inserisce i nodi di fascia a spessore costante
        Dim l1 As ClsMateriale
        ' Added Sol layers take the Spess of column 0. The mAdd1 entries go to the front from the
        ' bottom up: with nodo.M = 6 and mAdd1 = 2, position 0 gets row 5 and position 1 gets row
        ' 4. The mAdd entries append rows m onward.
        For i As Integer = 0 To mAdd1 - 1
            l1 = New ClsMateriale With {.Spess = nodo.mat(nodo.M - 1 - i)(0).Spess}
            mSolSx.materiali.Insert(i, l1.Clone) : mSolDx.materiali.Insert(i, l1.Clone)
        Next
        For i As Integer = 0 To mAdd - 1
            l1 = New ClsMateriale With {.Spess = nodo.mat(m + i)(0).Spess}
            mSolSx.materiali.Add(l1.Clone) : mSolDx.materiali.Add(l1.Clone)
        Next
        ' The Par lists follow the same pattern along row 0: the last nAdd1 columns are inserted
        ' at the front in reverse, and the nAdd columns from n onward are appended.
        For j As Integer = 0 To nAdd1 - 1
            l1 = New ClsMateriale With {.Spess = nodo.mat(0)(nodo.N - 1 - j).Spess}
            mParInf.materiali.Insert(j, l1.Clone) : mParSup.materiali.Insert(j, l1.Clone)
        Next
        For j As Integer = 0 To nAdd - 1
            l1 = New ClsMateriale With {.Spess = nodo.mat(0)(n + j).Spess}
            mParInf.materiali.Add(l1.Clone) : mParSup.materiali.Add(l1.Clone)
        Next

        'crea matrice di appoggio generica
        Dim mX(nodo.M, nodo.N) As ClsMateriale
        ' mX is a snapshot, so the reshuffle below reads the original positions while it writes
        ' nodo.mat.
        For i As Integer = 0 To nodo.M - 1
            For j As Integer = 0 To nodo.N - 1
                mX(i, j) = nodo.mat(i)(j).Clone
            Next
        Next
        'setta elementi a spessore costante
        For i As Integer = 0 To mAdd1 - 1
            ' Moves the last mAdd1 rows and nAdd1 columns to the front, reversed. With nodo.M = 5
            ' and mAdd1 = 1, new row 0 is old row 4. This matches the order the layers were
            ' inserted into the lists above.
            For j As Integer = 0 To nAdd1 - 1
                nodo.mat(i)(j) = mX(nodo.M - 1 - i, nodo.N - 1 - j).Clone
            Next
            For j As Integer = nAdd1 To nodo.N - 1
                nodo.mat(i)(j) = mX(nodo.M - 1 - i, j - nAdd1).Clone
            Next
        Next
        ' Every row from mAdd1 onward is old row i - mAdd1, so with mAdd1 = 1 new row 1 is old row
        ' 0.
        For i As Integer = mAdd1 To nodo.M - 1
            For j As Integer = 0 To nAdd1 - 1
                nodo.mat(i)(j) = mX(i - mAdd1, nodo.N - 1 - j).Clone
            Next
            For j As Integer = nAdd1 To nodo.N - 1
                nodo.mat(i)(j) = mX(i - mAdd1, j - nAdd1).Clone
            Next
        Next

        'allinea gli spessori dei due pacchetti di console
        If mCat = "P" Or mCat = "S" Then
            ' mParInf is trimmed or padded to exactly n layers, where n already includes nAdd, and
            ' takes its thicknesses from node row 0 after the reshuffle. mParSup then becomes a
            ' clone, and both lengths are zero.
            If mParInf.materiali.Count < n Then
                For i As Integer = mParInf.materiali.Count To n - 1
                    mParInf.materiali.Add(New ClsMateriale)
                Next
            Else
                For i As Integer = mParInf.materiali.Count - 1 To n Step -1
                    mParInf.materiali.RemoveAt(i)
                Next
            End If
            For i As Integer = 0 To n - 1
                mParInf.materiali(i).Spess = nodo.mat(0)(i).Spess
            Next
            ' When mSolDx was copied from mSolSx above, the first Par layer is doubled; for
            ' example 0.1 becomes 0.2.
            If In1 Then mParInf.materiali(0).Spess = 2 * mParInf.materiali(0).Spess
            mParSup = mParInf.Clone
            mParInf.Lungh = 0
            mParSup.Lungh = 0
        End If


        ' cli is read a second time here, so the swap below starts from the values as loaded.
        cli.Apri(cnn, ID)

        ' For P and S, the Bint, Temper and UR of sides 0 and 1 are exchanged, which flips which
        ' side DefRs and CalcPsi treat as interior.
        If mCat = "P" Or mCat = "S" Then
            Dim tp As Integer = cli.Bint(0)
            Dim pp As Double = cli.Temper(0)
            Dim pu As Double = cli.UR(0)
            cli.Bint(0) = cli.Bint(1)
            cli.Temper(0) = cli.Temper(1)
            cli.UR(0) = cli.UR(1)
            cli.Bint(1) = tp
            cli.Temper(1) = pp
            cli.UR(1) = pu
        End If
        ' Recomputes Rsi, Rse and U from the possibly swapped sides; after a swap, the earlier
        ' DefRs results no longer match cli.
        DefRs()
    End Sub
End Class

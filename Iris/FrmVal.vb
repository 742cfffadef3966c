' Compares values from ponte.ValXY at fixed sample points with reference numbers that the
' constructor stores, for one of two cases chosen by ponte.Descr. Carica1 or Carica2 writes
' "computed (reference)" into that case's grid, tracks the largest absolute difference, highlights
' that cell in yellow and shows the difference in lblErr. The constructor must run first to size
' the grids and fill Tan1 and Tan2.
Imports it.zenvozo.base

Public Class FrmVal
    Public ponte As ClsPonte
    ''' <summary>
    ''' Reference values for case 1, read as Tan1(Riga, Colonna) with Riga 1 to 7 and Colonna 1 to
    ''' 4, the same bounds as Carica1's loops.
    ''' </summary>
    Dim Tan1(7, 4) As Double
    ''' <summary>
    ''' Reference values for case 2, indexed 1 to 9 in the order Carica2 visits its points.
    ''' </summary>
    Dim Tan2(9) As Double

    Private Sub FrmVal_Activated(sender As Object, e As EventArgs) Handles Me.Activated, Me.Load
        ' Load and Activated can fire repeatedly (a modal dialog gets no Activated under Mono without
        ' a window manager, but Load on each opening), so both panels are hidden before the selected
        ' case is reloaded.
        pnlCaso1.Visible = False
        pnlCaso2.Visible = False
        ' Any Descr other than "Caso 2" shows case 1; ponte must be set before the form is
        ' shown.
        If ponte.Descr = "Caso 2" Then
            pnlCaso2.Visible = True
            Carica2()
        Else
            pnlCaso1.Visible = True
            Carica1()
        End If
    End Sub

    Private Sub Carica2()
        Dim X, Y, ValFEM, ValAna As Double
        Dim TanMax As Double = 0
        Dim IndiceErrRiga, IndiceErrCol As Integer
        ' Keeps a sample point just inside an edge coordinate instead of exactly on it; for
        ' example, SpessY(1) - 0.000001 sits just below the top edge.
        Dim delta As Double = 0.000001


        Y = ponte.SpessY(1) - delta
        X = ponte.SpessX(0) + delta

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(1)
        ' The test is strict, so on a tie the earlier point keeps the highlight. IndiceErrRiga and
        ' IndiceErrCol are 1-based and become grid indices at the end.
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 1 : IndiceErrCol = 1
        ' Each cell shows the computed value to two decimals, then the reference value in
        ' parentheses to one decimal.
        GrdValCaso2.Rows(0).Cells(0).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"


        X = ponte.SpessX(1)

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(2)
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 1 : IndiceErrCol = 3
        GrdValCaso2.Rows(0).Cells(2).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"

        ' Moves down by the thickness of the first SolDx layer, and a later step moves down by the
        ' second, so successive rows follow the layer boundaries from the top.
        Y = Y - ponte.SolDx.Materiali(0).Spess

        X = ponte.SpessX(0) + delta

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(3)
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 2 : IndiceErrCol = 1
        GrdValCaso2.Rows(1).Cells(0).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"

        ' This X lies past the first two ParInf layers, measured from SpessX(0).
        X = ponte.SpessX(0) + ponte.ParInf.Materiali(0).Spess + ponte.ParInf.Materiali(1).Spess

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(4)
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 2 : IndiceErrCol = 2
        GrdValCaso2.Rows(1).Cells(1).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"

        X = ponte.SpessX(2)

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(5)
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 2 : IndiceErrCol = 3
        GrdValCaso2.Rows(1).Cells(2).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"

        Y = Y - ponte.SolDx.Materiali(1).Spess

        X = ponte.SpessX(0) + delta

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(6)
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 3 : IndiceErrCol = 1
        GrdValCaso2.Rows(2).Cells(0).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"

        X = ponte.SpessX(0) + ponte.ParInf.Materiali(0).Spess + ponte.ParInf.Materiali(1).Spess

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(7)
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 3 : IndiceErrCol = 2
        GrdValCaso2.Rows(2).Cells(1).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"

        Y = ponte.SpessY(0) + delta
        X = ponte.SpessX(0) + delta

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(8)
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 4 : IndiceErrCol = 1
        GrdValCaso2.Rows(3).Cells(0).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"

        X = ponte.SpessX(2)

        ValFEM = ponte.ValXY(X, Y, 1, 1)
        ValAna = Tan2(9)
        If Math.Abs(ValFEM - ValAna) > TanMax Then TanMax = Math.Abs(ValFEM - ValAna) : IndiceErrRiga = 4 : IndiceErrCol = 3
        ' Only nine of the twelve cells get a value: rows 1 and 4 skip the middle column, and row
        ' 3 skips the last.
        GrdValCaso2.Rows(3).Cells(2).Value = ValFEM.ToString("0.00") & " (" & ValAna.ToString("0.0") & ")"

        GrdValCaso2.Rows(IndiceErrRiga - 1).Cells(IndiceErrCol - 1).Style.BackColor = Color.Yellow
        GrdValCaso2.ClearSelection()

        lblErr.Text = TanMax.ToString("0.00")

        lblFlusso.Text = ponte.FlussoEst.ToString("0.000")

        ' Shows how far FlussoEst lies from 9.5, to three decimals.
        LblErrFlusso.Text = Math.Abs(ponte.FlussoEst - 9.5).ToString("0.000")


    End Sub

    Private Sub Carica1()

        Dim X, Y As Double
        Dim TanMax As Double = 0
        Dim IndiceErrRiga, IndiceErrCol As Integer


        ' Y takes the fractions 1/8 to 7/8 of the height between SpessY(0) and SpessY(1), so
        ' neither edge is sampled; with SpessY 0 and 1, Riga 4 gives Y = 0.5.
        For Riga As Integer = 1 To 7
            Y = ponte.SpessY(0) + Riga * (ponte.SpessY(1) - ponte.SpessY(0)) / 8
            For Colonna As Integer = 1 To 4

                ' X steps by quarters of the width and ends exactly at SpessX(1); with SpessX 0
                ' and 2, Colonna 2 gives X = 1.
                X = ponte.SpessX(0) + Colonna * (ponte.SpessX(1) - ponte.SpessX(0)) / 4
                If Math.Abs(ponte.ValXY(X, Y, 1, 1) - Tan1(Riga, Colonna)) > TanMax Then
                    TanMax = Math.Abs(ponte.ValXY(X, Y, 1, 1) - Tan1(Riga, Colonna))
                    IndiceErrRiga = Riga
                    IndiceErrCol = Colonna
                End If

                GrdValCaso1.Rows(Riga - 1).Cells(Colonna - 1).Value = ponte.ValXY(X, Y, 1, 1).ToString("0.00") & " (" & Tan1(Riga, Colonna).ToString("0.0") & ")"
            Next
        Next
        GrdValCaso1.Rows(IndiceErrRiga - 1).Cells(IndiceErrCol - 1).Style.BackColor = Color.Yellow
        GrdValCaso1.CurrentCell = Nothing
        lblErr.Text = TanMax.ToString("0.00")
    End Sub


    Public Sub New()

        InitializeComponent()
        Prog.ColForm(Me)

        ' The row counts match Carica1's seven Riga values and the four rows that Carica2 writes.
        GrdValCaso1.Rows.Add(7)
        GrdValCaso2.Rows.Add(4)

        ' Tan2 follows Carica2's visiting order: entries 1 and 2 are the first row, 3 to 5 the
        ' second, 6 and 7 the third, and 8 and 9 the fourth.
        Tan2(1) = 7.1
        Tan2(2) = 0.8
        Tan2(3) = 7.9
        Tan2(4) = 6.3
        Tan2(5) = 0.8

        Tan2(6) = 16.4
        Tan2(7) = 16.3

        Tan2(8) = 16.8
        Tan2(9) = 18.3


        ' Each group fills one Riga, with Colonna 1 to 4 from left to right.
        Tan1(1, 1) = 9.7
        Tan1(1, 2) = 13.4
        Tan1(1, 3) = 14.7
        Tan1(1, 4) = 15.1

        Tan1(2, 1) = 5.3
        Tan1(2, 2) = 8.6
        Tan1(2, 3) = 10.3
        Tan1(2, 4) = 10.8

        Tan1(3, 1) = 3.2
        Tan1(3, 2) = 5.6
        Tan1(3, 3) = 7
        Tan1(3, 4) = 7.5

        Tan1(4, 1) = 2
        Tan1(4, 2) = 3.6
        Tan1(4, 3) = 4.7
        Tan1(4, 4) = 5

        Tan1(5, 1) = 1.3
        Tan1(5, 2) = 2.3
        Tan1(5, 3) = 3
        Tan1(5, 4) = 3.2

        Tan1(6, 1) = 0.7
        Tan1(6, 2) = 1.4
        Tan1(6, 3) = 1.8
        Tan1(6, 4) = 1.9

        Tan1(7, 1) = 0.3
        Tan1(7, 2) = 0.6
        Tan1(7, 3) = 0.8
        Tan1(7, 4) = 0.9
    End Sub

End Class

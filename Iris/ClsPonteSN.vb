' Models a thermal bridge built from two walls (mParInf, mParSup), two slabs (mSolSx, mSolDx) and
' a node matrix nodo of M slab rows by N wall columns, and turns it into a two-dimensional grid
' for the finite element solver held in elFin0 or elFin. CalcSpess sets the extents and CalcDelta
' counts cells per layer. DefDeltaElFin and DefLambda then write cell widths and lambda/mu1 values
' in the same zone order, reading the counts CalcDelta left, so CalcDelta has to run before them.
' SetMatNulli and DefCavita mark empty layers with negative lambdas equal to minus an environment
' number, DefRs and ScriviH pick surface values from the climate cli, and CalcPsi reduces the
' solved flows to U and power per area. CalcR gives a quick two-estimate average resistance that
' ScriviComp shows, while ApriV5, Apri and the two Salva overloads move the bridge between a
' database and memory.
Option Explicit On
Imports System.math
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Windows.Forms
Imports it.zenvozo.base
Imports System.Data.SqlClient
Imports System.Data.SQLite
Public Class ClsPonteSN
    Inherits ClsPonte

    ' Classe per la gestione dei ponti termici, caso solaio più parete

    ' Parametri media pareti:
    Private mR1T As Double
    ''' <summary>
    ''' mR1T, mR2T and the derived mRT, mErrR and mRappR are written only by CalcR and its two
    ''' helpers and read through the read-only properties, so they hold the results of the last
    ''' CalcR call until it runs again.
    ''' </summary>
    Private mR2T As Double
    Private mRT As Double
    Private mErrR As Double
    Private mRappR As Double

    ' Duplica un ponte termico
    Public Function Clone() As ClsPonteSN
        ' CreaCopia belongs to the base class; the CType cast throws InvalidCastException if the
        ' copy it returns is not a ClsPonteSN.
        Return CType(Me.CreaCopia(), ClsPonteSN)
    End Function

    ''' <summary>
    ''' Fills one existing row of the component grid: columns 1 and 2 get the element's description
    ''' and thickness, column 3 a dash, and column 0 is left as it is; Index must be a valid row.
    ''' </summary>
    Public Overrides Sub ScriviRigaComp(ByRef GrdComp As System.Windows.Forms.DataGridView, ByVal Index As Integer, ByVal pa As ClsPareteIris)
        GrdComp.Rows(Index).Cells(1).Value = pa.Descr
        GrdComp.Rows(Index).Cells(2).Value = pa.Spess
        GrdComp.Rows(Index).Cells(3).Value = "-"
    End Sub

    Public Overrides Sub ScriviComp(ByRef GrdComp As System.Windows.Forms.DataGridView, ByRef GrdRT As System.Windows.Forms.DataGridView)

        ' CalcR runs first so the five GrdRT rows show values for the current layers; the labels
        ' carry the limits 1.5 for the ratio and 20% for the error, which are only displayed here,
        ' not checked.
        CalcR()
        With GrdRT
            .Rows(0).Cells(0).Value = R1T.ToString("0.00") & " m²K/W"
            .Rows(1).Cells(0).Value = R2T.ToString("0.00") & " m²K/W"
            .Rows(2).Cells(0).Value = RT.ToString("0.00") & " m²K/W"
            .Rows(3).Cells(0).Value = RappR.ToString("0.00") & " (< 1.5)"
            .Rows(4).Cells(0).Value = ErrR.ToString("0.00") & " % (< 20%)"
        End With

        ' Only row 0 is written, with the left slab, matching CaricaComp, which leaves rows 1 to 3
        ' hidden; clearing CurrentCell leaves no cell selected.
        ScriviRigaComp(GrdComp, 0, SolSx)
        GrdComp.CurrentCell = Nothing

    End Sub

    ''' <summary>
    ''' Expects a grid with at least four rows and shows only the first one for this case.
    ''' </summary>
    Public Overrides Sub CaricaComp(ByRef GrdComp As System.Windows.Forms.DataGridView)
        GrdComp.Visible = True
        GrdComp.Rows(0).Visible = True
        GrdComp.Rows(1).Visible = False
        GrdComp.Rows(2).Visible = False
        GrdComp.Rows(3).Visible = False
    End Sub

    ''' <summary>
    ''' Sets the surface resistances of both slabs from the two climate sides: side 0 decides Rsi
    ''' and side 1 decides Rse, and both slabs always get the same pair; an outer side (Bint 0)
    ''' takes the external value Rse.
    ''' </summary>
    Public Overrides Sub DefRs()

        ' Regole di definizione automatica delle resistenze superficiali interne:
        If cli.Bint(0) = 0 Then

            ' Se il lato sx è esterno definisce la resistenza superficiale interna come esterna   
            mSolSx.Rsi = elFin.Rse
            mSolDx.Rsi = elFin.Rse

            'regole definizione resistenza superficiale interna orizzontale>esterna
        Else
            ' With mBpianta 1 the vertical value RsiV is used whatever the temperatures.
            If mBpianta = 1 Then
                mSolSx.Rsi = elFin.RsiV
                mSolDx.Rsi = elFin.RsiV
            Else
                ' Side 0 takes RsiOa when its temperature is at least that of side 1, RsiOb
                ' otherwise; on equal temperatures side 0 gets RsiOa while side 1 below gets
                ' RsiOb, because the comparison there is reversed.
                If cli.Temper(0) >= cli.Temper(1) Then
                    mSolSx.Rsi = elFin.RsiOa
                    mSolDx.Rsi = elFin.RsiOa
                Else
                    mSolSx.Rsi = elFin.RsiOb
                    mSolDx.Rsi = elFin.RsiOb
                End If
            End If
        End If

        'regole definizione automatica delle resistenze superficiali esterne:
        If cli.Bint(1) = 0 Then

            ' Se il lato dx è esterno definisce la resistenza superficiale interna come esterna   
            mSolSx.Rse = elFin.Rse
            mSolDx.Rse = elFin.Rse

        Else
            'regole definizione resistenza superficiale interna orizzontale>esterna
            If mBpianta = 1 Then
                mSolSx.Rse = elFin.RsiV
                mSolDx.Rse = elFin.RsiV
            Else
                ' Mirror of the side 0 rule. Example: Temper(0) 20 and Temper(1) 0 give Rsi =
                ' RsiOa from the first test (20 >= 0) and Rse = RsiOa here (0 >= 20 is false).
                If cli.Temper(1) >= cli.Temper(0) Then
                    mSolSx.Rse = elFin.RsiOb
                    mSolDx.Rse = elFin.RsiOb
                Else
                    mSolSx.Rse = elFin.RsiOa
                    mSolDx.Rse = elFin.RsiOa
                End If
            End If

        End If

        ' U depends on the surface resistances, so it is recomputed on both slabs to reflect the
        ' values just set.
        mSolSx.CalcU()
        mSolDx.CalcU()

    End Sub

    Public Overrides Property SolDx() As ClsPareteIris
        Get
            Return MyBase.SolDx
        End Get
        Set(ByVal Value As ClsPareteIris)

            ' The fill below reads mSolDx after the base setter and puts a clone of slab layer i1
            ' into every nodo cell of row i1 whose lambda is zero or negative, so unspecified node
            ' cells take the slab layer of the same row; nodo.mat needs at least as many rows as
            ' the slab has layers.
            MyBase.SolDx = Value
            ' Sostituisce le conducibilità nulle del nodo con quelle del solaio di destra:
            For i1 As Integer = 0 To mSolDx.materiali.Count - 1
                For i2 = 0 To nodo.N - 1
                    If nodo.mat(i1)(i2).Lambda <= 0 Then
                        nodo.mat(i1)(i2) = mSolDx.materiali(i1).Clone
                    End If
                Next
            Next

        End Set
    End Property

    Public Sub New(ByVal ct As String)
        ' After the base constructor sets up the components, wall layers 0 to 2 are made 0.2
        ' thick, so each wall must already have at least three layers.
        MyBase.New(ct)

        ' Spessore normalizzato dei muri:
        For i = 0 To 2
            mParInf.materiali(i).Spess = 0.2
            mParSup.materiali(i).Spess = 0.2
        Next

        ' Valori di lunghezza fissati:
        mSolDx.Lungh = 0
        mSolSx.Lungh = 0
        mParInf.Lungh = 0
        mParSup.Lungh = 0

        ' default per ambienti muri:
        nAmb(0) = 1
        nAmb(1) = 1

        ' default per ambienti solai:
        nAmb(2) = 2
        nAmb(3) = 2

        ' For category SNw mBpianta is 1, so DefRs and ScriviH pick the vertical values, and both
        ' horizontal resistances are also set equal to RsiV.
        If mCat = "SNw" Then
            mBpianta = 1
            RsiOa = RsiV
            RsiOb = RsiV
            mSolDx.Orient = 1
            mSolSx.Orient = 1
        End If

    End Sub

    ''' <summary>
    ''' Must run after any change of layers or lambdas; CalcSpess refreshes the totals that the two
    ''' estimates divide by.
    ''' </summary>
    Public Sub CalcR()
        Dim rap As Double

        ' Ricalcola parametri involucro
        CalcSpess()

        ' Calcula la resistenza media per unita' di lunghezza alle estremita' dell'involucro
        CalcR1T()

        ' Calcola la resistenza media per unita' di lunghezza in corrispondenza della parete interna (isolata)
        CalcR2T()

        ' RT is the plain mean of the two estimates. Example: R1T 1.5 and R2T 1.0 give RT 1.25,
        ' ratio 1.5 and error 100 * 0.5 / 2.5 = 20%, exactly the limits ScriviComp prints.
        Me.mRT = 0.5 * (mR1T + mR2T)

        ' Calcola rapporto e errore relativo
        If mR2T = 0 Then
            ' A zero R2T would divide by zero, so ratio 1 and error 0 are stored instead.
            rap = 1.0#
            Me.mErrR = 0
        Else
            ' A zero R1T with a nonzero R2T still reaches this branch and gives ratio 0 and error
            ' -100%.
            rap = mR1T / mR2T
            Me.mErrR = 100 * (Me.mR1T - Me.mR2T) / (2 * Me.mRT)
        End If
        Me.mRappR = rap

    End Sub

    ''' <summary>
    ''' RappR, ErrR, R1T, R2T and RT only return stored values; nothing is recomputed on read.
    ''' </summary>
    Public ReadOnly Property RappR() As Double
        Get
            Return mRappR
        End Get
    End Property

    Public ReadOnly Property ErrR() As Double
        Get
            Return mErrR
        End Get
    End Property

    Public ReadOnly Property R1T() As Double
        Get
            Return Me.mR1T
        End Get
    End Property

    Public ReadOnly Property R2T() As Double
        Get
            Return Me.mR2T
        End Get
    End Property

    Public ReadOnly Property RT() As Double
        Get
            Return Me.mRT
        End Get
    End Property

    ''' <summary>
    ''' Treats the end of the envelope as parallel strips, one per wall column i2: each strip's
    ''' resistance is Rse + RsiV plus, for every nodo row, the slab layer thickness over that cell's
    ''' lambda; strip conductances are weighted by the column's wall thickness and R1T is total wall
    ''' thickness over the weighted sum.
    ''' </summary>
    Private Sub CalcR1T()
        ' Calcola la resistenza media per unita' di lunghezza all'estremita' dell'involucro

        Dim cond As Double
        Dim resT As Double

        ' Calcola i coeff. di trasmissione del calore delle parti che costituiscono l'estremità dell'involucro
        cond = 0
        ' mSolDx.materiali is indexed up to nodo.M - 1 and mParInf.materiali up to nodo.N - 1, so
        ' both lists must be at least that long.
        For i2 = 0 To nodo.N - 1

            ' Calcola la resistenza della parte i-esima
            resT = elFin.Rse + elFin.RsiV
            For i1 = 0 To nodo.M - 1
                ' Cells with zero or negative lambda, i.e. unset or marked as voids, add no
                ' resistance to the strip.
                If nodo.mat(i1)(i2).Lambda > 0 Then
                    resT += mSolDx.materiali(i1).Spess / nodo.mat(i1)(i2).Lambda
                End If
            Next
            ' Example: two columns 0.1 thick with strip resistances 1 and 3 give cond 0.1 + 0.0333
            ' = 0.1333; with mParInf.Spess 0.2 that yields R1T = 0.2 / 0.1333 = 1.5.
            cond += mParInf.materiali(i2).Spess / resT

        Next
        ' Zero conductance, for instance with no columns, yields R1T 0 instead of a division by
        ' zero.
        If cond = 0 Then
            mR1T = 0
        Else
            mR1T = mParInf.Spess / cond
        End If

    End Sub

    ''' <summary>
    ''' The transverse estimate: each nodo row acts as one layer whose conductance is the
    ''' thickness-weighted sum over the columns, and the rows' resistances are added in series on
    ''' top of Rse + RsiV.
    ''' </summary>
    Private Sub CalcR2T()
        ' Calcola la resistenza media per unita' di lunghezza in corrispondenza della parete interna (isolata)
        Dim sDx As Double

        ' Resistenza media:
        mR2T = elFin.Rse + elFin.RsiV
        For i1 = 0 To nodo.M - 1
            sDx = 0
            ' Somatoria degli spessori della soletta in corrispondenza i-esimo degli ambienti vuoti
            For i2 = 0 To nodo.N - 1
                ' Rows whose slab thickness is zero are skipped to avoid dividing by zero, so they
                ' add no resistance.
                If mSolDx.materiali(i1).Spess > 0 Then
                    ' Example: a row 0.05 thick with columns 0.1 thick of lambda 1 and 0.5 gives
                    ' sDx = 2 + 1 = 3, which adds 0.2 / 3 = 0.067 when the wall is 0.2 thick.
                    sDx = sDx + mParInf.materiali(i2).Spess * nodo.mat(i1)(i2).Lambda / mSolDx.materiali(i1).Spess
                End If
            Next
            ' A row whose conductance sum is not positive is left out of the series and adds
            ' nothing.
            If sDx > 0 Then
                ' Flusso attraverso la partizione i-esima:
                mR2T += mParInf.Spess / sDx
            End If
        Next

    End Sub

    ''' <summary>
    ''' Computes breakpoints along both axes: mSpessX holds the ends of the left zone, the wall and
    ''' the right zone, mSpessY the ends of the lower zone, the slab and the upper zone.
    ''' </summary>
    Public Overrides Sub CalcSpess()
        ' Ricalcola parametri involucro

        ' Calcola spessore elementi costituenti:
        mParInf.CalcTot()
        mParSup.CalcTot()
        mSolDx.CalcTot()
        mSolSx.CalcTot()

        ' Calcola spessori globali involucro:
        ' - Solaio:
        If bVal = False Or Descr = "Caso 2" Then
            ' Without bVal, or for Caso 2, there is no left or right zone: the X axis starts at 0
            ' and ends at the wall thickness.
            mSpessX(0) = 0
            mSpessX(1) = mParInf.Spess
            mSpessX(2) = mSpessX(1)
        Else
            ' Edge zones are at least SpessBordo wide. Example: SolSx.Lungh 0.5, larger than
            ' SpessBordo, and a 0.3 wall give breakpoints 0.5 and 0.8, then 1.3 when SolDx.Lungh
            ' is also 0.5.
            mSpessX(0) = Math.Max(mSolSx.Lungh, SpessBordo)
            mSpessX(1) = mSpessX(0) + mParInf.Spess
            ' In Caso 1 there is no right zone, so the last breakpoint equals the end of the wall.
            If bVal And Descr = "Caso 1" Then
                mSpessX(2) = mSpessX(1)
            Else
                mSpessX(2) = mSpessX(1) + Math.Max(mSolDx.Lungh, SpessBordo)
            End If
        End If

        ' - Parete:
        mSpessY(0) = Math.Max(mParInf.Lungh, SpessBordo)
        ' The Y axis always has a lower and an upper zone, each at least SpessBordo tall, around
        ' the slab thickness.
        mSpessY(1) = mSpessY(0) + mSolDx.Spess
        mSpessY(2) = mSpessY(1) + Math.Max(mParSup.Lungh, SpessBordo)

    End Sub

    ''' <summary>
    ''' Fills the cell widths deltaX and deltaY from index 1 in the order left zone, wall layers,
    ''' right zone, then lower zone, slab layers, upper zone; the layer counts and widths come from
    ''' CalcDelta, which must run first.
    ''' </summary>
    Protected Overrides Sub DefDeltaElFin(ByVal iter As Integer)
        ' Definizione del passo di suddivisione della mesh adimensionale
        Dim nxF As Integer
        Dim ii As Integer
        Dim elF As ClsElFin2D

        ' IIf evaluates both arguments and returns Object; elF ends up referring to one of the two
        ' existing grids, so the widths are written straight into it.
        elF = IIf(iter = 0, elFin0, elFin)

        ' Parete sinistra
        If mSolSx.Lungh = 0 Then
            ' A left side without length gets no cell when bVal is off or for Caso 2, otherwise
            ' one SpessBordo cell, the same column count DefLambda uses for this case.
            If bVal = False Or Descr = "Caso 2" Then
                nxF = 0
            Else
                elF.deltaX(1) = SpessBordo
                nxF = 1
            End If
        Else
            ' A left zone with length is spread by MeshGeom and nxF is advanced by mNfix, the cell
            ' count CalcDelta reserves for such a zone, so the wall cells follow it.
            elF.MeshGeom(5, mNfix, mSolSx.Lungh, elF.deltaX, 0, True)
            nxF = mNfix
        End If

        ' Solaio inferiore
        For i = 0 To nodo.N - 1
            ' Each wall layer adds nX equal cells of its own deltaX; zero-thickness layers have nX
            ' 0 and add none.
            ii = nxF + 1
            nxF = nxF + mParInf.materiali(i).nX
            For k = ii To nxF
                elF.deltaX(k) = mParInf.materiali(i).deltaX
            Next
        Next

        ' Parete destra
        If mSolDx.Lungh <> 0 Then
            elF.MeshGeom(5, mNfix, mSolDx.Lungh, elF.deltaX, nxF, False)
        End If

        ' Parete inferiore
        Dim nyF As Integer
        If mParInf.Lungh = 0 Then
            elF.deltaY(1) = SpessBordo
            nyF = 1
        Else
            elF.MeshGeom(5, mNfix, mParInf.Lungh, elF.deltaY, 0, True)
            nyF = mNfix
        End If

        ' Soletta del solaio
        For i = nodo.M - 1 To 0 Step -1
            ' Slab layers are laid from the last index upward, so layer M-1 sits next to the lower
            ' zone; DefLambda walks the layers in the same reverse order.
            ii = nyF + 1
            nyF = nyF + mSolDx.materiali(i).nY
            For k = ii To nyF
                elF.deltaY(k) = mSolDx.materiali(i).deltaY
            Next
        Next

        ' Parete superiore
        If mParSup.Lungh = 0 Then
            ' With no upper length a single SpessBordo cell closes the Y axis at nyF + 1.
            elF.deltaY(nyF + 1) = SpessBordo
        Else
            elF.MeshGeom(5, mNfix, mParSup.Lungh, elF.deltaY, nyF, False)
        End If

    End Sub

    ''' <summary>
    ''' Gives each cell (row iy, column jx, both from 1) a conductivity lambda and a permeability
    ''' mu1, in three bands: lower zone rows, slab layer rows and upper zone rows; a negative lambda
    ''' marks an empty cell carrying minus an environment number, and Nvuoto is raised for such
    ''' cells in the edge zones and layers.
    ''' </summary>
    Protected Overrides Sub DefLambda(ByVal iter As Integer)
        Dim jf, jp, nxF As Integer
        Dim elF As ClsElFin2D

        elF = IIf(iter = 0, elFin0, elFin)

        ' Il numero di zone vuote è inizializzato nella DefLam() perchè viene incrementato
        ' nelle istruzioni per la gestione delle zone fittizie usate per il calcolo delle 
        ' condizioni al contorno.
        elF.Nvuoto = 0

        jp = 1
        If mParInf.Lungh = 0 Then
            jf = 1
        Else
            jf = mNfix
        End If
        ' The For bounds are fixed when the loop starts, so reusing jp inside as a column start
        ' does not change which rows are visited.
        For iy = jp To jf

            ' Definizione delle conducibilità e delle permeabilità degli elementi di bordo:
            ' - Parete di sinistra:
            jp = 1
            If mSolSx.Lungh = 0 Then
                If bVal = False Or Descr = "Caso 2" Then
                    nxF = 0
                Else
                    nxF = 1
                End If
            Else
                nxF = mNfix
            End If
            ' When this climate side has Bint -2 the zone takes the terrain's lambda and Mu;
            ' otherwise its cells become voids of environment 1.
            If cli.Bint(0) = -2 Then
                ' Caso dei pozzi:
                For i = jp To nxF
                    elF.lambda(iy, i) = Terreno.Terra.Lambda
                    elF.mu1(iy, i) = Terreno.Terra.Mu
                Next
            Else
                ' Caso dei casi diversi da 2:
                For i = jp To nxF
                    elF.lambda(iy, i) = -1
                    elF.mu1(iy, i) = -1
                    elF.Nvuoto += 1
                Next
            End If

            ' Parete di sinistra solaio e isolamento
            For i = 0 To mParInf.materiali.Count - 1
                jp = nxF + 1
                nxF = nxF + mParInf.materiali(i).nX
                For jx = jp To nxF
                    elF.lambda(iy, jx) = mParInf.materiali(i).Lambda
                    ' Permeabilità delle pareti verticali:
                    elF.mu1(iy, jx) = 1 / mParInf.materiali(i).Mu
                    ' Materials of category SER keep their mu1 magnitude but are flagged by a
                    ' negative sign.
                    If mParInf.materiali(i).cat = "SER" Then
                        elF.mu1(iy, jx) = -elF.mu1(iy, jx)
                    End If
                    ' A layer already marked by SetMatNulli with a negative lambda counts as a
                    ' void cell here.
                    If elF.lambda(iy, jx) < 0 Then elF.Nvuoto += 1
                Next
            Next

            jp = nxF + 1
            If mSolDx.Lungh <> 0 Then
                nxF = nxF + mNfix
            End If
            ' The right zone of the lower band reads the climate side of environment nAmb(1),
            ' hence the index nAmb(1) - 1.
            If cli.Bint(nAmb(1) - 1) = -2 Then
                ' Caso dei pozzi:
                For i = jp To nxF
                    elF.lambda(iy, i) = Terreno.Terra.Lambda
                    elF.mu1(iy, i) = Terreno.Terra.Mu
                Next
            Else
                ' Caso dei casi diversi da 2:
                For i = jp To nxF
                    elF.lambda(iy, i) = -nAmb(1)
                    elF.mu1(iy, i) = -nAmb(1)
                    elF.Nvuoto += 1
                Next
            End If

        Next

        ' Conducibilità e permeabilità pareti e solaio centrali:
        For i = Math.Max(mSolSx.materiali.Count, mSolDx.materiali.Count) - 1 To 0 Step -1

            ' Indice finale elemento finito solaio in direzione Y
            jp = jf + 1
            ' Rows per slab layer come from mSolDx.nY, while layer i is also read from mSolSx, so
            ' both slab lists need the Max count of layers; ApriV5 pads the shorter one to
            ' guarantee it.
            jf = jf + mSolDx.materiali(i).nY
            For iy = jp To jf

                ' Parete di sinistra
                jp = 1
                If mSolSx.Lungh = 0 Then
                    If bVal = False Or Descr = "Caso 2" Then
                        nxF = 0
                    Else
                        nxF = 1
                    End If
                Else
                    nxF = mNfix
                End If
                For jx = jp To nxF
                    ' In Caso 1 with bVal the left zone beside the slab is a void of environment 2
                    ' instead of the left slab's material.
                    If bVal And Descr = "Caso 1" Then
                        elF.lambda(iy, jx) = -2
                        ' Solaio:
                        elF.mu1(iy, jx) = -2
                    Else
                        elF.lambda(iy, jx) = mSolSx.materiali(i).Lambda
                        ' Solaio:
                        elF.mu1(iy, jx) = 1 / mSolSx.materiali(i).Mu
                        If mSolSx.materiali(i).cat = "SER" Then
                            elF.mu1(iy, jx) = -elF.mu1(iy, jx)
                        End If
                    End If
                    If elF.lambda(iy, jx) < 0 Then elF.Nvuoto += 1
                Next

                ' Parete inferiore:
                For jx = 0 To mParInf.materiali.Count - 1
                    jp = nxF + 1
                    nxF = nxF + mParInf.materiali(jx).nX
                    For k = jp To nxF
                        ' Middle cells take lambda and mu1 from nodo cell (i, jx), so nodo needs
                        ' one column per lower wall layer.
                        elF.lambda(iy, k) = nodo.mat(i)(jx).Lambda
                        elF.mu1(iy, k) = 1 / nodo.mat(i)(jx).Mu
                        If nodo.mat(i)(jx).cat = "SER" Then
                            elF.mu1(iy, k) = -elF.mu1(iy, k)
                        End If
                    Next
                Next

                ' Parete di destra solaio
                jp = nxF + 1
                If mSolDx.Lungh <> 0 Then
                    nxF = nxF + mNfix
                End If
                ' The right zone beside the slab carries the right slab's layer i.
                For jx = jp To nxF
                    ' Parete:
                    elF.lambda(iy, jx) = mSolDx.materiali(i).Lambda
                    ' Solaio:
                    elF.mu1(iy, jx) = 1 / mSolDx.materiali(i).Mu
                    If mSolDx.materiali(i).cat = "SER" Then
                        elF.mu1(iy, jx) = -elF.mu1(iy, jx)
                    End If
                    If elF.lambda(iy, jx) < 0 Then elF.Nvuoto += 1
                Next
            Next
        Next

        ' Parete superiore:
        jp = jf + 1
        ' The upper band has one row when the upper wall has no length, otherwise mNfix rows,
        ' matching the count in CalcDelta.
        If mParSup.Lungh = 0 Then
            jf = jf + 1
        Else
            jf = jf + mNfix
        End If
        For iy = jp To jf

            ' Parete di sinistra solaio e isolamento
            jp = 1
            If mSolSx.Lungh = 0 Then
                ' Non c'e' mSolSx:
                If bVal = False Or Descr = "Caso 2" Then
                    nxF = 0
                Else
                    nxF = 1
                End If
            Else
                ' Spessore della parete sinistra:
                nxF = mNfix
            End If
            ' The left zone of the upper band reads environment nAmb(3), the right one nAmb(2).
            If cli.Bint(nAmb(3) - 1) = -2 Then
                ' Caso dei pozzi:
                For jx = jp To nxF
                    elF.lambda(iy, jx) = Terreno.Terra.Lambda
                    elF.mu1(iy, jx) = Terreno.Terra.Mu
                Next
            Else
                ' Caso dei casi diversi da 2:
                For jx = jp To nxF
                    elF.lambda(iy, jx) = -nAmb(3)
                    elF.mu1(iy, jx) = -nAmb(3)
                    elF.Nvuoto += 1
                Next
            End If

            ' Parete di sinistra solaio:
            For i = 0 To mParInf.materiali.Count - 1
                ' La parete parte dopo lo spessore dell'isolamento:
                jp = nxF + 1
                nxF = nxF + mParInf.materiali(i).nX
                For jx = jp To nxF
                    ' Columns use the lower wall's nX but the upper wall's materials, so the two
                    ' walls need matching layer lists; ApriV5 makes mParSup a copy of mParInf for
                    ' that reason.
                    elF.lambda(iy, jx) = mParSup.materiali(i).Lambda
                    elF.mu1(iy, jx) = 1 / mParSup.materiali(i).Mu
                    ' Solaio:
                    If mParSup.materiali(i).cat = "SER" Then elF.mu1(iy, jx) = -elF.mu1(iy, jx)
                    If elF.lambda(iy, jx) < 0 Then elF.Nvuoto += 1
                Next
            Next

            jp = nxF + 1
            If mSolDx.Lungh <> 0 Then
                nxF = nxF + mNfix
            End If
            If cli.Bint(nAmb(2) - 1) = -2 Then
                ' Caso dei pozzi:
                For jx = jp To nxF
                    elF.lambda(iy, jx) = Terreno.Terra.Lambda
                    elF.mu1(iy, jx) = Terreno.Terra.Mu
                Next
            Else
                ' Caso dei casi diversi da 2:
                For jx = jp To nxF
                    elF.lambda(iy, jx) = -nAmb(2)
                    elF.mu1(iy, jx) = -nAmb(2)
                    elF.Nvuoto += 1
                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Turns zero-lambda layers into marked voids: an empty outer layer gets minus the number of
    ''' the environment on its side, an empty layer between solid layers keeps lambda 0, and
    ''' afterwards Mu is set equal to every negative lambda.
    ''' </summary>
    Public Overrides Sub SetMatNulli()
        ' Assegna le conducibilità degli elementi nulli:

        Dim k As Byte

        ResetMatNulli()

        ' k is a 0/1 flag telling whether a solid layer was found before, then after, the current
        ' one.
        k = 0

        ' Parete inferiore:
        If mParInf.Lungh > 0 Then
            For i = 0 To mParInf.materiali.Count - 1
                ' A layer counts as solid when both its lambda and its thickness are positive.
                ' Example: lambdas 0, 0.8, 0, 1.2, 0 with all thicknesses positive become
                ' -nAmb(0), 0.8, 0, 1.2, -nAmb(1).
                If mParInf.materiali(i).Lambda = 0 And mParInf.materiali(i).Spess > 0 Then
                    ' Lambda diversa da zero
                    k = 0
                    For j = 0 To i - 1
                        If mParInf.materiali(j).Lambda > 0 And mParInf.materiali(j).Spess > 0 Then
                            k = 1
                            Exit For
                        End If
                    Next j
                    If k = 0 Then
                        mParInf.materiali(i).Lambda = -nAmb(0)
                    Else
                        k = 0
                        For j = i + 1 To mParInf.materiali.Count - 1
                            If mParInf.materiali(j).Lambda > 0 And mParInf.materiali(j).Spess > 0 Then
                                k = 1
                                Exit For
                            End If
                        Next j
                        If k = 0 Then mParInf.materiali(i).Lambda = -nAmb(1)
                    End If
                End If
            Next i
        Else
            ' A lower wall without length is all void of environment nAmb(0).
            For i = 0 To mParInf.materiali.Count - 1
                mParInf.materiali(i).Lambda = -nAmb(0)
            Next
        End If

        ' Solaio:
        If mSolDx.Lungh > 0 Then
            ' Right slab: an empty layer before the first solid one faces nAmb(2), one after the
            ' last faces nAmb(1).
            For i = 0 To mSolDx.materiali.Count - 1
                If mSolDx.materiali(i).Lambda = 0 And mSolDx.materiali(i).Spess > 0 Then
                    ' Lambda diversa da zero
                    k = 0
                    For j = 0 To i - 1
                        If mSolDx.materiali(j).Lambda > 0 And mSolDx.materiali(j).Spess > 0 Then
                            k = 1
                            Exit For
                        End If
                    Next j
                    If k = 0 Then
                        mSolDx.materiali(i).Lambda = -nAmb(2)
                    Else
                        k = 0
                        For j = i + 1 To mSolDx.materiali.Count - 1
                            If mSolDx.materiali(j).Lambda > 0 And mSolDx.materiali(j).Spess > 0 Then
                                k = 1
                                Exit For
                            End If
                        Next j
                        If k = 0 Then mSolDx.materiali(i).Lambda = -nAmb(1)
                    End If
                End If
            Next i
        Else
            ' A slab without length is reset to lambda 0 rather than to a negative marker, unlike
            ' the walls.
            For i = 0 To mSolDx.materiali.Count - 1
                mSolDx.materiali(i).Lambda = 0
            Next
        End If

        ' Parete superiore:
        If mParSup.Lungh > 0 Then
            ' Upper wall: nAmb(3) before the first solid layer, nAmb(2) after the last; without
            ' length every layer faces nAmb(2).
            For i = 0 To mParSup.materiali.Count - 1
                If mParSup.materiali(i).Lambda = 0 And mParSup.materiali(i).Spess > 0 Then
                    ' Lambda diversa da zero
                    k = 0
                    For j = 0 To i - 1
                        If mParSup.materiali(j).Lambda > 0 And mParSup.materiali(j).Spess > 0 Then
                            k = 1
                            Exit For
                        End If
                    Next j
                    If k = 0 Then
                        mParSup.materiali(i).Lambda = -nAmb(3)
                    Else
                        k = 0
                        For j = i + 1 To mParSup.materiali.Count - 1
                            If mParSup.materiali(j).Lambda > 0 And mParSup.materiali(j).Spess > 0 Then
                                k = 1
                                Exit For
                            End If
                        Next j
                        If k = 0 Then mParSup.materiali(i).Lambda = -nAmb(2)
                    End If
                End If
            Next i
        Else
            For i = 0 To mParSup.materiali.Count - 1
                mParSup.materiali(i).Lambda = -nAmb(2)
            Next
        End If


        ' Parete sinistra:
        If mSolSx.Lungh > 0 Then
            ' Left slab: nAmb(3) before the first solid layer, nAmb(0) after the last.
            For i = 0 To mSolSx.materiali.Count - 1
                If mSolSx.materiali(i).Lambda = 0 And mSolSx.materiali(i).Spess > 0 Then
                    ' Lambda diversa da zero
                    k = 0
                    For j = 0 To i - 1
                        If mSolSx.materiali(j).Lambda > 0 And mSolSx.materiali(j).Spess > 0 Then
                            k = 1
                            Exit For
                        End If
                    Next j
                    If k = 0 Then
                        mSolSx.materiali(i).Lambda = -nAmb(3)
                    Else
                        k = 0
                        For j = i + 1 To mSolSx.materiali.Count - 1
                            If mSolSx.materiali(j).Lambda > 0 And mSolSx.materiali(j).Spess > 0 Then
                                k = 1
                                Exit For
                            End If
                        Next j
                        If k = 0 Then mSolSx.materiali(i).Lambda = -nAmb(0)
                    End If
                End If
            Next i
        Else
            For i = 0 To mSolSx.materiali.Count - 1
                mSolSx.materiali(i).Lambda = 0
            Next
        End If

        ' DefCavita is called after the layer markers are in place and before the Mu copy below.
        DefCavita()

        ' Assegna permeabilita' nulla ai materiali:
        ' - Muratura:
        For i = 0 To nodo.N - 1
            ' Void layers get Mu equal to their negative lambda, so DefLambda's 1 / Mu also gives
            ' them a negative mu1; the loops cover only the first nodo.N wall layers and nodo.M
            ' slab layers.
            If mParSup.materiali(i).Lambda < 0 Then mParSup.materiali(i).Mu = mParSup.materiali(i).Lambda
            If mParInf.materiali(i).Lambda < 0 Then mParInf.materiali(i).Mu = mParInf.materiali(i).Lambda

        Next
        ' - Solaio:
        For i = 0 To nodo.M - 1
            If mSolSx.materiali(i).Lambda < 0 Then mSolSx.materiali(i).Mu = mSolSx.materiali(i).Lambda
            If mSolDx.materiali(i).Lambda < 0 Then mSolDx.materiali(i).Mu = mSolDx.materiali(i).Lambda

        Next

        ' Nodo:
        For i = 0 To nodo.M - 1
            For j = 0 To nodo.N - 1
                If nodo.mat(i)(j).Lambda < 0 Then nodo.mat(i)(j).Mu = nodo.mat(i)(j).Lambda
            Next
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the cavity list: Rs, T and P of the current cavities are saved by position, the
    ''' list is cleared, SetLamNodo is called repeatedly, and the saved values are put back on the
    ''' rebuilt cavities in the same order.
    ''' </summary>
    Public Overrides Sub DefCavita()
        Dim nNulli As Integer
        Dim Resist As Integer
        Dim CC(,) As Double

        nNulli = ResetMatNodoNulli()
        ' With no cavities CC has zero rows, and the restore loops below then run no iterations.
        ReDim CC(Cavita.Count - 1, 2)
        For i = 0 To Cavita.Count - 1
            CC(i, 0) = Cavita(i).Rs
            CC(i, 1) = Cavita(i).T
            CC(i, 2) = Cavita(i).P
        Next
        Cavita.Clear()
        ' nNulli starts from ResetMatNodoNulli and is lowered by each SetLamNodo return value; the
        ' loop ends when it reaches 0.
        While nNulli <> 0
            Resist = SetLamNodo()

            ' This early return drops unused cavities and restores properties but skips SetCavChiuse.
            If Resist = 0 Then
                If Cavita.Any Then ElimCavNulle()
                For i = 0 To Math.Min(Cavita.Count - 1, CC.GetLength(0) - 1)
                    Cavita(i).Rs = CC(i, 0)
                    Cavita(i).T = CC(i, 1)
                    Cavita(i).P = CC(i, 2)
                Next
                Exit Sub
            End If
            nNulli = nNulli - Resist

        End While

        ' SetCavChiuse runs only for category RD.
        If mCat = "RD" Then SetCavChiuse()
        'Elimina cavità vuote
        If Cavita.Any Then ElimCavNulle()

        'riassegnazione delle proprietà delle cavità
        For i = 0 To Math.Min(Cavita.Count - 1, CC.GetLength(0) - 1)
            ' Values are matched by index, not by identity: the i-th rebuilt cavity gets the i-th
            ' saved values, and surplus cavities on either side are left untouched.
            Cavita(i).Rs = CC(i, 0)
            Cavita(i).T = CC(i, 1)
            Cavita(i).P = CC(i, 2)
        Next
    End Sub

    ''' <summary>
    ''' Counts the grid: it zeroes nX and nY on every layer and node cell, adds the edge zones to
    ''' Ntot and Mtot, then gives each non-empty wall layer nX columns and each slab layer nY rows
    ''' in proportion to its thickness, with deltaX or deltaY the resulting width.
    ''' </summary>
    Protected Overrides Sub CalcDelta(ByRef iter As Integer)
        Dim Nx As Integer
        Dim i, j As Integer
        Dim elF As ClsElFin2D

        ' Azzera indicatori spessori elementi solaio e parete
        For j = 0 To mParInf.materiali.Count - 1
            mParInf.materiali(j).nX = 0
            mParInf.materiali(j).nY = 0
        Next

        For j = 0 To mParSup.materiali.Count - 1
            mParSup.materiali(j).nX = 0
            mParSup.materiali(j).nY = 0
        Next

        For j = 0 To mSolDx.materiali.Count - 1
            mSolDx.materiali(j).nX = 0
            mSolDx.materiali(j).nY = 0
        Next

        For j = 0 To mSolSx.materiali.Count - 1
            mSolSx.materiali(j).nX = 0
            mSolSx.materiali(j).nY = 0
        Next

        For i = 0 To nodo.mat.Count - 1
            ' The inner bound comes from row 0, so nodo.mat is expected to be rectangular and to
            ' have at least one row.
            For j = 0 To nodo.mat(0).Count - 1
                nodo.mat(i)(j).nX = 0
                nodo.mat(i)(j).nY = 0
            Next
        Next

        elF = IIf(iter = 0, elFin0, elFin)

        elF.Ntot = 0
        elF.Mtot = 0

        ' Assegnazione numero elementi finiti:
        If mSolSx.Lungh = 0 Then
            ' A left side without length adds one column only in Caso 1 with bVal.
            If bVal And Descr = "Caso 1" Then
                elF.Ntot += 1
            End If
        Else
            elF.Ntot += mNfix
        End If
        If mSolDx.Lungh <> 0 Then
            elF.Ntot += mNfix
        End If

        ' Assegnazione numero elementi in direzione verticale:
        If mParInf.Lungh = 0 Then
            elF.Mtot += 1
        Else
            elF.Mtot += mNfix
        End If
        If mParSup.Lungh = 0 Then
            elF.Mtot += 1
        Else
            elF.Mtot += mNfix
        End If

        ' Parete inferiore
        For i = 0 To mParInf.materiali.Count - 1
            If mParInf.materiali(i).Spess > 0 Then
                ' Suddivide la parete inferiore in elementi finiti
                Nx = mNfix * mParInf.materiali(i).Spess / mParInf.Spess
                If Nx < 1 Then Nx = 1
                ' Assicura l'insierimento di una discretizzazione almeno di due elementi fintii
                If mParInf.materiali(i).Spess > 0.01 Then
                    If Nx < 2 Then Nx = 2
                End If
                mParInf.materiali(i).nX = Nx
                mParInf.materiali(i).deltaX = mParInf.materiali(i).Spess / Nx
                elF.Ntot += Nx
            End If
        Next

        ' Solaio
        For i = 0 To mSolDx.materiali.Count - 1
            ' Slab rows are counted the same way from the right slab's thicknesses; the left slab
            ' and the node cells keep nX and nY at 0.
            If mSolDx.materiali(i).Spess > 0 Then
                ' Suddivide la soletta in elementi finiti
                Nx = mNfix * mSolDx.materiali(i).Spess / mSolDx.Spess
                If Nx < 1 Then Nx = 1
                ' Assicura l'insierimento di una discretizzazione almeno di due elementi fintii
                If mSolDx.materiali(i).Spess > 0.01 Then
                    If Nx < 2 Then Nx = 2
                End If
                mSolDx.materiali(i).nY = Nx
                mSolDx.materiali(i).deltaY = mSolDx.materiali(i).Spess / Nx
                elF.Mtot += Nx
            End If
        Next

    End Sub

    ''' <summary>
    ''' Turns the solved flows into results: it derives the reference widths on each side of the
    ''' wall, builds four ClsFlusso objects, and averages them over mArea into mUm and mPotenza.
    ''' </summary>
    Protected Overrides Sub CalcPsi()

        Dim temperInt As Double
        Dim temperEst As Double

        ' Calcola i coeff. di accop. termica interno ed esterno per unita' di lunghezza
        CalcPxy()
        ' With bVal each side's width starts at half the wall; otherwise the left width also spans
        ' from mPxIni(0) to the wall's start. Example: mSpessX 0.5 and 0.8 with mPxIni(0) 0 give
        ' mAi1 = 0.5 + 0.15 = 0.65.
        If bVal Then
            mAi1 = (mSpessX(1) - mSpessX(0)) / 2
        Else
            mAi1 = mSpessX(0) - mPxIni(0) + (mSpessX(1) - mSpessX(0)) / 2
        End If
        ' The right width runs from the wall's end to mPxFin(1) plus half the wall; internal and
        ' external widths are taken as equal.
        mAi2 = mPxFin(1) - mSpessX(1) + (mSpessX(1) - mSpessX(0)) / 2
        mAe1 = mAi1
        mAe2 = mAi2


        ' When side 0 has Bint 2, external flows use index 1 of elFin and FlSol with a minus sign
        ' and internal ones index 0, with difference Temper(0) - Temper(1); otherwise the indices
        ' swap roles and the difference is Temper(1) - Temper(0).
        If cli.Bint(0) = 2 Then
            temperInt = cli.Temper(0)
            temperEst = cli.Temper(1)
            ' Calcola i flussi positivi uscenti all'estremita' del muro  (esterni)
            mFlEst1 = New ClsFlusso(temperInt - temperEst, -elFin(1), mAe1, mSolSx.U, 1, 0, 0, 0, 0)
            mFlEst2 = New ClsFlusso(temperInt - temperEst, -elFin.FlSol(1), mAe2, mSolDx.U, 1, 0, 0, 0, 0)
            ' Calcola i flussi positivi uscenti all'interno dell'involucro (interni)
            mFlInt1 = New ClsFlusso(temperInt - temperEst, +elFin(0), mAi1, mSolSx.U, 1, 0, 0, 0, 0)
            mFlInt2 = New ClsFlusso(temperInt - temperEst, +elFin.FlSol(0), mAi2, mSolDx.U, 1, 0, 0, 0, 0)
        Else
            ' Calcola i flussi positivi uscenti all'estremita' del muro  (esterni)
            temperInt = cli.Temper(1)
            temperEst = cli.Temper(0)
            mFlInt1 = New ClsFlusso(temperInt - temperEst, +elFin(1), mAe1, mSolSx.U, 1, 0, 0, 0, 0)
            mFlInt2 = New ClsFlusso(temperInt - temperEst, +elFin.FlSol(1), mAe2, mSolDx.U, 1, 0, 0, 0, 0)
            ' Calcola i flussi positivi uscenti all'interno dell'involucro (interni)
            mFlEst1 = New ClsFlusso(temperInt - temperEst, -elFin(0), mAi1, mSolSx.U, 1, 0, 0, 0, 0)
            mFlEst2 = New ClsFlusso(temperInt - temperEst, -elFin.FlSol(0), mAi2, mSolDx.U, 1, 0, 0, 0, 0)
        End If

        mArea = mAi1 + mAi2
        ' A zero area gives zero U and power instead of a division by zero; power uses the
        ' absolute value of the summed internal flows.
        If mArea = 0 Then
            mUm = 0
            mPotenza = 0
        Else
            ' Calcola la trasmittanza della giunzione (area) (riferita al lordo)
            mUm = (mFlInt1.L2D() + mFlInt2.L2D()) / mArea
            ' Potenza termica scambiata per m²
            mPotenza = Math.Abs(mFlInt1.Flusso() + mFlInt2.Flusso()) / mArea
        End If

    End Sub

    Protected Overrides Sub ScriviH(ByVal btipo As Byte)
        '==================================================================================
        ' Scrive il valore dell'entalpia sulle facce degli elementi di bordo
        ' e assegna lo stesso valore all'entalpia dei vuoti
        '==================================================================================
        If btipo = 1 Then
            '================================
            ' Calcolo della coppia igrometrica
            '================================
            If cli.Bint(0) = 0 Then
                ' btipo 1 selects the pressure coefficients, any other value the temperature ones;
                ' an outer side (Bint 0) takes the external value and mBpianta 1 the vertical one.
                elFin.ho(0) = elFin.hPe
            Else
                If mBpianta = 1 Then
                    elFin.ho(0) = elFin.hPiV
                Else
                    ' Side 0 takes hPiOa only when Press(0) is strictly below Press(1); side 1
                    ' tests with <=, so on equal pressures side 0 gets hPiOb and side 1 hPiOa.
                    If cli.Press(0) < cli.Press(1) Then
                        elFin.ho(0) = elFin.hPiOa
                    Else
                        elFin.ho(0) = elFin.hPiOb
                    End If
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.ho(1) = elFin.hPe
            Else
                If mBpianta = 1 Then
                    elFin.ho(1) = elFin.hPiV
                Else
                    If cli.Press(0) <= cli.Press(1) Then
                        elFin.ho(1) = elFin.hPiOa
                    Else
                        elFin.ho(1) = elFin.hPiOb
                    End If
                End If
            End If
        Else
            '==========================
            ' Calcolo della temperatura
            '==========================
            If cli.Bint(0) = 0 Then
                elFin.ho(0) = elFin.he
            Else
                If mBpianta = 1 Then
                    elFin.ho(0) = elFin.hiV
                Else
                    ' Same split on temperatures: side 0 takes hiOa only when Temper(0) is
                    ' strictly below Temper(1), while side 1 also takes hiOa on equal
                    ' temperatures.
                    If cli.Temper(0) < cli.Temper(1) Then
                        elFin.ho(0) = elFin.hiOa
                    Else
                        elFin.ho(0) = elFin.hiOb
                    End If
                End If
            End If
            If cli.Bint(1) = 0 Then
                elFin.ho(1) = elFin.he
            Else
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

        ' The void cells share the boundary values, so hv mirrors ho on both sides.
        elFin.hv(0) = elFin.ho(0)
        elFin.hv(1) = elFin.ho(1)

    End Sub

    ''' <summary>
    ''' Finds where a boundary starts in elFin.mappa: for index 0 it scans column 0 (column 1 in
    ''' Caso 1 with bVal) from row 0 to the first nonzero entry, for index 1 it scans column Ntot
    ''' back from row Mtot.
    ''' </summary>
    Protected Overrides Sub CalcBordoIni(ByVal index As Integer)

        Dim i As Integer
        Dim j As Integer
        Select Case index
            Case 0
                ' Inizializza bordo sinistro
                If (bVal And Descr = "Caso 1") Then
                    j = 1
                Else
                    j = 0
                End If
                i = 0
                ' The scan has no bound of its own, so the column must hold at least one nonzero
                ' entry.
                While elFin.mappa(i, j) = 0
                    i = i + 1
                End While
            Case 1
                ' Inizializza bordo destro
                j = elFin.Ntot
                i = elFin.Mtot
                While elFin.mappa(i, j) = 0
                    i = i - 1
                End While
        End Select

        elFin.iBordoIni(index) = i
        elFin.jBordoIni(index) = j

    End Sub

    ''' <summary>
    ''' Loads the bridge with the given ID from SQLite: the ponti row, climate, layer lists and node
    ''' matrix, then aligns the layer lists, rebuilds mParSup from mParInf and swaps the two climate
    ''' sides.
    ''' </summary>
    Public Overrides Sub ApriV5(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        ' Lettura dati ponte da file di database in formato V.4
        Dim DR As SQLiteDataReader
        Dim cmd As SQLiteCommand
        Dim M As Integer
        Dim N As Integer
        Dim mAdd As Integer
        Dim mAdd1 As Integer
        Dim nAdd As Integer
        Dim nAdd1 As Integer
        Dim materiale As ClsMateriale
        Dim mat(,) As ClsMateriale
        Dim i As Integer

        '------------------------------
        ' Acquisizione all'archivio
        '------------------------------
        cmd = New SQLiteCommand("SELECT * FROM ponti WHERE ID=" & ID.ToString, cnn)

        'parametri del ponte
        Try
            ' If the query fails the method returns with nothing changed.
            DR = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        'Lettura del Tipo pontetermico
        Try
        ' Without a row, M, N and the add counts stay 0 and the rest of the method still runs with
        ' those dimensions.
        If DR.HasRows Then
            DR.Read()

            Descr = DR("descr").ToString()

            M = DR("m")
            N = DR("n")
            ' The add counts are optional; a missing column leaves that count and those after it
            ' at 0.
            Try
                mAdd = DR("mAdd")
                mAdd1 = DR("mAdd1")
                nAdd = DR("nAdd")
                nAdd1 = DR("nAdd1")
            Catch ex As Exception

            End Try

            ' Categories starting with SN ignore any stored add counts.
            If mCat Like "SN*" Then
                nAdd = 0
                nAdd1 = 0
                mAdd = 0
                mAdd1 = 0
            End If

            ' Dati relativi agli elementi finiti:
            nodo.M = M + mAdd + mAdd1
            nodo.N = N + nAdd + nAdd1

            ' caratteristiche del clima
            cli.Apri(cnn, ID)
            ' Each optional group has its own Try, so a missing column keeps the current value and
            ' skips only the rest of that group.
            Try
                mPsiInt = DR("PsiInt")
                mPsiEst = DR("PsiEst")
            Catch ex As Exception
            End Try

            Try
                mBcond = DR("bCond")
                mBmuffa = DR("bMuffa")
            Catch ex As Exception
            End Try

            Try
                mBpianta = DR("bPianta")
            Catch ex As Exception
            End Try

            'lettura delle resistenze superficiali
            Try
                Rse = DR("Rse")
                RsiV = DR("RsiV")
                RsiOa = DR("RsiOa")
                RsiOb = DR("RsiOb")
            Catch ex As Exception
            End Try

        End If
        Finally
            ' The Finally closes the reader even when a required column such as m or n is missing;
            ' that exception then leaves the method.
            DR.Close()
        End Try

        ' DefRs needs the climate just loaded; it runs again at the end once the sides are
        ' swapped.
        Call DefRs()

        'parete inferiore
        ApriMat(cnn, "par", ID)
        'parete superiore
        ApriMat(cnn, "sol", ID)
        ApriMat(cnn, "par2", ID)
        ApriMat(cnn, "sol2", ID)

        'required by compatibility with previous versions
        Dim Rot As Boolean = False

        'Read from previous releases
        If mCat Like "SN" Then
            ' Like with a pattern that has no wildcards matches only SN itself, so SNw keeps its
            ' slabs; for SN both slabs become copies of the lower wall with zero length.
            mSolSx = mParInf.Clone
            mSolSx.Lungh = 0
            mSolDx = mParInf.Clone
            mSolDx.Lungh = 0
        End If


        ' ns is the lower wall's surplus of layers; the shorter wall is padded with empty
        ' materials so both have the same count, e.g. 5 and 3 layers add two to the upper wall.
        Dim ns As Integer = mParInf.materiali.Count - mParSup.materiali.Count
        If mParSup.materiali.Count < mParInf.materiali.Count Then
            'Aggiunta degli strati mancanti alla parete superiore
            For i = 1 To ns
                mParSup.materiali.Add(New ClsMateriale)
            Next
        Else
            'Aggiunta degli strati mancanti alla parete inferiore
            For i = 1 To -ns
                mParInf.materiali.Add(New ClsMateriale)
            Next
        End If
        ' Upper wall thicknesses are then copied layer by layer from the lower wall.
        For i = 0 To mParInf.materiali.Count - 1
            mParSup.materiali(i).Spess = mParInf.materiali(i).Spess
        Next

        'determinazione di m di matPar
        If mSolSx.materiali.Count < mSolDx.materiali.Count Then
            For i = 1 To mSolDx.materiali.Count - mSolSx.materiali.Count
                mSolSx.materiali.Add(New ClsMateriale)
            Next
        Else
            For i = 1 To mSolSx.materiali.Count - mSolDx.materiali.Count
                mSolDx.materiali.Add(New ClsMateriale)
            Next
        End If

        ' The left slab takes the right slab's thicknesses, layer by layer.
        For i = 0 To mSolDx.materiali.Count - 1
            mSolSx.materiali(i).Spess = mSolDx.materiali(i).Spess
        Next

        'inizializzazione della matrice
        For i = 0 To nodo.M - 1
            For j = 0 To nodo.N - 1
                ' Every node cell gets a fresh material before ApriMat reads the node data, so no
                ' cell is Nothing afterwards.
                nodo.mat(i)(j) = New ClsMateriale()
            Next
        Next

        'elemento di nodo
        ApriMat(cnn, "nodo", ID)

        'elementi di sinistra
        For i = 0 To mAdd1 - 1
            ' Extra rows and columns take their thickness from mirrored or appended node cells;
            ' with all add counts 0, as for SN categories, these four loops do nothing.
            materiale = New ClsMateriale()
            materiale.Spess = nodo.mat(nodo.M - 1 - i)(0).Spess
            mSolSx.materiali.Insert(i, CType(materiale.Clone, ClsMateriale))
            mSolDx.materiali.Insert(i, CType(materiale.Clone, ClsMateriale))
        Next

        'elementi di destra
        For i = 0 To mAdd - 1
            materiale = New ClsMateriale()
            materiale.Spess = nodo.mat(M + i)(0).Spess
            mSolSx.materiali.Add(CType(materiale.Clone, ClsMateriale))
            mSolDx.materiali.Add(CType(materiale.Clone, ClsMateriale))
        Next

        'elementi superiori
        For i = 0 To nAdd1 - 1
            materiale = New ClsMateriale()
            materiale.Spess = nodo.mat(0)(nodo.N - 1 - i).Spess
            mParInf.materiali.Insert(i, CType(materiale.Clone, ClsMateriale))
            mParSup.materiali.Insert(i, CType(materiale.Clone, ClsMateriale))
        Next

        'elementi inferiori
        For i = 0 To nAdd - 1
            materiale = New ClsMateriale()
            materiale.Spess = nodo.mat(0)(N + i).Spess
            mParInf.materiali.Add(CType(materiale.Clone, ClsMateriale))
            mParSup.materiali.Add(CType(materiale.Clone, ClsMateriale))
        Next

        'spostamento dei materiali diversi dal default
        ReDim mat(nodo.M, nodo.N)
        ' mat is a snapshot of nodo, so the remap can read old positions while writing new ones;
        ' ReDim mat(M, N) allocates one spare row and column.
        For i = 0 To nodo.M - 1
            For j = 0 To nodo.N - 1
                mat(i, j) = CType(nodo.mat(i)(j).Clone, ClsMateriale)
            Next
        Next

        ' The first mAdd1 rows take mirrored old rows and the rest shift down by mAdd1, and
        ' columns likewise with nAdd1. Example: nodo.M 3 and mAdd1 1 give new row 0 from old row 2
        ' and rows 1 and 2 from old rows 0 and 1.
        For i = 0 To mAdd1 - 1
            For j = 0 To nAdd1 - 1
                nodo.mat(i)(j) = CType(mat(nodo.M - 1 - i, nodo.N - 1 - j).Clone, ClsMateriale)
            Next
            For j = nAdd1 To nodo.N - 1
                nodo.mat(i)(j) = CType(mat(nodo.M - 1 - i, j - nAdd1).Clone, ClsMateriale)
            Next
        Next

        For i = mAdd1 To nodo.M - 1
            For j = 0 To nAdd1 - 1
                nodo.mat(i)(j) = CType(mat(i - mAdd1, nodo.N - 1 - j).Clone, ClsMateriale)
            Next
            For j = nAdd1 To nodo.N - 1
                nodo.mat(i)(j) = CType(mat(i - mAdd1, j - nAdd1).Clone, ClsMateriale)
            Next
        Next

        'udpate of spessori of par and sol descritor
        If mParInf.materiali.Count < N Then
            For i = mParInf.materiali.Count To N - 1
                mParInf.materiali.Add(New ClsMateriale)
            Next
        Else
            For i = mParInf.materiali.Count - 1 To N Step -1
                mParInf.materiali.RemoveAt(i)
            Next
        End If
        ' Thicknesses come from node row 0; the list was resized above to the stored n rather than
        ' to nodo.N.
        For i = 0 To N - 1
            mParInf.materiali(i).Spess = nodo.mat(0)(i).Spess
        Next

        If Rot Then
            'Incollaggio termico delle semiparti simmetriche
            mParInf.materiali(0).Spess = 2 * mParInf.materiali(0).Spess
        End If

        ' Definizione strato superiore:
        mParSup = mParInf.Clone
        ' The upper wall becomes a copy of the lower one and both get zero length, so the lower
        ' and upper zones become single SpessBordo cells.
        mParInf.Lungh = 0
        mParSup.Lungh = 0

        ' caratteristiche del clima
        cli.Apri(cnn, ID)

        'Gestione dei problemi legati al cambio della visuale
        Dim bintAppo As Integer
        Dim appo1 As Double
        Dim appo2 As Double

        ' The climate is read again and sides 0 and 1 are exchanged; only Bint, Temper and UR are
        ' swapped, and DefRs then recomputes the surface resistances for the new sides.
        bintAppo = cli.Bint(0)
        appo1 = cli.Temper(0)
        appo2 = cli.UR(0)

        cli.Bint(0) = cli.Bint(1)
        cli.Temper(0) = cli.Temper(1)
        cli.UR(0) = cli.UR(1)

        cli.Bint(1) = bintAppo
        cli.Temper(1) = appo1
        cli.UR(1) = appo2

        DefRs()
    End Sub

    ''' <summary>
    ''' Reads the stored summary of the bridge from a row the caller has already positioned; node
    ''' and climate data come from the same row through nodo.Apri and cli.Apri.
    ''' </summary>
    Public Overrides Sub Apri(ByVal DR As System.Data.IDataReader)
        'completamento lettura per pontotermico "sn"

        Descr = DR("descr").ToString

        Try
            ' bVal is true only for a stored value of 1; a missing or unconvertible column gives
            ' False.
            bVal = CByte(DR("bVal")) = 1
        Catch ex As Exception
            bVal = False
        End Try


        'lettura del Tipo pontetermico
        nodo.Apri(DR)
        cli.Apri(DR)

        'Dati relativi agli elementi finiti:

        Try
            mPsiInt = DR("PsiInt")
            mPsiEst = DR("PsiEst")
        Catch ex As Exception
        End Try

        Try
            mBcond = DR("bCond")
            mBmuffa = DR("bMuffa")
        Catch ex As Exception
        End Try

        'lettura delle resistenze superficiali
        Try
            Rse = DR("Rse")
            RsiV = DR("RsiV")
            RsiOa = DR("RsiOa")
            RsiOb = DR("RsiOb")
        Catch ex As Exception
        End Try

        ' A missing column stops its group: without descrParSup, mParInf gets its description but
        ' the other three keep theirs.
        Try
            mParInf.Descr = DR("descrParInf").ToString
            mParSup.Descr = DR("descrParSup").ToString
            mSolDx.Descr = DR("descrSolDx").ToString
            mSolSx.Descr = DR("descrSolSx").ToString
        Catch ex As Exception

        End Try


        Try
            ' Stored results are loaded directly, so Area, Um and Potenza show the saved values
            ' until CalcPsi runs again.
            mArea = DR("Area")
            mUm = DR("U")
            mPotenza = DR("potenza")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes one ponti row and then the node, materials, terrain, climate and cavities under the
    ''' same ID.
    ''' </summary>
    Public Overrides Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        ' Scrittura archivio access
        Dim cmd As New OleDbCommand("", cnn)
        Dim appo As OleDbParameterCollection

        cmd.CommandText = "INSERT INTO ponti (ID, cat, descr, bCond, bMuffa, " &
                                     "PsiInt, PsiEst, Rse, RsiV, RsiOa, RsiOb, " &
                                     "descrParInf, descrParSup, descrSolSx, descrSolDx, " &
                                     "area, U, potenza) " &
                          "VALUES (@ID, @cat, @descr, @bCond, @bMuffa, " &
                                     "@PsiInt, @PsiEst, @Rse, @RsiV, @RsiOa, @RsiOb, " &
                                     "@descrParInf, @descrParSup, @descrSolSx, @descrSolDx, " &
                                     "@area, @U, @potenza)"

        ' OleDb binds parameters by position, so the AddWithValue calls must follow the order of
        ' the VALUES list.
        appo = cmd.Parameters
        appo.AddWithValue("@ID", ID)

        ' Dati anagrafici ponte termico:
        appo.AddWithValue("@cat", Cat)
        appo.AddWithValue("@descr", Descr)

        appo.AddWithValue("@bCond", Bcond)
        appo.AddWithValue("@bMuffa", Bmuffa)

        ' Dati relativi agli elementi finiti:
        appo.AddWithValue("@PsiInt", PsiInt)
        appo.AddWithValue("@PsiEst", PsiEst)

        'lettura delle resistenze superficiali
        appo.AddWithValue("@Rse", Rse)
        appo.AddWithValue("@RsiV", RsiV)
        appo.AddWithValue("@RsiOa", RsiOa)
        appo.AddWithValue("@RsiOb", RsiOb)

        ' Descrizione involucro
        appo.AddWithValue("@descrParInf", ParInf.Descr)
        appo.AddWithValue("@descrParSup", ParSup.Descr)
        appo.AddWithValue("@descrSolSx", SolSx.Descr)
        appo.AddWithValue("@descrSolDx", SolDx.Descr)

        appo.AddWithValue("@area", Area)
        appo.AddWithValue("@U", Um)
        appo.AddWithValue("@potenza", Potenza)

        cmd.ExecuteNonQuery()

        'elemento di nodo
        nodo.Salva(cnn, ID)
        Call SalvaMat(cnn, ID)
        Call Terreno.Salva(cnn, ID, 0)

        cli.Salva(cnn, ID)

        'scritutura delle cavità del ponte
        Dim i As Integer
        Dim max As Integer = Cavita.Count 'nCavita
        ' Cavities are numbered from 1 in list order.
        For i = 1 To max
            Cavita(i - 1).Salva(cnn, ID, i)
        Next

    End Sub

    ''' <summary>
    ''' Writes the same row as the Access overload; if the insert fails, the table is extended with
    ''' the newer columns and the insert is retried once.
    ''' </summary>
    Public Overrides Sub Salva(ByVal cnn As SQLiteConnection, ByVal ID As Integer)

        Dim cmd As New SQLiteCommand("", cnn)
        Dim appo As SQLiteParameterCollection

        cmd.CommandText = "INSERT INTO ponti (ID, cat, descr, bCond, bMuffa, " &
                                     "PsiInt, PsiEst, Rse, RsiV, RsiOa, RsiOb, " &
                                     "descrParInf, descrParSup, descrSolSx, descrSolDx, " &
                                     "area, U, potenza) " &
                          "VALUES (@ID, @cat, @descr, @bCond, @bMuffa, " &
                                     "@PsiInt, @PsiEst, @Rse, @RsiV, @RsiOa, @RsiOb, " &
                                     "@descrParInf, @descrParSup, @descrSolSx, @descrSolDx, " &
                                     "@area, @U, @potenza)"

        appo = cmd.Parameters
        appo.AddWithValue("@ID", ID)

        ' Dati anagrafici ponte termico:
        appo.AddWithValue("@cat", Cat)
        appo.AddWithValue("@descr", Descr)

        appo.AddWithValue("@bCond", Bcond)
        appo.AddWithValue("@bMuffa", Bmuffa)

        ' Dati relativi agli elementi finiti:
        appo.AddWithValue("@PsiInt", PsiInt)
        appo.AddWithValue("@PsiEst", PsiEst)

        'lettura delle resistenze superficiali
        appo.AddWithValue("@Rse", Rse)
        appo.AddWithValue("@RsiV", RsiV)
        appo.AddWithValue("@RsiOa", RsiOa)
        appo.AddWithValue("@RsiOb", RsiOb)

        ' Descrizione involucro
        appo.AddWithValue("@descrParInf", ParInf.Descr)
        appo.AddWithValue("@descrParSup", ParSup.Descr)
        appo.AddWithValue("@descrSolSx", SolSx.Descr)
        appo.AddWithValue("@descrSolDx", SolDx.Descr)

        appo.AddWithValue("@area", Area)
        appo.AddWithValue("@U", Um)
        appo.AddWithValue("@potenza", Potenza)

        ' A failed insert is taken as missing columns: each ALTER block is tried in turn with its
        ' error ignored, then the insert runs again and a second error propagates to the caller.
        Try
            cmd.ExecuteNonQuery()
        Catch
            Dim TMPcmd As New SQLiteCommand("", cnn)
            ' Inside one Try a failing ALTER skips the rest of that block, so bCond and bMuffa,
            ' PsiInt and PsiEst, the four resistances, and area and U are added as groups.
            Try
                '---------------------
                'versione 5.0
                '---------------------
                TMPcmd.CommandText = "ALTER TABLE ponti ADD bCond TINYINT DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
                TMPcmd.CommandText = "ALTER TABLE ponti ADD bMuffa TINYINT DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            Try
                TMPcmd.CommandText = "ALTER TABLE ponti ADD PsiInt DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
                TMPcmd.CommandText = "ALTER TABLE ponti ADD PsiEst DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            Try
                TMPcmd.CommandText = "ALTER TABLE ponti ADD Rse DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
                TMPcmd.CommandText = "ALTER TABLE ponti ADD RsiV DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
                TMPcmd.CommandText = "ALTER TABLE ponti ADD RsiOa DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
                TMPcmd.CommandText = "ALTER TABLE ponti ADD RsiOb DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            Try
                TMPcmd.CommandText = "ALTER TABLE ponti ADD descrParInf TEXT"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            Try
                TMPcmd.CommandText = "ALTER TABLE ponti ADD descrParSup TEXT"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            Try
                TMPcmd.CommandText = "ALTER TABLE ponti ADD descrSolSx TEXT"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            Try
                TMPcmd.CommandText = "ALTER TABLE ponti ADD descrSolDx TEXT"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            Try
                TMPcmd.CommandText = "ALTER TABLE ponti ADD area DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
                TMPcmd.CommandText = "ALTER TABLE ponti ADD U DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            Try
                TMPcmd.CommandText = "ALTER TABLE ponti ADD potenza DOUBLE DEFAULT 0"
                TMPcmd.ExecuteNonQuery()
            Catch

            End Try
            cmd.ExecuteNonQuery()
        End Try

        'elemento di nodo
        nodo.Salva(cnn, ID)
        Call SalvaMat(cnn, ID)
        Call Terreno.Salva(cnn, ID)

        cli.Salva(cnn, ID)

        'scritutura delle cavità del ponte
        Dim i As Integer
        Dim max As Integer = Cavita.Count 'nCavita
        For i = 1 To max
            Cavita(i - 1).Salva(cnn, ID, i)
        Next

    End Sub
End Class

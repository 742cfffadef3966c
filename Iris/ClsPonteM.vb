' Partial class that builds and solves a two-dimensional finite-element model of a thermal bridge,
' then reads results back out of it. It also copies a bridge, maps points to layer indices, charts
' surface temperatures and writes a report. CalcPonte drives the work: with iter 0 it only sizes
' elFin0 and checks the model. With a higher iter it solves elFin twice, first with temperatures
' and then with vapour pressures taken from cli and the cavities. ValXY, FluXY and the TempSup
' functions read the solved meshes, so they are useful only after a solving call. elFin0 holds the
' previous or initial mesh, which SeguiBordo and ValXY (bEf = 0) use.
Partial Public MustInherit Class ClsPonte
    Inherits it.zenvozo.base.ClsInvolucro
    '***************parametri base di ogni ponte termico'

    Protected mParInf As New it.zenvozo.base.ClsPareteIris
    ''' <summary>
    ''' The upper wall starts as a copy of the lower one (see New), and CreaCopia clones all four
    ''' walls so a copy shares no layers with this bridge.
    ''' </summary>
    Protected mParSup As New it.zenvozo.base.ClsPareteIris
    Protected mSolDx As New it.zenvozo.base.ClsPareteIris
    Protected mSolSx As New it.zenvozo.base.ClsPareteIris
    'nodo di incrocio eventuale'
    Public nodo As New ClsNodo
    'cavita'
    Public Cavita As New List(Of ClsCavita)
    'clima del ponte termico
    Public cli As New it.zenvozo.base.ClsClimaPonte
    'elementi finiti del ponte termico'
    Protected elFin As New ClsElFin2D
    ''' <summary>
    ''' Previous mesh: iter 0 sizes this one, and from iter 2 onward it receives the last solved
    ''' mesh before elFin is replaced.
    ''' </summary>
    Protected elFin0 As New ClsElFin2D
    ''' <summary>
    ''' Public list of Double arrays, initially empty.
    ''' </summary>
    Public risIter As New List(Of Double())
    'variabili che definiscono il ponte termico'
    Protected mBcond As Byte = 1, mBmuffa As Byte = 1

    ''' <summary>
    ''' Default border thickness, 0.1.
    ''' </summary>
    Protected SpessBordo As Double = 0.1
    ''' <summary>
    ''' Band limits used by PuntoToInd: x in 0..mSpessX(0), mSpessX(0)..mSpessX(1),
    ''' mSpessX(1)..mSpessX(2) selects the left, middle and right band, and mSpessY does the same
    ''' for rows.
    ''' </summary>
    Protected mSpessX(2) As Double, mSpessY(2) As Double
    Protected mPxIni(3) As Double, mPyIni(3) As Double
    Protected mPxFin(3) As Double, mPyFin(3) As Double
    ''' <summary>
    ''' Both factors start at 1.
    ''' </summary>
    Protected btr1 As Double = 1, btr2 As Double = 1
    Protected mBpianta As Byte = 0
    'ambiente di riferimento
    Public nAmb(3) As Integer
    Public Terreno As New it.zenvozo.base.ClsTerra(0)
    'spandimento in spazio non condizionato
    Protected mBfin As Byte = 0
    'SOTTOBALCONE
    Protected mBsb As Byte = 0
    '******************provvisori per debug'
    Public bVal As Boolean = False
    ''' <summary>
    ''' Starts at -1.
    ''' </summary>
    Public mBposIso As Integer = -1

    ''' <summary>
    ''' Three fixed position descriptions.
    ''' </summary>
    Private ReadOnly mBposIsoDescr As New List(Of String) From {"sul lato esterno", "sul lato interno", "in intercapedine"}
    Private mNota As String = ""

    ''' <summary>
    ''' Returns 0 or 1, or the value returned by elFin.Calcola; iter 0 only validates the model,
    ''' higher values solve it.
    ''' </summary>
    Public Function CalcPonte(ByVal iter As Integer) As Byte
        Dim hh() As Double, risultato As Byte
        Dim j As Integer
        If iter > 1 Then
            'correzione mesh per convergenza'
            elFin0 = elFin
            elFin = New ClsElFin2D
            ' The new mesh starts with the same four surface-resistance values as the previous
            ' one.
            elFin.Rse = elFin0.Rse : elFin.RsiV = elFin0.RsiV : elFin.RsiOa = elFin0.RsiOa : elFin.RsiOb = elFin0.RsiOb
            ' mNfix grows by √2 on each refinement call: 10 at iter 0 or 1, then about 14.14 at
            ' iter 2 and 20 at iter 3, since the field keeps its value between calls.
            mNfix = Math.Sqrt(2) * mNfix
        Else
            mNfix = 10
        End If
        ' Geometry, material arrays, surface resistances and cell sizes must all be set before
        ' either mesh is sized with Ridim.
        CalcLungh()
        'dimensionamento ed inizializzazione dei parametri termofisici e geometrici'
        SetMatNulli()
        DefRs()
        CalcDelta(iter)
        ' Only iter 0 sizes elFin0; every other call sizes elFin.
        If iter = 0 Then
            elFin0.Ridim()
        Else
            elFin.Ridim()
        End If

        'definizione della mappa
        DefDeltaElFin(iter)
        DefLambda(iter)
        '******************************************************************'
        If iter = 0 Then
            ' When the check fails, the node materials are reset and 1 is returned; a valid model
            ' returns 0 without solving.
            If Not VerUnit() Then
                ResetMatNodoNulli()
                Return 1
            Else
                Return 0
            End If
        Else
            '****************************************************
            'definizione dell'array temperature noto controllato dall'utente'
            ScriviH(0)
            ' First solve: slots 0–3 carry the four environment temperatures and slots from 5
            ' carry the cavity temperatures.
            hh = ScriviHcav(0)
            risultato = elFin.Calcola(hh, 0)
            ' A result of 1 from the solver stops the calculation before surface temperatures, psi
            ' or condensation checks are done.
            If risultato = 1 Then Return risultato
            For j = 0 To 3
                ' Only boundaries with Bint >= 0 get a surface-temperature profile.
                If cli.Bint(j) >= 0 Then
                    CalcBordoIni(j)
                    Dim k As Integer
                    ' The category selects the mode passed to CalcTempSup: 1 for the first list, 2
                    ' for the second and 0 for any other; the bVal case with Descr "Caso 1" turns
                    ' 1 into -1.
                    Select Case mCat
                        Case "P", "S", "SN", "SNr", "SNw", "Wb"
                            k = 1
                            'modifica per la ricerca du beta'
                            If bVal And Descr = "Caso 1" Then k = -1
                        Case "W", "Wa", "Wc", "Wd"
                            k = 2
                        Case Else
                            k = 0
                    End Select
                    ' The second argument is True only for boundaries whose Bint is 2.
                    elFin.CalcTempSup(j, cli.Bint(j) = 2, k, hh)
                End If
            Next
            CalcPsi()
            'verifica condensa'
            VerifTempSup()
            ' Second solve with pressures; its result is returned as the result of the whole call.
            ScriviH(1)
            hh = ScriviHcav(1)
            risultato = elFin.Calcola(hh, 1)
            Return risultato
        End If
    End Function

    ''' <summary>
    ''' Builds the boundary vector for elFin.Calcola, of length 5 + Cavita.Count. Slot 4 is never
    ''' written here, and cavity i (0-based) goes to slot i + 5; with 2 cavities the array has 7
    ''' slots, with cavities in slots 5 and 6.
    ''' </summary>
    Private Function ScriviHcav(ByVal bTipo As Byte) As Double()
        Dim k As Integer, hh(4 + Cavita.Count) As Double
        If bTipo = 1 Then
            'coeff convettivi'
            For k = 0 To 3
                ' A Bint of -2 is marked by storing the pressure with its sign reversed.
                If cli.Bint(k) = -2 Then
                    hh(k) = -cli.Press(k)
                Else
                    hh(k) = cli.Press(k)
                End If
            Next
            For k = 1 To Cavita.Count
                hh(k + 4) = Cavita(k - 1).P
                ' For the pressure solve, both cavity coefficients take the mesh's own hPiV value.
                elFin.hV(k + 4) = elFin.hPiV
                elFin.hO(k + 4) = elFin.hPiV
            Next
        Else
            'temperature'
            For k = 0 To 3
                hh(k) = cli.Temper(k)
            Next

            For k = 1 To Cavita.Count
                hh(k + 4) = Cavita(k - 1).T
                ' For the temperature solve, a cavity's coefficient is the reciprocal of its Rs.
                elFin.hV(k + 4) = 1 / Cavita(k - 1).Rs
                elFin.hO(k + 4) = 1 / Cavita(k - 1).Rs
            Next
        End If
        Return hh
    End Function


    ''' <summary>
    ''' Snaps (xIni, yIni) to the nearest grid line of elFin0, then follows the border with
    ''' StepBordo. It returns the first border type below 4 that differs from the starting type, -1
    ''' after more than 100000 steps, 0 if the first step gives Nothing, or else the starting type
    ''' once a step of zero length is met.
    ''' </summary>
    Private Function SeguiBordo(ByVal xIni As Double, ByVal yIni As Double) As Integer
        Dim xx As Double, yy As Double, k As Integer, x As Double = 0, y As Double = 0, tIni As Integer
        Dim ki As Integer, kj As Integer, dati() As Double
        'individua l'ascissa corrispondente a xIni e l'ordinata corrispondente a yIni'
        Do Until x >= xIni Or ki >= elFin0.Ntot
            ki += 1
            x += elFin0.deltaX(ki)
        Loop
        Do Until y >= yIni Or kj >= elFin0.Mtot
            kj += 1
            y += elFin0.deltaY(kj)
        Loop
        ' Chooses the nearer of the two grid lines around xIni: with deltaX 0.1, 0.2 and xIni
        ' 0.12, the walk stops at x = 0.3, and 0.18 > 0.02 steps back to ki = 1; xIni 0.25 keeps
        ' ki = 2.
        If x > xIni Then
            If x - xIni > xIni - (x - elFin0.deltaX(ki)) Then
                ki -= 1
            End If
        End If
        If y > yIni Then
            If y - yIni > yIni - (y - elFin0.deltaY(kj)) Then
                kj -= 1
            End If
        End If
        ' Indexes are clamped to 1 so a point at or before the first line still maps to a valid
        ' cell.
        If kj < 1 Then kj = 1
        If ki < 1 Then ki = 1

        dati = elFin0.StepBordo(kj, ki)
        If dati Is Nothing Then Return 0
        tIni = dati(3)
        xx = xIni + dati(1)
        yy = yIni + dati(2)
        ' A step whose two offsets sum to zero ends the walk.
        While Not (dati(1) + dati(2) = 0)
            k += 1
            dati = elFin0.StepBordo(kj, ki)
            If dati Is Nothing Then Exit While
            xx += dati(1)
            yy += dati(2)
            If dati(3) < 4 And dati(3) <> tIni Then
                Return CInt(dati(3))
            End If
            If k > 100000 Then
                Return -1
            End If
        End While
        Return tIni
    End Function

    ''' <summary>
    ''' Rebuilds both flags from scratch; each stays 1 once any checked environment trips it.
    ''' </summary>
    Protected Sub VerifTempSup()

        '***************************************************************************************
        'procedura per la verifica delle condizioni per evitare o limitare il rischio muffa/condensa
        'aggiornamento dello stato igrometrico interno'
        mBcond = 0
        mBmuffa = 0
        Dim i As Integer
        For i = 0 To 3
            ' Only environments with Bint 2 or 12 are checked. CalcTsiMin fills their thresholds,
            ' and the single minimum inner surface temperature of the mesh is compared with each.
            If cli.Bint(i) = 2 Or cli.Bint(i) = 12 Then
                cli.CalcTsiMin(i)
                If elFin.TempSupIntMin <= cli.TemperSupMin100 Then mBcond = 1
                If elFin.TempSupIntMin <= cli.TemperSupMin80 Then mBmuffa = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns a value at (x, y) by bilinear interpolation on the cell holding the point:
    ''' temperature by default, pressure for tipo 3, Errore for tipo 4, or heat-flux magnitude for
    ''' tipo 2. bEf = 0 reads elFin0 instead of elFin.
    ''' </summary>
    Public Function ValXY(ByVal x As Double, ByVal y As Double, ByVal tipo As Byte, Optional ByVal bEf As Byte = 1) As Double
        'funzione per estrapolare il valore della temperatura del punto x,y'
        'tipo=0 temp
        Dim ijelFin As ClsElFin2D
        If bEf = 0 Then
            ijelFin = elFin0
        Else
            ijelFin = elFin
        End If
        With ijelFin
            Dim UTemp() As Double, Aij As Double, Bij As Double, kk As Integer, ii As Integer
            ' Returns 0 when the chosen mesh has not been sized yet.
            If .deltaX Is Nothing Then Return 0
            ' Adds column widths until the running sum reaches x, clamps the column to Ntot, then
            ' subtracts the last width so Aij is the left edge of the cell.
            While Aij < x : kk += 1
                If kk > .Ntot Then
                    kk -= 1
                    Exit While
                End If
                Aij += .deltaX(kk)
            End While
            Aij -= .deltaX(kk)
            While Bij < y : ii += 1
                If ii > .Mtot Then
                    ii -= 1
                    Exit While
                End If
                Bij += .deltaY(ii)
            End While
            Bij -= .deltaY(ii)
            ' A cell with lambda <= 0 is not material: -5000 is returned for lambda -5 with tipo
            ' 1, and -1000 otherwise.
            If .lambda(ii, kk) <= 0 Then
                If .lambda(ii, kk) = -5 And tipo = 1 Then
                    ValXY = -5000
                Else
                    ValXY = -1000
                End If
            Else    'trovo l'indice relativo al nodo minore a cui fare riferimento'
                Dim mIk As Integer, mJi As Integer
                ' mIk is the lower-left node of the cell and mIk + 1 the next node along x; mJi is
                ' the node one row up, and mJi + 1 its neighbour.
                mIk = .mappa(ii - 1, kk - 1)
                mJi = .mappa(ii, kk - 1)
                Select Case tipo
                    Case 3
                        UTemp = .press
                    Case 4
                        UTemp = Errore
                    Case Else
                        UTemp = .temp
                End Select
                If tipo = 2 Then
                    'trovo il flusso nel punto x,y con x ed y coordinate non centrali al reticolo fem'
                    Dim ax As Double, br As Double
                    ' Flux components are minus lambda times the partial derivatives of the
                    ' bilinear temperature field; they always use temp, whatever tipo chose.
                    ax = -ijelFin.lambda(ii, kk) * ((ijelFin.temp(mIk + 1) - ijelFin.temp(mIk)) / ijelFin.deltaX(kk) + (y - Bij) * (ijelFin.temp(mJi + 1) - ijelFin.temp(mIk + 1) - ijelFin.temp(mJi) + ijelFin.temp(mIk)) / (ijelFin.deltaX(kk) * ijelFin.deltaY(ii)))
                    br = -ijelFin.lambda(ii, kk) * ((ijelFin.temp(mJi) - ijelFin.temp(mIk)) / ijelFin.deltaY(ii) + (x - Aij) * (ijelFin.temp(mJi + 1) - ijelFin.temp(mIk + 1) - ijelFin.temp(mJi) + ijelFin.temp(mIk)) / (ijelFin.deltaX(kk) * ijelFin.deltaY(ii)))
                    'risultante
                    ValXY = it.zenvozo.base.ZenvozoUtil.Modulo(ax, br)
                Else
                    'trovo la temp nel punto x,y con x ed y coordinate non centrali al reticolo fem
                    ValXY = UTemp(mIk)
                    ' Worked case: corners 10, 20 (along x), 14, 30 (row above), with the point at
                    ' the cell centre, give 10 + 5 + 2 + 0.25·6 = 18.5, the mean of the four
                    ' corners.
                    ValXY += (x - Aij) * (UTemp(mIk + 1) - UTemp(mIk)) / ijelFin.deltaX(kk)
                    ValXY += (y - Bij) * (UTemp(mJi) - UTemp(mIk)) / ijelFin.deltaY(ii)
                    ValXY += (x - Aij) * (y - Bij) * (UTemp(mJi + 1) - UTemp(mIk + 1) - UTemp(mJi) + UTemp(mIk)) / (ijelFin.deltaX(kk) * ijelFin.deltaY(ii))
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Same cell search as ValXY but always on elFin; returns both flux components rather than
    ''' their magnitude.
    ''' </summary>
    Public Function FluXY(ByVal x As Double, ByVal y As Double) As Double()
        'funzione per estrapolare il valore dei flussi termici del punto x,y'
        Dim flus(1) As Double, Aij As Double, Bij As Double, kk As Integer, ii As Integer

        While Aij < x : kk += 1
            If kk > elFin.NTot Then
                kk -= 1
                Exit While
            End If
            Aij += elFin.deltaX(kk)
        End While
        ' A point at x <= 0 never enters the loop, so the first column is forced.
        If kk = 0 Then kk = 1
        Aij -= elFin.deltaX(kk)
        While Bij < y : ii += 1
            If ii > elFin.MTot Then
                ii -= 1
                Exit While
            End If
            Bij += elFin.deltaY(ii)
        End While
        If ii = 0 Then ii = 1
        Bij -= elFin.deltaY(ii)
        ' Cells with negative lambda return zero flux in both components.
        If elFin.lambda(ii, kk) < 0 Then
            flus(0) = 0 : flus(1) = 0
        Else    'trovo l'indice relativo al nodo minore a cui fare riferimento'
            Dim mIk As Integer, mJi As Integer
            mIk = elFin.mappa(ii - 1, kk - 1)
            mJi = elFin.mappa(ii, kk - 1)

            'flusso verticale
            flus(0) = -elFin.lambda(ii, kk) * ((elFin.temp(mIk + 1) - elFin.temp(mIk)) / elFin.deltaX(kk) + (y - Bij) * (elFin.temp(mJi + 1) - elFin.temp(mIk + 1) - elFin.temp(mJi) + elFin.temp(mIk)) / (elFin.deltaX(kk) * elFin.deltaY(ii)))
            'flusso orizzontale
            flus(1) = -elFin.lambda(ii, kk) * ((elFin.temp(mJi) - elFin.temp(mIk)) / elFin.deltaY(ii) + (x - Aij) * (elFin.temp(mJi + 1) - elFin.temp(mIk + 1) - elFin.temp(mJi) + elFin.temp(mIk)) / (elFin.deltaX(kk) * elFin.deltaY(ii)))
        End If
        Return flus
    End Function

    ''' <summary>
    ''' Default bridge: every wall gets three layers 0.1, 0.3 and 0.1 thick, the node gets a 3×3
    ''' grid of default materials, and the ground gets one default element.
    ''' </summary>
    Public Sub New(ByVal ca As String)
        MyBase.new()
        mCat = ca
        Dim mat As New it.zenvozo.base.ClsMateriale, mat1 As New it.zenvozo.base.ClsMateriale
        mat.Spess = 0.3
        mat1.Spess = 0.1
        'appende due strati di isolante al supporto strutturale'
        mParInf.materiali.Add(mat1.Clone)
        mParInf.materiali.Add(mat.Clone)
        mParInf.materiali.Add(mat1.Clone)
        ' The upper wall and the left side are cloned from their counterparts, so they start equal
        ' but share no layer objects.
        mParSup = mParInf.Clone
        mSolDx.materiali.Add(mat1.Clone)
        mSolDx.materiali.Add(mat.Clone)
        mSolDx.materiali.Add(mat1.Clone)
        mSolDx.Orient = 0
        mSolSx = mSolDx.Clone
        Dim i As Integer, j As Integer
        For i = 0 To 2
            nodo.mat.Add(New List(Of it.zenvozo.base.ClsMateriale))
            For j = 0 To 2
                nodo.mat(i).Add(New it.zenvozo.base.ClsMateriale)
            Next
        Next

        'aggiungo un elemento di default in terreno'
        Terreno.Muri.Add(New it.zenvozo.base.ClsElemTerra)
    End Sub

    ''' <summary>
    ''' Builds a new bridge of the same category and balcony type through modIris.NuovoPonte and
    ''' copies walls, node, climate, ground, cavities and stored results into it. Nothing is
    ''' returned if NuovoPonte gives Nothing. The finite-element meshes and risIter are not copied.
    ''' </summary>
    Protected Overrides Function CreaCopia() As it.zenvozo.base.ClsInvolucro
        'funzione per creare una copia indipendente del ponte termico'
        Dim ponte = modIris.NuovoPonte(mCat, mBsb)
        If ponte IsNot Nothing Then
            ponte.Descr = Descr
            'definizione delle pareti'
            ponte.ParInf = mParInf.Clone
            ponte.ParSup = mParSup.Clone
            ponte.SolDx = mSolDx.Clone
            ponte.SolSx = mSolSx.Clone
            'nodi di incrocio'
            ponte.nodo = nodo.Clone
            ponte.cli = cli.Clone

            With ponte
                ' Surface resistances are set again after the new walls are assigned.
                .DefRs()
                .Bcond = mBcond
                .Bmuffa = mBmuffa
                .Terreno = Terreno.Clone
                ' Bcc is copied explicitly after the climate clone.
                .cli.Bcc = cli.Bcc
                'cavita'
                Dim i As Integer
                For i = 0 To Cavita.Count - 1
                    ponte.Cavita.Add(Cavita(i).Clone)
                Next
                'risultati'
                .PsiEst = mPsiEst
                .PsiInt = mPsiInt
                .Um = mUm
                .Area = mArea
                .Potenza = mPotenza
                'definizione sotto balcone'
                .Bsb = mBsb
                .DescrSb = DescrSb
                .AreaSb = mAreaSB
                .Usb = mUsb

                .BposIso = BposIso
                .Nota = Nota
            End With
        End If
        Return ponte
    End Function
    ''' <summary>
    ''' Typed form of CreaCopia; it can return Nothing when NuovoPonte gives none.
    ''' </summary>
    Public Function Clone() As ClsPonte
        Return DirectCast(CreaCopia(), ClsPonte)
    End Function
    Public Sub AggTerreno()
        'funzione per il caso del ponte terra-spigolo-copertura
        'togglo l'elemento traspiro'
        Dim i As Integer, j As Integer
        ' Each node cell whose material category is "TRN" gets its own clone of the ground
        ' material, so later edits to one cell do not reach the others.
        For i = 0 To nodo.M - 1
            For j = 0 To nodo.N - 1
                If nodo.mat(i)(j).cat = "TRN" Then
                    nodo.mat(i)(j) = Terreno.Terra.Clone
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Returns {mer, par}: column and row indexes of the layer holding the point, or -1 for either
    ''' when the point lies outside. In VB, And binds tighter than Or, so each two-part test reads
    ''' (A And B) Or (C And D). And does not short-circuit, so every nAmb lookup used must be a
    ''' valid index into cli.Bint.
    ''' </summary>
    Public Overridable Function PuntoToInd(ByVal coord As Double()) As Integer()
        'funzione che associa ad una coordinata spaziale meridiano/parallelo secondo il seguente schema
        'val null= non etichettabile
        '0 appartiene a parete verticale a 
        '1 appartiene a parete orizzontale+fine sup a
        '2 appartiene a parete verticale b
        '3 appartiene a parete orizzontale+fine inf b
        Dim mer As Integer = -1, par As Integer = -1, xLimit As Double
        Select Case coord(0)
            ' Overlapping Case ranges resolve to the first match, so a point exactly on mSpessX(0)
            ' belongs to the left band.
            Case 0 To mSpessX(0)
                'appartiene ad a
                If coord(1) >= mSpessY(0) And coord(1) <= mSpessY(1) Then mer = 0
                ' Above or below the wall band, the left column still counts only when the
                ' adjacent environment has Bint -2.
                If coord(1) < mSpessY(0) And cli.Bint(nAmb(0) - 1) = -2 Or coord(1) > mSpessY(1) And cli.Bint(nAmb(3) - 1) = -2 Then mer = 0
            Case mSpessX(0) To mSpessX(1)
                If coord(1) >= 0 And coord(1) <= mSpessY(2) Then
                    'appartiene a sup e spandimento sup
                    xLimit = mSpessX(0) + mParInf.materiali(0).Spess
                    mer = 1
                    Do Until coord(0) < xLimit OrElse mer >= mParInf.materiali.Count
                        xLimit += mParInf.materiali(mer).Spess
                        mer += 1
                    Loop
                End If
            Case mSpessX(1) To mSpessX(2)
                'appartiene a b
                If coord(1) >= mSpessY(0) And coord(1) <= mSpessY(1) Then mer = nodo.N + 1
                If coord(1) < mSpessY(0) And cli.Bint(nAmb(1) - 1) = -2 Or coord(1) > mSpessY(1) And cli.Bint(nAmb(2) - 1) = -2 Then mer = nodo.N + 1
            Case Else
                mer = -1
        End Select
        'numerazione per righe


        Select Case coord(1)
            Case 0 To mSpessY(0)
                ' The bottom band is row nodo.M + 1, and the top band further down is row 0.
                If coord(0) >= mSpessX(0) And coord(0) <= mSpessX(1) Then par = nodo.M + 1
                If coord(0) < mSpessX(0) And cli.Bint(nAmb(0) - 1) = -2 Or coord(0) > mSpessX(1) And cli.Bint(nAmb(1) - 1) = -2 Then par = nodo.M + 1
            Case mSpessY(0) To mSpessY(1)
                If coord(0) >= 0 And coord(0) <= mSpessX(2) Then
                    'prendo ad elemento 1 
                    xLimit = mSpessY(0) + mSolDx.materiali(mSolDx.materiali.Count - 1).Spess
                    par = nodo.M
                    Do While coord(1) > xLimit
                        par -= 1
                        If par <= 0 Then Exit Do
                        xLimit += mSolDx.materiali(par - 1).Spess
                    Loop
                End If
            Case mSpessY(1) To mSpessY(2)
                If coord(0) >= mSpessX(0) And coord(0) <= mSpessX(1) Then par = 0
                If coord(0) < mSpessX(0) And cli.Bint(nAmb(3) - 1) = -2 Or coord(0) > mSpessX(1) And cli.Bint(nAmb(2) - 1) = -2 Then par = 0
            Case Else
                par = -1
        End Select

        Return {mer, par}
    End Function

    Public Function TempSupMax(ByVal Index As Integer) As Double
        Return elFin.TempSup(Index).Max
    End Function

    Public Function TempSupMin(ByVal Index As Integer) As Double
        Return elFin.TempSup(Index).Min
    End Function

    ''' <summary>
    ''' Length-weighted mean of surface temperature by the trapezoid rule, divided by the last
    ''' abscissa: X = 0, 1, 3 with T = 10, 12, 16 gives (11 + 28) / 3 = 13.
    ''' </summary>
    Public Function TempSupM(ByVal Index As Integer) As Double
        Dim sum As Double, i As Integer
        For i = 1 To elFin.Xsup(Index).GetLength(0) - 1
            sum += 0.5 * (elFin.TempSup(Index)(i) + elFin.TempSup(Index)(i - 1)) * (elFin.Xsup(Index)(i) - elFin.Xsup(Index)(i - 1))
        Next
        sum /= elFin.Xsup(Index)(elFin.Xsup(Index).GetLength(0) - 1)
        Return sum
    End Function

    ''' <summary>
    ''' Loads the climate for the month given by IndMese80. Cavities take the temperature and
    ''' pressure of their environment (Namb is 1-based), read before the loop below updates
    ''' environments with Bint 2.
    ''' </summary>
    Public Sub TempDefault()
        'assegna le temperature e le pressioni di default da archivio
        With cli
            .IndMese = Prog.CondInt.IndMese80
            .Test = Prog.CondInt.Te(.IndMese)
            .UrEst = Prog.CondInt.URe(.IndMese)
            Dim i As Integer
            For Each cav In Cavita
                cav.T = .Temper(cav.Namb - 1)
                cav.P = .Press(cav.Namb - 1)
            Next
            For i = 0 To 3
                If .Bint(i) = 2 Then .Temper(i) = Prog.CondInt.Ti(.IndMese) : .UR(i) = Prog.CondInt.URi(.IndMese)
                ' Environments with Bint 1 get BambNrisc 0 and Btr 0.5.
                If .Bint(i) = 1 Then .BambNrisc(i) = 0 : .Btr(i) = 0.5
            Next
        End With
    End Sub

    ''' <summary>
    ''' Plots one temperature profile per boundary whose bVis entry is True. Tmin and Tmax both 0
    ''' means automatic limits, padded by 1 °C. bVis and aCol must have matching lengths, and
    ''' Xsup(i) must match TempSup(i) in length.
    ''' </summary>
    Public Sub DisegnaTempSup(ByRef chart As DataVisualization.Charting.Chart, ByVal bVis As Boolean(), ByVal aCol As Color(), ByVal Tmin As Double, ByVal Tmax As Double)
        If Tmax = 0 And Tmin = 0 Then
            'determino massimo e minimo'
            TSupMax = Math.Max(TempSupMax(0), TempSupMax(1))
            Dim i As Integer
            For i = 2 To 3
                If cli.Bint(i) >= 0 Then TSupMax = Math.Max(TSupMax, TempSupMax(i))
            Next
            TSupMax += 1
            TSupMin = Math.Min(TempSupMin(0), TempSupMin(1))
            For i = 2 To 3
                If cli.Bint(i) >= 0 Then TSupMin = Math.Min(TSupMin, TempSupMin(i))
            Next
            TSupMin -= 1
        Else
            TSupMax = Tmax
            TSupMin = Tmin
        End If
        ' An empty or inverted range leaves the chart untouched.
        If TSupMax <= TSupMin Then Exit Sub

        Dim ch As DataVisualization.Charting.ChartArea
        Dim ii As Integer, jj As Integer

        ' The chart area and its axis styles are created only once; later calls reuse the first
        ' area.
        If Not chart.ChartAreas.OfType(Of DataVisualization.Charting.ChartArea).Any() Then
            ch = New DataVisualization.Charting.ChartArea
            With ch
                .CursorY.IsUserEnabled = True
                .CursorY.IsUserSelectionEnabled = True
                .CursorY.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .CursorX.IsUserEnabled = True
                .CursorX.IsUserSelectionEnabled = True
                .CursorX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
            End With
            With ch.AxisY
                .Title = "[°C]"
                .TitleAlignment = StringAlignment.Far
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .MajorTickMark.Enabled = False
                .LabelStyle.Format = "0"
                .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.None
                .LabelStyle.Font = New Font("MS Sans Serif", 8, FontStyle.Regular)
            End With
            With ch.AxisX
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .MajorGrid.Enabled = False
                .MajorTickMark.Enabled = False
                .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.None
                .LabelStyle.Font = New Font("MS Sans Serif", 10, FontStyle.Bold)
            End With

            chart.ChartAreas.Add(ch)
        End If
        ch = chart.ChartAreas.First
        With ch.AxisY
            .Interval = 5
            ' The y axis is widened to multiples of 5: a range of 12.3 to 21.7 is shown as 10 to
            ' 25.
            .Minimum = Math.Floor(TSupMin / 5) * 5
            .Maximum = Math.Ceiling(TSupMax / 5) * 5
        End With

        ch.AxisX.Minimum = 0
        ' The x axis spans the longest of the four profiles, with label A at the start, label B
        ' and a grey line at the end.
        ch.AxisX.Maximum = Enumerable.Range(0, 4).Select(Function(cx) XsupMax(cx)).Max
        ch.AxisX.CustomLabels.Clear()
        ch.AxisX.CustomLabels.Add((0), (0.01), "A")
        ch.AxisX.CustomLabels.Add((ch.AxisX.Maximum - 0.01), (ch.AxisX.Maximum), "B")
        ch.AxisX.StripLines.Clear()
        ch.AxisX.StripLines.Add(New System.Windows.Forms.DataVisualization.Charting.StripLine With {.IntervalOffset = ch.AxisX.Maximum - 0.0001, .BorderColor = Color.Gray, .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid})

        'inizializzazione della matrice vuota'
        chart.Series.Clear()
        For ii = 0 To bVis.Count - 1
            If bVis(ii) Then
                it.zenvozo.base.ZenvozoGraf.AddSerie(chart, String.Format("serieTsup{0}", ii), aCol(ii), "", 2, DataVisualization.Charting.ChartDashStyle.Solid)
                For jj = 0 To Xsup(ii).Length - 1
                    chart.Series(String.Format("serieTsup{0}", ii)).Points.AddXY(Xsup(ii)(jj), TempSup(ii)(jj))
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the report: a shaded title table, the bridge name, then one section per entry of
    ''' Prog.bSelRel, in that order.
    ''' </summary>
    Public Overrides Function CreaDoc() As MigraDocCore.DocumentObjectModel.Document
        Dim doc As New MigraDocCore.DocumentObjectModel.Document With {.UseCmykColor = True}
        Dim sec As MigraDocCore.DocumentObjectModel.Section
        sec = doc.AddSection
        Prog.DefinisciStili(sec)
        'creo la tabella per inserire la prima colonna
        Dim tabTestata As MigraDocCore.DocumentObjectModel.Tables.Table = sec.AddTable
        With tabTestata
            .AddColumn("17cm").Shading.Color = it.zenvozo.base.ZenvozoRtfRep.lightGray
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDocCore.DocumentObjectModel.Tables.VerticalAlignment.Center
        End With
        With tabTestata.AddRow
            .Item(0).AddParagraph("RELAZIONE - ANALISI SINGOLO PONTE TERMICO").Style = "Heading1"
        End With
        sec.AddParagraph()
        sec.AddParagraph(String.Format("Ponte: {0}", Descr)).Style = "Heading3"

        'verifico come richiamare tutti gli altri metodi della mia classe'
        Dim mets As New List(Of System.Reflection.MethodInfo)
        For Each sce As String In Prog.bSelRel
            ' Each entry is turned into the name of a public method "Scrivi…" taking the section.
            ' Entries with no such method are skipped, and an overloaded name would make GetMethod
            ' throw.
            Dim met = GetType(ClsPonte).GetMethod("Scrivi" & sce)
            If met IsNot Nothing Then
                mets.Add(met)
            End If
        Next
        For Each met In mets
            met.Invoke(Me, New Object() {sec})
        Next
        ' The footer is added after all sections.
        Prog.DefinisciFooter(sec)
        Return doc
    End Function
End Class

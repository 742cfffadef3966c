' Sets up the geometry of a two-dimensional model built from four units around a central node: a
' lower wall (mParInf), an upper wall (mParSup), a left slab (mSolSx) and a right slab (mSolDx),
' each bordering up to four environments. DefCondInt gives every environment, and every cavity, a
' temperature and humidity according to its code in cli.Bint. CalcLungh sets each unit's length
' and swaps layers for ground material depending on those codes and the Terreno data, then calls
' CalcSpess to rebuild the cumulative coordinates in mSpessX and mSpessY. CalcPxy reads those
' coordinates to place the start and end points of each environment along the border, and VerUnit
' uses them to check that the environments are consistent. DefDeltaElFin turns the same lengths
' and layer subdivisions into mesh spacings, and MergePar builds one sorted list of layer
' interfaces shared by two layer stacks.
Imports MigraDocCore.DocumentObjectModel
Imports MigraDocCore.DocumentObjectModel.Styles
Imports MigraDocCore.Rendering
Imports MigraDocCore.RtfRendering
Imports MigraDocCore.DocumentObjectModel.Tables
Imports MigraDocCore.DocumentObjectModel.Fields
Imports it.zenvozo.base
Imports System.Math
Partial Public MustInherit Class ClsPonte
    Inherits ClsInvolucro

#Region "Definizione delle dimensioni e/o caratteristiche termoigrometriche"
    ''' <summary>
    ''' Environment code 0 copies the outdoor temperature and relative humidity and code 1 hands the
    ''' slot to TempNrisc. Code 2 takes the project's interior values for the month IndMese. Any
    ''' other code, such as -2, leaves Temper and UR as they were.
    ''' </summary>
    Public Sub DefCondInt()
        With cli
            For i = 0 To 3
                Select Case .Bint(i)
                    Case 0
                        .Temper(i) = .Test
                        .UR(i) = .UrEst
                    Case 1
                        .TempNrisc(i)
                    Case 2
                        ' Month index 13 is not used to index the Prog.CondInt arrays; it gets
                        ' fixed values of 20 and 0.65 instead.
                        If .IndMese = 13 Then
                            .Temper(i) = 20
                            .UR(i) = 0.65
                        Else
                            .Temper(i) = Prog.CondInt.Ti(.IndMese)
                            .UR(i) = Prog.CondInt.URi(.IndMese)
                        End If
                End Select
            Next
            'variazione del valore limite della temperatura dell'aria interna
            For Each it As ClsCavita In Cavita
                ' Namb is 1-based, so a cavity with Namb = 1 reads slot 0. This loop must follow
                ' the first one because it reads the values that loop has just written.
                it.T = .Temper(it.Namb - 1)
                it.P = .Press(it.Namb - 1)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Returns False as soon as one side's border walk ends in a different environment from the one
    ''' nAmb assigns to it. Otherwise it returns True, including when every side is skipped.
    ''' </summary>
    Private Function VerUnit() As Boolean
        Dim indice As Integer
        Dim res As Boolean = True
        ' CalcPxy refreshes mPxIni and mPyIni from the current layer thicknesses, so the border
        ' walk starts from up-to-date points.
        CalcPxy()
        For i = 0 To 3
            If cli.Bint(nAmb(i) - 1) <> -2 Then
                ' A coordinate of -1 means the unit on that side has zero length, so there is no
                ' starting point to follow.
                If Not (mPxIni(i) = -1 Or mPyIni(i) = -1) Then
                    ' The result of SeguiBordo is shifted by one so it can be compared with the
                    ' 1-based nAmb. Results of 4 or more are not checked.
                    indice = SeguiBordo(mPxIni(i), mPyIni(i)) + 1
                    If indice < 4 Then
                        If indice <> nAmb(i) Then
                            res = False
                            Exit For
                        End If
                    End If
                End If
            End If
        Next
        Return res
    End Function
    ''' <summary>
    ''' Each unit first computes its own length, and the branches below then override it. mBpianta =
    ''' 1 gives fixed lengths of 3 next to code -2 environments. The other branch derives lengths
    ''' and depths from the Terreno data and stores them in Terreno.Muri and Terreno.Pavimento.
    ''' </summary>
    Public Sub CalcLungh()
        mParInf.CalcLungh()
        mParSup.CalcLungh()
        mSolSx.CalcLungh()
        mSolDx.CalcLungh()
        ' BB is set to 1 only in the second branch, when a code 2 environment borders the slab. It
        ' then scales the Max(3, BB * 2.5 * B) lengths further down, so with BB = 0 those lengths
        ' stay at 3.
        Terreno.BB = 0
        If mBpianta = 1 Then
            If cli.Bint(nAmb(3) - 1) = -2 Or cli.Bint(nAmb(0) - 1) = -2 Then
                mSolSx.Lungh = 3
                ' In this branch every side copies its unit into Muri(0), so when several sides
                ' qualify the last copy (mParSup) is the one kept.
                If cli.Bint(nAmb(3) - 1) = 2 Or cli.Bint(nAmb(0) - 1) = 2 Then Terreno.Muri(0).FromPar(mSolSx)
                ' For category "B" or any category ending in F, each layer with Lambda <= 0 is
                ' replaced by a clone of Terreno.Terra that keeps the original thickness. Without
                ' a code -2 neighbour, the unit instead gets zero length and all its layers are
                ' cleared with Annulla.
                If mCat = "B" Or mCat Like "*F" Then
                    Dim sp As Double = 0
                    For i As Integer = 0 To mSolSx.materiali.Count - 1
                        If mSolSx.materiali(i).Lambda <= 0 Then
                            sp = mSolSx.materiali(i).Spess
                            mSolSx.materiali(i) = Terreno.Terra.Clone
                            mSolSx.materiali(i).Spess = sp
                        End If
                    Next
                End If
            Else
                If mCat = "B" Or mCat Like "*F" Then
                    mSolSx.Lungh = 0
                    For i As Integer = 0 To mSolSx.materiali.Count - 1
                        mSolSx.materiali(i).Annulla()
                    Next
                End If
            End If
            If cli.Bint(nAmb(0) - 1) = -2 Or cli.Bint(nAmb(1) - 1) = -2 Then
                mParInf.Lungh = 3
                If cli.Bint(nAmb(0) - 1) = 2 Or cli.Bint(nAmb(1) - 1) = 2 Then Terreno.Muri(0).FromPar(mParInf)
                ' A Like pattern without wildcards, such as "T", matches only the exact string
                ' "T".
                If mCat Like "T" Then
                    Dim sp As Double = 0
                    For i As Integer = 0 To mParInf.materiali.Count - 1
                        If mParInf.materiali(i).Lambda <= 0 Then
                            sp = mParInf.materiali(i).Spess
                            mParInf.materiali(i) = Terreno.Terra.Clone
                            mParInf.materiali(i).Spess = sp
                        End If
                    Next
                End If
            Else
                If mCat Like "T" Then
                    mParInf.Lungh = 0
                    For i As Integer = 0 To mParInf.materiali.Count - 1
                        mParInf.materiali(i).Annulla()
                    Next
                End If
            End If
            If cli.Bint(nAmb(1) - 1) = -2 Or cli.Bint(nAmb(2) - 1) = -2 Then
                mSolDx.Lungh = 3
                If cli.Bint(nAmb(1) - 1) = 2 Or cli.Bint(nAmb(2) - 1) = 2 Then Terreno.Muri(0).FromPar(mSolDx)
            End If
            If cli.Bint(nAmb(3) - 1) = -2 Or cli.Bint(nAmb(2) - 1) = -2 Then
                mParSup.Lungh = 3
                If cli.Bint(nAmb(3) - 1) = 2 Or cli.Bint(nAmb(2) - 1) = 2 Then Terreno.Muri(0).FromPar(mParSup)
                If mCat Like "IW*" Or Cat = "GWb" Then
                    Dim sp As Double = 0
                    For i As Integer = 0 To mParSup.materiali.Count - 1
                        If mParSup.materiali(i).Lambda <= 0 Then
                            sp = mParSup.materiali(i).Spess
                            mParSup.materiali(i) = Terreno.Terra.Clone
                            mParSup.materiali(i).Spess = sp
                        End If
                    Next
                End If
            Else
                If mCat Like "IW*" Or Cat = "GWb" Then
                    mParSup.Lungh = 0
                    For i As Integer = 0 To mParSup.materiali.Count - 1
                        mParSup.materiali(i).Annulla()
                    Next
                End If
            End If
        Else
            If cli.Bint(nAmb(3) - 1) = -2 Or cli.Bint(nAmb(0) - 1) = -2 Then
                If cli.Bint(nAmb(3) - 1) = 2 Or cli.Bint(nAmb(0) - 1) = 2 Then
                    Terreno.BB = 1
                    ' Example: SpessMat() = 0.3 and B = 10 give Max(0.9, 5) = 5, which is then
                    ' capped to 4. Note that this reads the right slab's thickness even though it
                    ' sets the left slab.
                    mSolSx.Lungh = Max(3 * mSolDx.SpessMat(), 0.5 * Terreno.B)
                    If mSolSx.Lungh > 4 Then mSolSx.Lungh = 4
                    Terreno.Pavimento.FromPar(mSolSx)
                End If
            End If
            If cli.Bint(nAmb(1) - 1) = -2 Or cli.Bint(nAmb(2) - 1) = -2 Then
                If cli.Bint(nAmb(1) - 1) = 2 Or cli.Bint(nAmb(2) - 1) = 2 Then
                    Terreno.BB = 1
                    ' When both thickness and B are zero the Max would be 0, so a length of 1 is
                    ' used instead.
                    If mSolDx.SpessMat() + Terreno.B = 0 Then
                        mSolDx.Lungh = 1
                    Else
                        mSolDx.Lungh = Max(3 * mSolDx.SpessMat(), 0.5 * Terreno.B)
                    End If
                    If mSolDx.Lungh > 4 Then mSolDx.Lungh = 4
                    Terreno.Pavimento.FromPar(mSolDx)
                Else
                    ' With BB = 1 and B = 2 this gives Max(3, 5) = 5. With BB = 0 it gives 3.
                    mSolDx.Lungh = Max(3, Terreno.BB * 2.5 * Terreno.B)
                End If
            End If
            If cli.Bint(nAmb(3) - 1) = -2 Or cli.Bint(nAmb(0) - 1) = -2 Then
                If cli.Bint(nAmb(3) - 1) < 2 And cli.Bint(nAmb(0) - 1) < 2 Then
                    mSolSx.Lungh = Max(3, Terreno.BB * 2.5 * Terreno.B)
                End If
            End If
            If mCat = "B" Or mCat Like "*F" Then
                If mCat <> "GF" Then
                    If cli.Bint(0) = -2 Then
                        Dim sp As Double = 0
                        For i As Integer = 0 To mSolSx.materiali.Count - 1
                            If mSolSx.materiali(i).Lambda <= 0 Then
                                sp = mSolSx.materiali(i).Spess
                                mSolSx.materiali(i) = Terreno.Terra.Clone
                                mSolSx.materiali(i).Spess = sp
                            End If
                        Next
                    Else
                        mSolSx.Lungh = 0
                        For i As Integer = 0 To mSolSx.materiali.Count - 1
                            mSolSx.materiali(i).Annulla()
                        Next
                    End If
                End If
            End If
            Terreno.Muri(0).Z = 0 '(per ridisegnare correttamente i carichi del terreno nel caso di ridimensionamento dell'involucro)
            ' Makes sure a second ground element exists before Muri(1) is used below.
            If Terreno.Muri.Count < 2 Then Terreno.Muri.Add(New ClsElemTerra)
            Terreno.Muri(1).Z = 0
            If cli.Bint(nAmb(3) - 1) = -2 Or cli.Bint(nAmb(2) - 1) = -2 Then
                mParSup.Lungh = 3
                If cli.Bint(nAmb(3) - 1) = 2 Or cli.Bint(nAmb(2) - 1) = 2 Then
                    Terreno.Muri(1).FromPar(mParSup)
                    Terreno.Muri(1).Z = mParSup.Lungh
                End If
            Else
                ' With no code -2 environment above, the upper wall keeps its own length. Muri(1)
                ' then gets a depth only if ground layers were counted below.
                mParSup.CalcLungh()
                If cli.Bint(nAmb(0) - 1) = -2 Or cli.Bint(nAmb(1) - 1) = -2 Then
                    Dim Lst As Double = 0
                    Dim cnt As Integer = 0
                    ' Lst adds up the thicknesses of the leading right-slab layers whose category
                    ' is "TRN", for as long as the left slab's layer at the same index has Lambda
                    ' <= 0. The walk stops at the end of the list. Example: "TRN" layers of 0.2
                    ' and 0.3 followed by a solid layer give Lst = 0.5.
                    If cli.Bint(nAmb(1) - 1) = -2 And (cli.Bint(nAmb(2) - 1) = 0 Or cli.Bint(nAmb(2) - 1) = 1) And cli.Bint(nAmb(3) - 1) = 2 Then
                        Do While mSolDx.materiali(cnt).cat = "TRN" And mSolSx.materiali(cnt).Lambda <= 0
                            Lst += mSolDx.materiali(cnt).Spess
                            cnt += 1
                            If cnt = mSolDx.materiali.Count Then
                                Exit Do
                            End If
                        Loop
                    End If
                    cnt = 0
                    If cli.Bint(nAmb(0) - 1) = -2 And (cli.Bint(nAmb(3) - 1) = 0 Or cli.Bint(nAmb(3) - 1) = 1) And cli.Bint(nAmb(2) - 1) = 2 Then
                        Do While mSolSx.materiali(cnt).cat = "TRN" And mSolDx.materiali(cnt).Lambda <= 0
                            Lst += mSolDx.materiali(cnt).Spess
                            cnt += 1
                            If cnt = mSolDx.materiali.Count Then
                                Exit Do
                            End If
                        Loop
                    End If
                    ' Muri(1) takes the upper wall and its depth only when some ground thickness
                    ' was found.
                    If Lst > 0 Then
                        Terreno.Muri(1).FromPar(mParSup)
                        Terreno.Muri(1).Z = Lst
                    End If
                End If
            End If
            ' Note that this tests cli.Bint(2) directly rather than going through nAmb.
            If mCat Like "IW*" Or Cat = "GWb" Then
                Terreno.Muri(1).Z = 0
                If cli.Bint(2) = -2 Then
                    Dim sp As Double = 0
                    For i As Integer = 0 To mParSup.materiali.Count - 1
                        If mParSup.materiali(i).Lambda <= 0 Then
                            sp = mParSup.materiali(i).Spess
                            mParSup.materiali(i) = Terreno.Terra.Clone
                            mParSup.materiali(i).Spess = sp
                        End If
                    Next
                Else
                    mParSup.Lungh = 0
                    For i As Integer = 0 To ParSup.materiali.Count - 1
                        mParSup.materiali(i).Annulla()
                    Next
                End If
            End If
            If cli.Bint(nAmb(0) - 1) = -2 Or cli.Bint(nAmb(1) - 1) = -2 Then
                ' Example: with BB = 1 and B = 2 the lower wall length is Max(3, 5) = 5.
                mParInf.Lungh = Max(3, Terreno.BB * 2.5 * Terreno.B)
                If cli.Bint(nAmb(0) - 1) = 2 Or cli.Bint(nAmb(1) - 1) = 2 Then
                    Terreno.Muri(0).FromPar(mParInf)
                    ' The depth stacks the lower wall length on top of Muri(1)'s depth. When
                    ' Muri(1) is in use, the thickness of the slab on the code 2 side is added
                    ' too. Example: 3 + 0.5 + 0.3 = 3.8.
                    Terreno.Muri(0).Z = mParInf.Lungh + Terreno.Muri(1).Z
                    If Terreno.Muri(1).Z > 0 Then
                        If cli.Bint(nAmb(0) - 1) = 2 Then
                            Terreno.Muri(0).Z += mSolSx.SpessMat()
                        Else
                            Terreno.Muri(0).Z += mSolDx.SpessMat()
                        End If
                    End If
                End If
            End If
            If mCat = "T" Then
                Terreno.Muri(0).Z = 0
                If cli.Bint(0) = -2 Then
                    Dim sp As Double = 0
                    For i As Integer = 0 To mParInf.materiali.Count - 1
                        If mParInf.materiali(i).Lambda <= 0 Then
                            sp = mParInf.materiali(i).Spess
                            mParInf.materiali(i) = Terreno.Terra.Clone
                            mParInf.materiali(i).Spess = sp
                        End If
                    Next
                Else
                    mParInf.Lungh = 0
                    For i As Integer = 0 To mParInf.materiali.Count - 1
                        mParInf.materiali(i).Annulla()
                        ' Storing -nAmb(0) keeps Lambda non-positive, so CalcPxy and every Lambda
                        ' <= 0 test treat these cleared layers as voids.
                        mParInf.materiali(i).Lambda = -nAmb(0)
                    Next
                End If
            End If
        End If
        ' CalcSpess must run last so that mSpessX and mSpessY reflect the lengths set above.
        CalcSpess()
    End Sub
    ''' <summary>
    ''' Each side i gets a start point (mPxIni, mPyIni) and an end point (mPxFin, mPyFin). Each
    ''' point starts at a corner taken from mSpessX or mSpessY and moves past the unit's void layers
    ''' (Lambda &lt;= 0) and its "TRN" layers. A coordinate of -1 marks a zero-length unit.
    ''' </summary>
    Protected Overridable Sub CalcPxy()
        mPxIni(0) = 0
        mPyIni(0) = mSpessY(0)
        ' Slab layer M-1 lies next to the lower wall, so walking upward from mSpessY(0) means
        ' walking down the index.
        Dim i As Integer = nodo.M - 1
        If mSolSx.Lungh > 0 Then
            ' For side 0, a "TRN" layer is passed only when the right slab's layer at the same
            ' index is also "TRN". The later sides pass any "TRN" layer of their own unit.
            Do While mSolSx.materiali(i).Lambda <= 0 Or _
             (mSolSx.materiali(i).cat = "TRN" And mSolDx.materiali(i).cat = "TRN")
                mPyIni(0) += mSolSx.materiali(i).Spess
                i -= 1
                If i < 0 Then Exit Do
            Loop
        Else
            mPyIni(0) = -1
        End If
        mPxFin(0) = mSpessX(0)
        mPyFin(0) = 0
        i = 0
        If mParInf.Lungh > 0 Then
            Do While mParInf.materiali(i).Lambda <= 0 Or _
             (mParInf.materiali(i).cat = "TRN" And mParSup.materiali(i).cat = "TRN")
                mPxFin(0) += mParInf.materiali(i).Spess
                i += 1
                ' The walk exits when the index reaches N-1, so the last wall layer is never added
                ' here.
                If i >= nodo.N - 1 Then Exit Do
            Loop
        Else
            mPxFin(0) = -1
        End If
        mPxIni(1) = mSpessX(1)
        mPyIni(1) = 0
        i = nodo.N - 1
        If mParInf.Lungh > 0 Then
            Do While mParInf.materiali(i).Lambda <= 0 Or mParInf.materiali(i).cat = "TRN"
                mPxIni(1) -= mParInf.materiali(i).Spess
                i -= 1
                If i < 0 Then Exit Do
            Loop
        Else
            mPxIni(1) = -1
        End If
        mPxFin(1) = mSpessX(2)
        mPyFin(1) = mSpessY(0)
        i = nodo.M - 1
        If mSolDx.Lungh > 0 Then
            Do While mSolDx.materiali(i).Lambda <= 0 Or mSolDx.materiali(i).cat = "TRN"
                mPyFin(1) += mSolDx.materiali(i).Spess
                i -= 1
                If i < 0 Then Exit Do
            Loop
        Else
            mPyFin(1) = -1
        End If
        mPxIni(2) = mSpessX(2)
        mPyIni(2) = mSpessY(1)
        i = 0
        If mSolDx.Lungh > 0 Then
            Do While mSolDx.materiali(i).Lambda <= 0 Or mSolDx.materiali(i).cat = "TRN"
                mPyIni(2) -= mSolDx.materiali(i).Spess
                i += 1
                If i >= nodo.M - 1 Then Exit Do
            Loop
        Else
            mPyIni(2) = -1
        End If
        mPxFin(2) = mSpessX(1)
        mPyFin(2) = mSpessY(2)
        i = nodo.N - 1
        If mParSup.Lungh > 0 Then
            Do While mParSup.materiali(i).Lambda <= 0 Or mParSup.materiali(i).cat = "TRN"
                mPxFin(2) -= mParSup.materiali(i).Spess
                i -= 1
                If i < 0 Then Exit Do
            Loop
        Else
            mPxFin(2) = -1
        End If
        mPxIni(3) = mSpessX(0)
        mPyIni(3) = mSpessY(2)
        i = 0
        If mParSup.Lungh > 0 Then
            Do While mParSup.materiali(i).Lambda <= 0 Or mParSup.materiali(i).cat = "TRN"
                mPxIni(3) += mParSup.materiali(i).Spess
                i += 1
                If i >= nodo.N - 1 Then Exit Do
            Loop
        Else
            mPxIni(3) = -1
        End If
        mPxFin(3) = 0
        mPyFin(3) = mSpessY(1)
        i = 0
        If mSolSx.Lungh > 0 Then
            Do While mSolSx.materiali(i).Lambda <= 0 Or mSolSx.materiali(i).cat = "TRN"
                mPyFin(3) -= mSolSx.materiali(i).Spess
                i += 1
                If i >= nodo.M - 1 Then Exit Do
            Loop
        Else
            mPyFin(3) = -1
        End If
    End Sub


    ''' <summary>
    ''' The coordinates add up along each axis: left strip, lower wall, right strip for X, and lower
    ''' wall length, slab thickness, upper wall length for Y. Example: with SolSx.Lungh = 3,
    ''' ParInf.Spess = 0.4, SolDx.Lungh = 1 and SpessBordo below 1, the X values are 3, 3.4 and 4.4.
    ''' </summary>
    Public Overridable Sub CalcSpess()
        mParInf.CalcTot()
        mParSup.CalcTot()
        mSolDx.CalcTot()
        mSolSx.CalcTot()
        mSpessX(0) = Max(mSolSx.Lungh, SpessBordo)
        mSpessX(1) = mSpessX(0) + mParInf.Spess
        ' For "Caso 1" with bVal set, no right strip is added, so mSpessX(2) equals mSpessX(1).
        If bVal And Descr = "Caso 1" Then
            mSpessX(2) = mSpessX(1)
        Else
            mSpessX(2) = mSpessX(1) + Max(mSolDx.Lungh, SpessBordo)
        End If
        mSpessY(0) = Max(mParInf.Lungh, SpessBordo)
        mSpessY(1) = mSpessY(0) + mSolDx.Spess
        mSpessY(2) = mSpessY(1) + Max(mParSup.Lungh, SpessBordo)
    End Sub

    ''' <summary>
    ''' Fills deltaX and deltaY from index 1 upward, region by region, with indE tracking the last
    ''' cell written. Iteration 0 writes into elFin0 and later iterations into elFin.
    ''' </summary>
    Protected Overridable Sub DefDeltaElFin(ByVal iter As Integer)
        Dim ef As ClsElFin2D
        Dim indS As Integer     'numero dell'ultimo punto a sx (o a dx) della sezione corrente
        Dim indE As Integer     'numero dell'ultimo punto a dx (o a sx) della sezione corrente
        'Iterazione corrente
        If iter = 0 Then ef = elFin0 Else ef = elFin

        '===== Sezione 1 =====
        If mSolSx.Lungh = 0 Then
            ef.deltaX(1) = SpessBordo
            indE = 1
        Else
            ' Setting indE = mNfix after this call assumes MeshGeom filled cells 1 to mNfix when
            ' it starts at offset 0.
            ef.MeshGeom(5, mNfix, mSolSx.Lungh, ef.deltaX, 0, True)
            indE = mNfix
        End If

        '===== Sezione 2 =====
        For i As Integer = 0 To nodo.N - 1
            indS = indE + 1
            indE = indE + mParInf.materiali(i).nX
            For k As Integer = indS To indE
                ef.deltaX(k) = mParInf.materiali(i).deltaX
            Next
        Next

        '===== Sezione 3 =====
        If mSolDx.Lungh = 0 Then
            ef.deltaX(indE + 1) = SpessBordo
        Else
            ' The right strip starts at offset indE, right after the last wall cell.
            ef.MeshGeom(5, mNfix, mSolDx.Lungh, ef.deltaX, indE, False)
        End If

        '===== Sezione 4 ======
        If mParInf.Lungh = 0 Then
            ef.deltaY(1) = SpessBordo
            indE = 1
        Else
            ef.MeshGeom(5, mNfix, mParInf.Lungh, ef.deltaY, 0, True)
            indE = mNfix
        End If


        '===== Sezione 5 =====
        For i As Integer = nodo.M - 1 To 0 Step -1
            indS = indE + 1
            indE = indE + mSolDx.materiali(i).nY
            For k As Integer = indS To indE
                ef.deltaY(k) = mSolDx.materiali(i).deltaY
            Next
        Next

        '===== Sezione 6 =====
        If mParSup.Lungh = 0 Then
            ef.deltaY(indE + 1) = SpessBordo
        Else
            ef.MeshGeom(5, mNfix, mParSup.Lungh, ef.deltaY, indE, False)
        End If
    End Sub
    ''' <summary>
    ''' Ad un'estremità del ponte aggiunge eventuali strati vuoti all'unità di destra/superiore (a seconda dell'orientamento)
    ''' aggiunge strati vuoti alla parete sia dal lato sotterraneo, per raggiungere la profondità prestabilita,
    ''' che dall'accesso alla cavita (anch'essa alla profondità prestabilita)
    ''' </summary>
    ''' <param name="pV">Unità semplice verticale o orizzontale</param>
    ''' <param name="pN">Parete nodo verticale o orizzontale</param>
    ''' <param name="bSol">Azione sulla soletta o su un ponte laterale (sx o dx)</param>
    ''' <param name="Dsp">Delta spessore di riferimento</param>
    ''' <param name="Bsp">Flag di riferimento 1=strato vuoto su pN; 2=strato vuoto su pV</param>
    ''' <remarks></remarks>
    Private Function MergePar(ByRef pV As ClsPareteIris, ByRef pN As ClsPareteIris,
                              ByVal bSol As Byte, ByVal Dsp As Double, ByVal Bsp As Byte) As Double()
        ' The returned array starts at 0 and lists the cumulative interface positions of both
        ' stacks in ascending order. Positions common to both stacks appear only once.
        Dim x1 As Double, x2 As Double, nv1 As Integer, nv2 As Integer
        Dim res() As Double, x As Integer
        'CORREZIONE PER EVITARE LO SMEZZAMENTO DEGLI STRATI VUOTI COMUNI
        'eliminazione degli strati di spessore nullo sottostanti all'unità inferiore/sinistra o laterale
        For i As Integer = pV.materiali.Count - 1 To 0 Step -1
            If pV.materiali(i).Spess = 0 Then
                pV.materiali.RemoveAt(i)
                If bSol = 1 Then nodo.DeleteRow(i) Else nodo.DeleteCol(i)
            End If
        Next
        'eliminazione degli strati di spessore nullo sottostanti all'unità superiore/destra o laterale
        For i As Integer = pN.materiali.Count - 1 To 0 Step -1
            If pN.materiali(i).Spess = 0 Then
                pN.materiali.RemoveAt(i)
            End If
        Next
        'aggiunta di strato vuoto al fondo delle pareti (accesso alla cavita' e profondita')
        If Dsp > 0 Then
            ' The void layer has only its thickness set. It goes in at position mNvuoti, and when
            ' it goes into pV a zero nodo row or column is added at the same index.
            Dim nMat As New ClsMateriale With {.Spess = Dsp}
            If Bsp = 1 Then
                pN.materiali.Insert(mNvuoti, nMat)
            ElseIf Bsp = 2 Then
                pV.materiali.Insert(mNvuoti, nMat)
                If bSol = 1 Then
                    nodo.InsRiga(mNvuoti, 0)
                Else
                    nodo.InsColonna(mNvuoti, 0)
                End If
            End If
        End If
        'impedisce che un componente con spessore 0 possa rimanere senza strati
        If pV.SpessMat() = 0 Then
            pV.materiali.Clear()
            ' The single layer takes pN's total thickness, so both stacks span the same depth
            ' before they are merged.
            Dim nMat As New ClsMateriale With {.Spess = pN.Spess}
            pV.materiali.Add(nMat)
        End If
        pV.CalcTot()
        pN.CalcTot()
        ' Both stacks together cannot have more interfaces than their total layer count, plus the
        ' 0 in slot 0.
        ReDim res(pV.materiali.Count + pN.materiali.Count)
        res(0) = 0
        x1 = pV.materiali(0).Spess
        x2 = pN.materiali(0).Spess
        x = 0
        ' Example: pV has layers 0.1 and 0.2 and pN has 0.15 and 0.15. The walk records 0.1, then
        ' 0.15, then 0.3 once, because the two totals match. After that both cursors pass their
        ' totals and the loop ends with res = 0, 0.1, 0.15, 0.3.
        Do While x1 <= pV.Spess Or x2 <= pN.Spess
            x += 1
            If x >= res.Length Then Exit Do
            ' The 1e-7 tolerance treats positions that differ only by rounding as one interface
            ' and advances both cursors.
            If Abs(x1 - x2) < 0.0000001 Then
                res(x) = x1
                nv1 += 1
                ' Once a stack runs out of layers, its cursor is pushed past its total so it stops
                ' competing for the next position.
                If nv1 < pV.materiali.Count Then x1 += pV.materiali(nv1).Spess Else x1 += 1
                nv2 += 1
                If nv2 < pN.materiali.Count Then x2 += pN.materiali(nv2).Spess Else x2 += 10
            ElseIf x1 < x2 Then
                res(x) = x1
                nv1 += 1
                If nv1 < pV.materiali.Count Then x1 += pV.materiali(nv1).Spess Else x1 += 10
            Else
                res(x) = x2
                nv2 += 1
                If nv2 < pN.materiali.Count Then x2 += pN.materiali(nv2).Spess Else x2 += 10
            End If
        Loop
        ' Trims the unused tail, so the array keeps only the x+1 positions actually filled.
        ReDim Preserve res(x)
        Return res
    End Function
#End Region
End Class

' Models the shading on one orientation of a wall, window or bridge element (mTipo 0, 1 or 2) and
' turns three obstruction angles into monthly and single-value reduction factors. Angles come from
' L and H lengths as degrees of atan(H/L), from the Ang property, or from a database row read by
' the Apri overloads. Setting Ang, or setting L or H while L is positive, reruns CalcolaOmbra,
' which interpolates the tables of the shared Clima object. Monthly arrays are indexed 1 to 12 and
' slot 0 is never filled. Salva inserts the quantity and either the angles or the percentage as a
' new row.
Imports System.Data.OleDb


Public Class ClsOmbra
    Implements ICloneable
    ''' <summary>
    ''' Orientation index, used as a column of the Clima tables and as the orient filter in SQL;
    ''' mFshWith is loaded only for values 1 to 8.
    ''' </summary>
    Protected mIndOrient As Integer
    ''' <summary>
    ''' Selects table and quantity column: 0 uses parOrient and area, 1 finOrient and nr, 2
    ''' ponOrient and lungh plus perc.
    ''' </summary>
    Protected mTipo As Byte
    Protected mQta As Double
    'Fattori di riduzione orizzonte, ostruzione e aggetto
    Private mFhor(12) As Double
    Private mFov(12) As Double
    Private mFfin(12) As Double
    ''' <summary>
    ''' Combined monthly factor, Fhor times the smaller of Fov and Ffin, rebuilt for all twelve
    ''' months on each CalcolaOmbra call.
    ''' </summary>
    Private mFsh(12) As Double
    ''' <summary>
    ''' Mean of mFsh weighted by ZenvozoUtil.GiorniMese and divided by 365.
    ''' </summary>
    Private mFshAnno As Double
    ''' <summary>
    ''' Single values interpolated from the FhorD, FovD and FfinD climate tables; a negative result
    ''' becomes 1, not 0 as for the monthly ones.
    ''' </summary>
    Private mFhorD As Double
    Private mFovD As Double
    Private mFfinD As Double
    Private mFshD As Double
    'Angolo di ostruzione
    Protected mAng(2) As Double
    'Fattore di riduzione variabile acquisite
    Private mH(2) As Double
    ''' <summary>
    ''' Starts at 1 with mH at 0, so a new object has zero angles until L, H or Ang are set.
    ''' </summary>
    Private mL(2) As Double
    ''' <summary>
    ''' Monthly weight used by CalcFshGl and CalcFshGlRif; stays 1 when the orientation is outside 1
    ''' to 8.
    ''' </summary>
    Private mFshWith(12) As Double
    Private mFshGl(12) As Double
    ''' <summary>
    ''' Not set by the constructor, so a month reads 0 until CalcFshGlRif has run for it.
    ''' </summary>
    Private mFshGlRif(12) As Double
    'Percentuale di lunghezza della ostruzione da utilizzare (per filtri sup e inf)
    Private mPerc As Double = 1
    ''' <summary>
    ''' crea l'oggetto da dataReader
    ''' </summary>
    ''' <param name="DR"></param>
    Public Sub Apri(ByVal DR As IDataReader)
        Dim i As Integer
        ' L and H columns are read only when the reader exposes columns named "L0" and "H0".
        ' Otherwise mL and mH keep their current values.
        Dim hash As HashSet(Of String) = New HashSet(Of String)(Enumerable.Range(0, DR.FieldCount).Select(AddressOf DR.GetName))
        If hash.Contains("L0") AndAlso hash.Contains("H0") Then
            For i = 0 To 2
                ' Stored directly, so no angle is derived from them here; the angle columns read
                ' next decide the factors.
                mL(i) = DR("L" & i)
                mH(i) = DR("H" & i)
            Next
        End If
        ' Each angle goes through the Ang setter and reruns CalcolaOmbra; if a column is missing
        ' the exception is swallowed and only the assignments after it are skipped.
        Try
            Ang(0) = DR("angOstrEst")
            Ang(1) = DR("angAggOrizz")
            Ang(2) = DR("angAggVert")
        Catch ex As Exception

        End Try
        Dim campo As String = ""
        ' Only mTipo 2 also reads perc.
        Select Case mTipo
            Case 0
                campo = "area"
            Case 1
                campo = "nr"
            Case 2
                campo = "lungh"
                mPerc = DR("perc")
        End Select

        Qta = DR(campo)
    End Sub
    ''' <summary>
    ''' Apre l'ombra da db in base al tipo e dall'id principale della tabella (idFin o idPon)
    ''' </summary>
    ''' <param name="cnn"></param>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Public Overridable Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)

        Dim cmm As New SQLite.SQLiteCommand
        Dim DR As SQLite.SQLiteDataReader
        Dim tabella As String
        Dim campoID As String
        ' 0 reads parOrient keyed by IDpar; 1 reads finOrient and any other value ponOrient, both
        ' keyed by ID.
        Select Case mTipo
            Case 0
                tabella = "parOrient"
                campoID = "IDpar"
            Case 1
                tabella = "finOrient"
                campoID = "ID"
            Case Else
                tabella = "ponOrient"
                campoID = "ID"
        End Select
        ' Values are formatted into the text: mTipo 1, ID 5, mIndOrient 3 gives SELECT * FROM
        ' finOrient WHERE ID=5 AND orient=3.
        Dim sql As String = String.Format("SELECT * FROM {0} WHERE {1}={2} AND orient={3}", tabella, campoID, ID, mIndOrient)
        cmm.Connection = cnn
        cmm.CommandText = sql
        ' If the query throws, it is retried once with every "ID" substring replaced, so the
        ' example becomes WHERE IDfin=5; an error on the retry propagates.
        Try
            DR = cmm.ExecuteReader
        Catch
            If mTipo = 2 Then
                cmm.CommandText = sql.Replace("ID", "IDpon")
            Else
                cmm.CommandText = sql.Replace("ID", "IDfin")
            End If
            DR = cmm.ExecuteReader
        End Try
        ' Only the first matching row is loaded; with no row the object keeps its current values.
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub
    ''' <summary>
    ''' Apre l'ombra da db in base al tipo e dall'id principale della tabella (idFin o idPon)
    ''' </summary>
    ''' <param name="cnn"></param>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Public Overridable Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer)

        Dim cmm As New OleDbCommand
        Dim DR As OleDbDataReader
        Dim tabella As String
        Dim campoID As String
        ' Same table and key mapping as the SQLite overload; only the retry text differs.
        Select Case mTipo
            Case 0
                tabella = "parOrient"
                campoID = "IDpar"
            Case 1
                tabella = "finOrient"
                campoID = "ID"
            Case Else
                tabella = "ponOrient"
                campoID = "ID"
        End Select
        Dim sql As String = String.Format("SELECT * FROM {0} WHERE {1}={2} AND orient={3}", tabella, campoID, ID, mIndOrient)
        cmm.Connection = cnn
        cmm.CommandText = sql
        Try
            DR = cmm.ExecuteReader
        Catch
            ' Here only "ID=" is renamed, to IDpon for mTipo 2 and to IDfin otherwise.
            If mTipo = 2 Then
                cmm.CommandText = sql.Replace("ID=", "IDpon=")
            Else
                cmm.CommandText = sql.Replace("ID=", "IDfin=")
            End If
            DR = cmm.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub
    ''' <summary>
    ''' Salva l'ombra su rispettivo db
    ''' </summary>
    ''' <param name="cnn"></param>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Public Overridable Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer)

        Dim tabella As String
        Dim campoID As String
        Dim campoArea As String

        ' Any mTipo other than 1 or 2 falls to parOrient here, so the mapping agrees with Apri for
        ' 0, 1 and 2.
        Select Case mTipo
            Case 1
                tabella = "finOrient"
                campoID = "ID"
                campoArea = "nr"
            Case 2
                tabella = "ponOrient"
                campoID = "ID"
                campoArea = "lungh"
            Case Else
                tabella = "parOrient"
                campoID = "IDpar"
                campoArea = "area"
        End Select

        ' Bridge rows store perc instead of angles; the other types store the three angles and no
        ' perc. A row is always inserted, never updated.
        If mTipo = 2 Then
            Dim cmm As New OleDbCommand("", cnn)
            cmm.CommandText = String.Format("INSERT INTO {0} ({1}, orient, {2}, perc) ", tabella, campoID, campoArea) & _
                   "VALUES (@ID, @orient, @qta, @perc)"

            ' OleDb binds parameters by position, so the order they are added must match the
            ' VALUES list.
            With cmm.Parameters
                .Clear()
                .AddWithValue("@ID", ID)
                .AddWithValue("@orient", mIndOrient)
                .AddWithValue("@qta", Qta)
                .AddWithValue("@perc", mPerc)
            End With
            cmm.ExecuteNonQuery()

        Else
            'Parete
            Dim cmm As New OleDbCommand("", cnn)
            cmm.CommandText = String.Format("INSERT INTO {0} ({1}, orient, {2}, angOstrEst, angAggOrizz, angAggVert) ", tabella, campoID, campoArea) & _
                   "VALUES (@ID, @orient, @qta, @angOstrEst, @angAggOrizz, @angAggVert)"

            With cmm.Parameters
                .Clear()
                .AddWithValue("@ID", ID)
                .AddWithValue("@orient", mIndOrient)
                .AddWithValue("@qta", Qta)
                .AddWithValue("@angOstrEst", Ang(0))
                .AddWithValue("@angAggOrizz", Ang(1))
                .AddWithValue("@angAggVert", Ang(2))
            End With
            cmm.ExecuteNonQuery()
        End If

    End Sub

    ''' <summary>
    ''' When this returns Nothing, CalcolaOmbra exits without changing any factor.
    ''' </summary>
    Public Overridable ReadOnly Property Clima() As ClsClima
        Get
            Return ZenvozoIO.Prog.Clima
        End Get
    End Property

    ''' <summary>
    ''' Every monthly and D factor starts at 1, so Fsh is 1 until an angle is set; the constructor
    ''' does not call CalcolaOmbra.
    ''' </summary>
    Public Sub New(ByVal indOrient As Integer, ByVal bt As Byte)
        Dim i As Integer
        mIndOrient = indOrient
        mTipo = bt
        For i = 1 To 12
            mFhor(i) = 1
            mFov(i) = 1
            mFfin(i) = 1
            mFsh(i) = 1
            mFshWith(i) = 1
            mFshGl(i) = 1
        Next
        mFhorD = 1
        mFovD = 1
        mFfinD = 1
        mFshD = 1
        For i = 0 To 2
            mL(i) = 1
            mH(i) = 0
        Next

        ' Reads ZenvozoIO.Prog.Clima directly rather than the overridable Clima property.
        If indOrient >= 1 AndAlso indOrient <= 8 Then
            For i = 1 To 12
                mFshWith(i) = ZenvozoIO.Prog.Clima.mFshWith(indOrient, i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Copies quantity, L, H and angles, then recomputes each factor family through CalcolaOmbra
    ''' instead of copying arrays; other fields keep the constructor's values. Clone and
    ''' ICloneable.Clone both delegate here, so an override changes what both return.
    ''' </summary>
    Protected Overridable Function CreaCopia() As ClsOmbra
        Dim newOmbra As New ClsOmbra(mIndOrient, mTipo)
        With newOmbra
            .mQta = Me.mQta
            For i As Integer = 0 To 2
                .mL(i) = Me.mL(i)
                .mH(i) = Me.mH(i)
                .mAng(i) = Me.mAng(i)
                .CalcolaOmbra(i)
            Next
        End With
        Return newOmbra
    End Function
    Public Function Clone() As ClsOmbra

        Return CreaCopia()
    End Function
    Function ICloneable_Clone() As Object Implements System.ICloneable.Clone

        Return CreaCopia()
    End Function
    '''<summary>
    ''' Qta lineare funzione di breve durata di una ostruzione
    ''' </summary>
    Public Property Qta() As Double
        Get
            Qta = Me.mQta
        End Get
        Set(ByVal sngQta As Double)
            mQta = sngQta
        End Set
    End Property
    '''<summary>
    ''' Percentuale di lunghezza della ostruzione da utilizzare
    ''' </summary>
    Public Property Perc() As Double
        Get
            Return Me.mPerc
        End Get
        Set(ByVal sngPerc As Double)
            mPerc = sngPerc
        End Set
    End Property
    Public ReadOnly Property FshD As Double
        Get
            Return mFshD
        End Get
    End Property
    Public ReadOnly Property FshAnno As Double
        Get
            Return mFshAnno
        End Get
    End Property
    ''' <summary>
    ''' Default property, so obj(i) reads or writes L. The angle is only recomputed while L is
    ''' positive, avoiding a zero divisor; H 2 and L 2 give atan(1) = 45 degrees.
    ''' </summary>
    Default Public Property L(ByVal indTipo As Integer) As Double
        Get
            L = mL(indTipo)
        End Get
        Set(ByVal sngVal As Double)
            mL(indTipo) = sngVal
            If mL(indTipo) > 0 Then
                mAng(indTipo) = 180 * System.Math.Atan(mH(indTipo) / mL(indTipo)) / Math.PI
                CalcolaOmbra(indTipo)
            End If
        End Set
    End Property

    Public Property H(ByVal indTipo As Integer) As Double
        Get
            H = mH(indTipo)
        End Get
        Set(ByVal Val As Double)
            mH(indTipo) = Val
            ' When L is 0 or less, H is stored but the angle and factors stay as they were.
            If mL(indTipo) > 0 Then
                mAng(indTipo) = 180 * System.Math.Atan(mH(indTipo) / mL(indTipo)) / Math.PI
                CalcolaOmbra(indTipo)
            End If
        End Set
    End Property

    Public Property Ang(ByVal indTipo As Integer) As Double
        Get
            Return mAng(indTipo)
        End Get
        Set(ByVal Val As Double)
            ' L and H are not updated, so they may no longer match the angle.
            mAng(indTipo) = Val
            CalcolaOmbra(indTipo)
        End Set
    End Property
    Public ReadOnly Property Fhor(ByVal indMese As Integer) As Double
        Get
            Fhor = mFhor(indMese)
        End Get
    End Property
    Public ReadOnly Property Fov(ByVal indMese As Integer) As Double
        Get
            Fov = mFov(indMese)
        End Get
    End Property
    Public ReadOnly Property Ffin(ByVal indMese As Integer) As Double
        Get
            Ffin = mFfin(indMese)
        End Get
    End Property
    Public ReadOnly Property Fsh(ByVal indMese As Integer) As Double
        Get
            Fsh = mFsh(indMese)
        End Get
    End Property
    Public ReadOnly Property FshGl(ByVal indMese As Integer) As Double
        Get
            FshGl = mFshGl(indMese)
        End Get
    End Property
    Public ReadOnly Property FshGlRif(ByVal indMese As Integer) As Double
        Get
            Return mFshGlRif(indMese)
        End Get
    End Property
    Public Sub CalcFshGlRif(ByVal rid As Double, ByVal indMese As Integer)
        ' Blends by the month's weight w: 1 - w + rid*w; w 0.4 and rid 0.5 give 0.8, and rid 1
        ' always gives 1.
        mFshGlRif(indMese) = 1 - mFshWith(indMese) + rid * mFshWith(indMese)
    End Sub
    Public Sub CalcFshGl(ByVal rid As Double, ByVal indMese As Integer)
        mFshGl(indMese) = 1 - mFshWith(indMese) + rid * mFshWith(indMese)
    End Sub
    ''' <summary>
    ''' Recomputes only the family for indTipo (0 Fhor, 1 Fov, 2 Ffin), then rebuilds Fsh from all
    ''' three, so the other families keep their last results.
    ''' </summary>
    Public Sub CalcolaOmbra(ByVal indTipo As Integer)
        Dim limS, limI, ind As Integer
        If Clima Is Nothing Then Exit Sub
        Dim ang As Double

        If indTipo = 0 Then
            ang = mAng(indTipo)
            ' Boundaries fall to the lower bracket (10 uses 0-10), and angles below 0 or above 30
            ' use 30-40. An angle of 25 gives limS 20, limI 30, ind 3, so table columns 2 and 3
            ' are used.
            If ang >= 0 AndAlso ang <= 10 Then
                limS = 0
                limI = 10
                ind = 1
            ElseIf ang >= 10 AndAlso ang <= 20 Then
                limS = 10
                limI = 20
                ind = 2
            ElseIf ang >= 20 AndAlso ang <= 30 Then
                limS = 20
                limI = 30
                ind = 3
            Else
                limS = 30
                limI = 40
                ind = 4
            End If
        Else
            'calcolo Fov sia dall'interno
            '  -se e parete esterna l'angolo è 0, quindi interpolazione = 0 come dovrebbe essere
            '  -se parete interna l'ostruzione conta dalla linea mezzeria
            ang = mAng(indTipo)
            ' Brackets 0-30, 30-45 and 45-60, with any other angle in the last; 40 gives ind 2 and
            ' columns 1 and 2.
            If ang >= 0 AndAlso ang <= 30 Then
                limS = 0
                limI = 30
                ind = 1
            ElseIf ang >= 30 AndAlso ang <= 45 Then
                limS = 30
                limI = 45
                ind = 2
            Else
                limS = 45
                limI = 60
                ind = 3
            End If
        End If

        Select Case indTipo
            Case 0
                ' orizzontale
                For i As Integer = 1 To 12
                    ' Interp receives the angle, the bracket bounds and the table values at
                    ' columns ind-1 and ind; negative monthly results are clamped to 0.
                    mFhor(i) = ZenvozoUtil.Interp(mAng(indTipo), limS, limI, Clima.Fhor(i, mIndOrient, ind - 1), Clima.Fhor(i, mIndOrient, ind))
                    If mFhor(i) < 0 Then mFhor(i) = 0
                Next
                mFhorD = ZenvozoUtil.Interp(mAng(indTipo), limS, limI, Clima.FhorD(ind - 1), Clima.FhorD(ind))
                ' A negative D value falls back to 1.
                If mFhorD < 0 Then mFhorD = 1
            Case 1
                ' verticale
                For i As Integer = 1 To 12
                    mFov(i) = ZenvozoUtil.Interp(mAng(indTipo), limS, limI, Clima.Fov(i, mIndOrient, ind - 1), Clima.Fov(i, mIndOrient, ind))
                    If mFov(i) < 0 Then mFov(i) = 0
                Next
                mFovD = ZenvozoUtil.Interp(mAng(indTipo), limS, limI, Clima.FovD(ind - 1), Clima.FovD(ind))
                If mFovD < 0 Then mFovD = 1
            Case 2
                ' laterale
                For i As Integer = 1 To 12
                    mFfin(i) = ZenvozoUtil.Interp(mAng(indTipo), limS, limI, Clima.Ffin(i, mIndOrient, ind - 1), Clima.Ffin(i, mIndOrient, ind))
                    If mFfin(i) < 0 Then mFfin(i) = 0
                Next
                mFfinD = ZenvozoUtil.Interp(mAng(indTipo), limS, limI, Clima.FfinD(ind - 1), Clima.FfinD(ind))
                If mFfinD < 0 Then mFfinD = 1
        End Select

        mFshAnno = 0
        For i As Integer = 1 To 12
            'Aggiungo parte fissa
            mFsh(i) = mFhor(i) * Math.Min(mFov(i), mFfin(i))
            mFshAnno += mFsh(i) * ZenvozoUtil.GiorniMese(i)
        Next
        mFshAnno /= 365
        ' The D values combine the same way as the monthly ones.
        mFshD = mFhorD * Math.Min(mFovD, mFfinD)
    End Sub
End Class

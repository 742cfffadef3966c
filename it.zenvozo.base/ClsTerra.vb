Imports System.Data.OleDb

''' <summary>
''' Terreno a contatto del ponte termico secondo UNI EN ISO 13370: pavimento, pareti controterra
''' (Muri), materiale del terreno (Terra) e dimensione caratteristica del pavimento B' = A / (0,5 P)
''' </summary>
Public Class ClsTerra
    ''' <summary>
    ''' Pareti controterra; ogni parete aggiunta fa riferimento a questo terreno
    ''' </summary>
    Public Muri As New ClsMuriTerra(Me)
    Private mPavimento As ClsElemTerra
    ''' <summary>
    ''' Posizione (da 1) del tipo di terreno nell'elenco dell'archivio; 0 nessuno
    ''' </summary>
    Public Property TipoTerr As Integer
    Public Property Terra As ClsMateriale
    ''' <summary>
    ''' 1 se un pavimento su terreno confina con un ambiente riscaldato
    ''' </summary>
    Public Property BB As Double

    Public Sub New(x As Integer)
        TipoTerr = x
        ' sabbia o ghiaia (UNI EN ISO 13370) quando non è noto il tipo, con il μ dell'archivio
        Terra = New ClsMateriale With {.cat = "TRN", .Descr = "Terreno", .Lambda = 2.0, .Mu = 50}
        Pavimento = New ClsElemTerra
    End Sub

    Public Property Pavimento As ClsElemTerra
        Get
            Return mPavimento
        End Get
        Set(value As ClsElemTerra)
            mPavimento = value
            mPavimento.Padre = Me
        End Set
    End Property

    ''' <summary>
    ''' Dimensione caratteristica del pavimento B' = A / (0,5 P); 0 senza perimetro
    ''' </summary>
    Public ReadOnly Property B As Double
        Get
            Dim p As Double = Math.Max(Pavimento.P, If(Muri.Count > 0, Muri.Max(Function(m) m.P), 0))
            Return If(p > 0, Pavimento.Area / (0.5 * p), 0)
        End Get
    End Property

    ''' <summary>
    ''' Profondità del pavimento sotto il piano del terreno (la parete controterra più profonda)
    ''' </summary>
    Public ReadOnly Property Z As Double
        Get
            Return If(Muri.Count > 0, Muri.Max(Function(m) m.Z), 0)
        End Get
    End Property

    ''' <summary>
    ''' Trasmittanza del pavimento controterra
    ''' </summary>
    Public ReadOnly Property Ubf As Double
        Get
            Return Pavimento.Ub
        End Get
    End Property

    ''' <summary>
    ''' Trasmittanza della parete controterra
    ''' </summary>
    Public ReadOnly Property Ubw As Double
        Get
            Return If(Muri.Count > 0, Muri(0).Ub, 0)
        End Get
    End Property

    ''' <summary>
    ''' Coefficiente di accoppiamento stazionario Ls = A Ubf + Σ z P Ubw [W/K]
    ''' </summary>
    Public Property Ls As Double

    Public Sub CalcLs()
        Ls = Pavimento.Area * Ubf + Muri.Sum(Function(m) m.Z * Math.Max(m.P, Pavimento.P) * m.Ub)
    End Sub

    Public Function Clone() As ClsTerra
        Dim t As New ClsTerra(TipoTerr) With {.Terra = Terra.Clone, .BB = BB, .Pavimento = Pavimento.Copia, .Ls = Ls}
        For Each m As ClsElemTerra In Muri
            t.Muri.Add(m.Copia)
        Next
        Return t
    End Function

#Region "Archivio"
    Private Const TabSql As String = "CREATE TABLE terreno (IDponte INTEGER, x INTEGER, tipoTerr INTEGER, lambda DOUBLE, mu DOUBLE, area DOUBLE, perimetro DOUBLE, z DOUBLE, z1 DOUBLE)"

    Public Sub Apri(cnn As OleDbConnection, ID As Integer, x As Integer)
        Dim cmd As New OleDbCommand("SELECT * FROM terreno WHERE IDponte=@ID AND x=@x", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        cmd.Parameters.AddWithValue("@x", x)
        Leggi(cmd)
    End Sub

    Public Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand("SELECT * FROM terreno WHERE IDponte=@ID", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        Leggi(cmd)
    End Sub

    ''' <summary>
    ''' Legge la riga del ponte; senza tabella o senza riga il terreno resta com'è
    ''' </summary>
    Private Sub Leggi(cmd As IDbCommand)
        Try
            Using DR As IDataReader = cmd.ExecuteReader
                If Not DR.Read Then Exit Sub
                While Muri.Count < 2
                    Muri.Add(New ClsElemTerra)
                End While
                TipoTerr = CInt(ZenvozoClima.Campo(DR, "tipoTerr", TipoTerr))
                Terra.Lambda = ZenvozoClima.Campo(DR, "lambda", Terra.Lambda)
                Terra.Mu = ZenvozoClima.Campo(DR, "mu", Terra.Mu)
                Pavimento.Area = ZenvozoClima.Campo(DR, "area", 0)
                Muri(1).P = ZenvozoClima.Campo(DR, "perimetro", 0)
                Muri(0).Z = ZenvozoClima.Campo(DR, "z", 0)
                Muri(1).Z = ZenvozoClima.Campo(DR, "z1", 0)
            End Using
        Catch ex As Exception
            ' archivio senza la tabella terreno
        End Try
        CalcLs()
    End Sub

    Public Sub Salva(cnn As OleDbConnection, ID As Integer, x As Integer)
        Scrivi(New OleDbCommand("", cnn), ID, x)
    End Sub

    Public Sub Salva(cnn As SQLiteConnection, ID As Integer)
        Scrivi(New SQLiteCommand("", cnn), ID, 0)
    End Sub

    Private Sub Scrivi(cmd As IDbCommand, ID As Integer, x As Integer)
        ZenvozoIO.CreaTabelle(cmd, TabSql)
        ZenvozoIO.Inserisci(cmd, "terreno", {"IDponte", "x", "tipoTerr", "lambda", "mu", "area", "perimetro", "z", "z1"},
                            {ID, x, TipoTerr, Terra.Lambda, Terra.Mu, Pavimento.Area,
                             If(Muri.Count > 1, Muri(1).P, 0), If(Muri.Count > 0, Muri(0).Z, 0), If(Muri.Count > 1, Muri(1).Z, 0)})
    End Sub
#End Region
End Class

''' <summary>
''' Elenco delle pareti controterra di un terreno
''' </summary>
Public Class ClsMuriTerra
    Inherits List(Of ClsElemTerra)
    Private ReadOnly mTerra As ClsTerra

    Friend Sub New(terra As ClsTerra)
        mTerra = terra
    End Sub

    Public Shadows Sub Add(el As ClsElemTerra)
        el.Padre = mTerra
        MyBase.Add(el)
    End Sub
End Class

''' <summary>
''' Pavimento o parete controterra (UNI EN ISO 13370): strati presi dalla struttura (FromPar),
''' profondità Z, perimetro esposto P e area
''' </summary>
Public Class ClsElemTerra
    Friend Padre As ClsTerra
    ''' <summary>
    ''' Resistenza termica degli strati [m²K/W] e loro spessore [m]
    ''' </summary>
    Private mR, mSpess As Double

    Public Property Z As Double
    Public Property P As Double
    Public Property Area As Double

    Private ReadOnly Property Pavimento As Boolean
        Get
            Return Padre IsNot Nothing AndAlso Padre.Pavimento Is Me
        End Get
    End Property

    Private ReadOnly Property Lambda As Double
        Get
            Return If(Padre IsNot Nothing AndAlso Padre.Terra.Lambda > 0, Padre.Terra.Lambda, 2.0)
        End Get
    End Property

    ''' <summary>
    ''' Spessore equivalente: pavimento dt = w + λ (Rsi + Rf + Rse) con Rsi 0,17; parete
    ''' dw = λ (Rsi + Rw + Rse) con Rsi 0,13; Rse 0,04
    ''' </summary>
    Public ReadOnly Property D As Double
        Get
            If Pavimento Then Return mSpess + Lambda * (0.17 + mR + 0.04)
            Return Lambda * (0.13 + mR + 0.04)
        End Get
    End Property

    ''' <summary>
    ''' Trasmittanza verso il terreno: pavimento (anche di piano interrato alla profondità Z del
    ''' terreno) o parete controterra di altezza Z
    ''' </summary>
    Public ReadOnly Property Ub As Double
        Get
            Dim l As Double = Lambda
            If Pavimento Then
                Dim dz As Double = D + 0.5 * Padre.Z, bp As Double = Padre.B
                If dz < bp Then Return 2 * l / (Math.PI * bp + dz) * Math.Log(Math.PI * bp / dz + 1)
                Return l / (0.457 * bp + dz)
            End If
            If Z <= 0 Then Return 0
            Dim dw As Double = D
            Dim dt As Double = If(Padre IsNot Nothing, Math.Min(Padre.Pavimento.D, dw), dw)
            Return 2 * l / (Math.PI * Z) * (1 + 0.5 * dt / (dt + Z)) * Math.Log(Z / dw + 1)
        End Get
    End Property

    ''' <summary>
    ''' Prende resistenza e spessore dagli strati della struttura, escluso il terreno
    ''' </summary>
    Public Sub FromPar(par As ClsPareteIris)
        mR = 0 : mSpess = 0
        For Each m As ClsMateriale In par.materiali
            If m.Lambda > 0 Then
                mR += m.Spess / m.Lambda
            ElseIf m.cat <> "TRN" AndAlso m.Res > 0 Then
                mR += m.Res
            Else
                Continue For
            End If
            mSpess += m.Spess
        Next
    End Sub

    Friend Function Copia() As ClsElemTerra
        Return CType(MemberwiseClone(), ClsElemTerra)
    End Function
End Class

Imports System.Data.OleDb

''' <summary>
''' Clima esterno del progetto: provincia (Sigla), comune (ID), provincia di riferimento (SiglaRif) e
''' norma (IndNorma: 0 UNI 10349:1994, 1 UNI 10349:2016). Impostare Sigla o ID legge dall'archivio
''' climatico (ConnCli, DATI\clima.mdb) i dati del comune e i dati mensili Mesi(1..12).
''' </summary>
Public Class ClsClima
    ''' <summary>
    ''' Si alza dopo ogni lettura dei dati del comune o dei dati mensili
    ''' </summary>
    Public Shared Event Aggiornato As EventHandler

    Private mConnCli As OleDbConnection
    Private mID As Integer
    Private mSigla As String = ""
    Private mSiglaRif As String = ""
    Private mIndNorma As Integer
    ''' <summary>
    ''' Gradi giorno del DPR 412/93 e della UNI 10349-3:2016 (0 se non noti)
    ''' </summary>
    Private mGGdpr, mGGnorma As Double
    ''' <summary>
    ''' Fattori di ombreggiatura per mese (1..12), esposizione (0..8) e angolo (indice della fascia);
    ''' 1 dove l'archivio non ha il valore
    ''' </summary>
    Private mFhor(12, 8, 4), mFov(12, 8, 3), mFfin(12, 8, 3) As Double
    Private mFhorD(4), mFovD(3), mFfinD(3) As Double

    ''' <summary>
    ''' Dati mensili, indicizzati dal numero del mese 1..12 (0 non usato)
    ''' </summary>
    Public Mesi(12) As ClsClimaMese
    ''' <summary>
    ''' Frazione di tempo con schermatura mobile in uso, per esposizione (1..8) e mese (1..12)
    ''' </summary>
    Public mFshWith(8, 12) As Double

    Public Sub New()
        For m As Integer = 0 To 12
            Mesi(m) = New ClsClimaMese
        Next
        CaricaOmbre()
    End Sub

    ''' <summary>
    ''' Connessione all'archivio climatico; creata alla prima richiesta su DATI\clima.mdb
    ''' </summary>
    Public Property ConnCli As OleDbConnection
        Get
            If mConnCli Is Nothing Then
                mConnCli = New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, IO.Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "clima.mdb"), ZenvozoIO.psswd))
            End If
            Return mConnCli
        End Get
        Set(value As OleDbConnection)
            mConnCli = value
            CaricaOmbre()
        End Set
    End Property

#Region "Località"
    ''' <summary>
    ''' Sigla della provincia; impostarla legge il nome della provincia e ne fa la provincia di
    ''' riferimento
    ''' </summary>
    Public Property Sigla As String
        Get
            Return mSigla
        End Get
        Set(value As String)
            mSigla = If(value, "")
            If mSigla <> "" Then
                Dim dt As DataTable = Leggi("SELECT prov FROM prov WHERE sigla=@sigla", mSigla)
                If dt.Rows.Count > 0 Then Prov = dt.Rows(0)("prov").ToString
            End If
            SiglaRif = mSigla
        End Set
    End Property

    ''' <summary>
    ''' Provincia di cui si usano i dati mensili
    ''' </summary>
    Public Property SiglaRif As String
        Get
            Return mSiglaRif
        End Get
        Set(value As String)
            mSiglaRif = If(value, "")
            CaricaMesi()
        End Set
    End Property

    ''' <summary>
    ''' ID del comune; impostarlo legge i dati del comune
    ''' </summary>
    Public Property ID As Integer
        Get
            Return mID
        End Get
        Set(value As Integer)
            mID = value
            Dim dt As DataTable = Leggi("SELECT * FROM comuni WHERE ID=@ID", mID)
            If dt.Rows.Count = 0 Then Exit Property
            Dim r As DataRow = dt.Rows(0)
            Comune = r("comune").ToString
            Istat = r("istat").ToString
            CodCat = r("codCat").ToString
            Alt = Num(r("alt"))
            Lat = Num(r("lat"))
            Longitudine = Num(r("long"))
            FusoOrario = CInt(Num(r("fuso")))
            mGGdpr = Num(r("GG"))
            mGGnorma = Num(r("GGnorma"))
            Tprog = Num(r("Tprog"))
            Ims = Num(r("Ims"))
            VventM = Num(r("vento"))
            ' gradi, primi e secondi dal valore decimale, arrotondato al secondo
            Dim s As Integer = CInt(Math.Round(Lat * 3600))
            LatGr = s \ 3600 : LatMin = (s Mod 3600) \ 60 : LatSec = s Mod 60
            s = CInt(Math.Round(Longitudine * 3600))
            LongGr = s \ 3600 : LongMin = (s Mod 3600) \ 60 : LongSec = s Mod 60
            RaiseEvent Aggiornato(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property Comune As String = ""
    Public Property Prov As String = ""
    Public Property Istat As String = ""
    Public Property CodCat As String = ""
    Public Property Alt As Double
    Public Property FusoOrario As Integer = 1
    Public Property Lat As Double
    Public Property LatGr As Integer
    Public Property LatMin As Integer
    Public Property LatSec As Integer
    Public Property Longitudine As Double
    Public Property LongGr As Integer
    Public Property LongMin As Integer
    Public Property LongSec As Integer
#End Region

#Region "Dati stagionali"
    ''' <summary>
    ''' Norma dei dati mensili: 0 UNI 10349:1994, 1 UNI 10349:2016, negativo clima dell'utente
    ''' </summary>
    Public Property IndNorma As Integer
        Get
            Return mIndNorma
        End Get
        Set(value As Integer)
            mIndNorma = value
            CaricaMesi()
        End Set
    End Property

    ''' <summary>
    ''' Fonte dei gradi giorno: 0 DPR 412/93, 1 UNI 10349-3:2016
    ''' </summary>
    Public Property IndGG As Integer

    ''' <summary>
    ''' Gradi giorno della fonte scelta; senza valore UNI 10349-3 si usano quelli del DPR 412/93
    ''' </summary>
    Public ReadOnly Property GG As Double
        Get
            Return If(IndGG = 1 AndAlso mGGnorma > 0, mGGnorma, mGGdpr)
        End Get
    End Property

    ''' <summary>
    ''' Zona climatica dai gradi giorno (DPR 412/93 art. 2); "-" senza gradi giorno
    ''' </summary>
    Public ReadOnly Property ZC As String
        Get
            If GG <= 0 Then Return "-"
            Dim lim As Double() = {600, 900, 1400, 2100, 3000}
            Dim i As Integer = 0
            While i < lim.Length AndAlso GG > lim(i)
                i += 1
            End While
            Return Chr(65 + i)
        End Get
    End Property

    ''' <summary>
    ''' Giorni della stagione di riscaldamento della zona (DPR 412/93 art. 9); zona F senza limiti
    ''' </summary>
    Public ReadOnly Property Drisc As Integer
        Get
            Return Enumerable.Range(1, 365).Count(AddressOf InStagione)
        End Get
    End Property

    ''' <summary>
    ''' Temperatura esterna media della stagione di riscaldamento, pesata sui giorni
    ''' </summary>
    Public ReadOnly Property TmeRisc As Double
        Get
            Dim giorni = Enumerable.Range(1, 365).Where(AddressOf InStagione).ToList
            If giorni.Count = 0 Then Return 0
            Return giorni.Average(Function(g) Mesi(New Date(2001, 1, 1).AddDays(g - 1).Month).Te)
        End Get
    End Property

    ''' <summary>
    ''' Temperatura esterna media annuale, pesata sui giorni del mese
    ''' </summary>
    Public ReadOnly Property Tme As Double
        Get
            Return Enumerable.Range(1, 12).Sum(Function(m) Mesi(m).Te * Date.DaysInMonth(2001, m)) / 365
        End Get
    End Property

    ''' <summary>
    ''' Temperatura esterna invernale di progetto
    ''' </summary>
    Public Property Tprog As Double
    ''' <summary>
    ''' Irradianza media del mese di massima insolazione [W/m²]
    ''' </summary>
    Public Property Ims As Double
    ''' <summary>
    ''' Velocità media annuale del vento [m/s]
    ''' </summary>
    Public Property VventM As Double

    ''' <summary>
    ''' Vero se il giorno dell'anno (1..365) cade nella stagione di riscaldamento della zona
    ''' </summary>
    Private Function InStagione(giorno As Integer) As Boolean
        ' inizio e fine (mese, giorno) per le zone A..E
        Dim inizio As Integer() = {12, 1, 12, 1, 11, 15, 11, 1, 10, 15}
        Dim fine As Integer() = {3, 15, 3, 31, 3, 31, 4, 15, 4, 15}
        Dim z As Integer = Asc(ZC) - 65
        If z < 0 Then Return False
        If z > 4 Then Return True
        Dim gIni As Integer = New Date(2001, inizio(2 * z), inizio(2 * z + 1)).DayOfYear
        Dim gFin As Integer = New Date(2001, fine(2 * z), fine(2 * z + 1)).DayOfYear
        Return giorno >= gIni OrElse giorno <= gFin
    End Function
#End Region

#Region "Fattori di ombreggiatura"
    Public ReadOnly Property Fhor(mese As Integer, orient As Integer, ind As Integer) As Double
        Get
            Return mFhor(mese, orient, ind)
        End Get
    End Property
    Public ReadOnly Property Fov(mese As Integer, orient As Integer, ind As Integer) As Double
        Get
            Return mFov(mese, orient, ind)
        End Get
    End Property
    Public ReadOnly Property Ffin(mese As Integer, orient As Integer, ind As Integer) As Double
        Get
            Return mFfin(mese, orient, ind)
        End Get
    End Property
    ''' <summary>
    ''' Fattori indipendenti da mese ed esposizione, per fascia d'angolo
    ''' </summary>
    Public ReadOnly Property FhorD(ind As Integer) As Double
        Get
            Return mFhorD(ind)
        End Get
    End Property
    Public ReadOnly Property FovD(ind As Integer) As Double
        Get
            Return mFovD(ind)
        End Get
    End Property
    Public ReadOnly Property FfinD(ind As Integer) As Double
        Get
            Return mFfinD(ind)
        End Get
    End Property

    ''' <summary>
    ''' Legge i fattori di ombreggiatura (tabelle fattOmbra e fshWith: mese 0 per i fattori D);
    ''' senza archivio o senza valore il fattore resta 1
    ''' </summary>
    Private Sub CaricaOmbre()
        For m As Integer = 0 To 12
            For o As Integer = 0 To 8
                For i As Integer = 0 To 4
                    mFhor(m, o, i) = 1 : mFhorD(i) = 1
                    If i < 4 Then mFov(m, o, i) = 1 : mFfin(m, o, i) = 1 : mFovD(i) = 1 : mFfinD(i) = 1
                Next
                mFshWith(o, m) = 1
            Next
        Next
        Try
            For Each r As DataRow In Leggi("SELECT tipo, mese, orient, ind, f FROM fattOmbra").Rows
                Dim m As Integer = CInt(r("mese")), o As Integer = CInt(r("orient")), i As Integer = CInt(r("ind"))
                Dim f As Double = Num(r("f"))
                Select Case r("tipo").ToString
                    Case "hor" : If m = 0 Then mFhorD(i) = f Else mFhor(m, o, i) = f
                    Case "ov" : If m = 0 Then mFovD(i) = f Else mFov(m, o, i) = f
                    Case "fin" : If m = 0 Then mFfinD(i) = f Else mFfin(m, o, i) = f
                End Select
            Next
            For Each r As DataRow In Leggi("SELECT orient, mese, f FROM fshWith").Rows
                mFshWith(CInt(r("orient")), CInt(r("mese"))) = Num(r("f"))
            Next
        Catch ex As Exception
            ' archivio climatico non disponibile: fattori neutri
        End Try
    End Sub
#End Region

#Region "Archivio"
    ''' <summary>
    ''' Legge i dati mensili della provincia di riferimento per la norma scelta; il clima
    ''' dell'utente (IndNorma negativo) non viene riletto
    ''' </summary>
    Private Sub CaricaMesi()
        If mIndNorma < 0 Then Exit Sub
        For m As Integer = 0 To 12
            Mesi(m) = New ClsClimaMese
        Next
        Dim s As String = If(mSiglaRif <> "", mSiglaRif, mSigla)
        If s <> "" Then
            For Each r As DataRow In Leggi("SELECT mese, Te, press FROM mesi WHERE sigla=@sigla AND indNorma=@norma", s, mIndNorma).Rows
                Mesi(CInt(r("mese"))) = New ClsClimaMese With {.Te = Num(r("Te")), .Press = Num(r("press"))}
            Next
        End If
        RaiseEvent Aggiornato(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Esegue una lettura sull'archivio climatico; i parametri seguono l'ordine dei segnaposto
    ''' </summary>
    Private Function Leggi(sql As String, ParamArray valori As Object()) As DataTable
        Dim dt As New DataTable
        Using a As New OleDbDataAdapter(sql, ConnCli)
            For i As Integer = 0 To valori.Length - 1
                a.SelectCommand.Parameters.AddWithValue("@p" & i, valori(i))
            Next
            a.Fill(dt)
        End Using
        Return dt
    End Function

    Private Shared Function Num(v As Object) As Double
        Return If(IsDBNull(v) OrElse v Is Nothing, 0, CDbl(v))
    End Function

    ''' <summary>
    ''' Legge il clima dalla riga prog del progetto
    ''' </summary>
    Public Sub Apri(DR As IDataReader)
        mIndNorma = CInt(ZenvozoClima.Campo(DR, "indNorma", 0))
        IndGG = CInt(ZenvozoClima.Campo(DR, "indGG", 0))
        Sigla = DR("sigla").ToString
        SiglaRif = DR("siglaRif").ToString
        ID = CInt(ZenvozoClima.Campo(DR, "IDcom", 0))
        Alt = ZenvozoClima.Campo(DR, "alt", Alt)
    End Sub

    ''' <summary>
    ''' Salva nel progetto i dati mensili del clima dell'utente (tabella climaUte)
    ''' </summary>
    Public Sub SalvaUte(cnn As OleDbConnection)
        Dim cmd As New OleDbCommand("", cnn)
        ZenvozoIO.CreaTabelle(cmd, "CREATE TABLE climaUte (mese INTEGER, Te DOUBLE, press DOUBLE)")
        cmd.CommandText = "INSERT INTO climaUte (mese, Te, press) VALUES (@mese, @Te, @press)"
        For m As Integer = 1 To 12
            With cmd.Parameters
                .Clear()
                .AddWithValue("@mese", m)
                .AddWithValue("@Te", Mesi(m).Te)
                .AddWithValue("@press", Mesi(m).Press)
            End With
            cmd.ExecuteNonQuery()
        Next
    End Sub
#End Region
End Class

''' <summary>
''' Dati climatici esterni di un mese
''' </summary>
Public Class ClsClimaMese
    ''' <summary>
    ''' Temperatura media mensile [°C]
    ''' </summary>
    Public Property Te As Double
    ''' <summary>
    ''' Pressione parziale del vapore [Pa]
    ''' </summary>
    Public Property Press As Double
    ''' <summary>
    ''' Umidità relativa [%] da Te e Press
    ''' </summary>
    Public ReadOnly Property Urel As Double
        Get
            Return 100 * Press / ZenvozoUtil.PressSat(Te, 0)
        End Get
    End Property
End Class

''' <summary>
''' Temperatura di saturazione, inversa di ZenvozoUtil.PressSat (UNI EN ISO 13788, appendice E), e
''' lettura dei campi di una riga
''' </summary>
Friend Module ZenvozoClima
    ''' <summary>
    ''' Temperatura [°C] alla quale p [Pa] è la pressione di saturazione (temperatura di rugiada)
    ''' </summary>
    Public Function TempSat(p As Double) As Double
        Dim l As Double = Math.Log(p / 610.5)
        If p >= 610.5 Then Return 237.3 * l / (17.269 - l)
        Return 265.5 * l / (21.875 - l)
    End Function

    ''' <summary>
    ''' Valore numerico della colonna, o predef se la riga non la contiene o è nulla
    ''' </summary>
    Public Function Campo(DR As IDataRecord, nome As String, predef As Double) As Double
        For i As Integer = 0 To DR.FieldCount - 1
            If String.Equals(DR.GetName(i), nome, StringComparison.OrdinalIgnoreCase) Then
                Return If(DR.IsDBNull(i), predef, Convert.ToDouble(DR.GetValue(i)))
            End If
        Next
        Return predef
    End Function
End Module

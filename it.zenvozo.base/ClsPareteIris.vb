Imports MigraDocCore.DocumentObjectModel

''' <summary>
''' Struttura a strati: elenco ordinato dei materiali che la compongono
''' </summary>
Public Class ClsPareteBase
    Inherits ClsInvolucro

    ''' <summary>
    ''' Strati della struttura, nell'ordine in cui si susseguono
    ''' </summary>
    Public materiali As New List(Of ClsMateriale)
End Class

''' <summary>
''' Struttura a strati con orientamento e trasmittanza termica
''' </summary>
Public Class ClsPareteTermica
    Inherits ClsPareteBase

    Protected mU As Double
    ''' <summary>
    ''' Orientamento: 0 o meno struttura verticale (-1 con gli strati in ordine inverso), più di 0
    ''' struttura orizzontale
    ''' </summary>
    Public Property Orient As Integer
    ''' <summary>
    ''' Trasmittanza termica [W/m²K]
    ''' </summary>
    Public Overridable Property U As Double
        Get
            Return mU
        End Get
        Set(value As Double)
            mU = value
        End Set
    End Property
End Class

''' <summary>
''' Struttura opaca: strati, resistenze superficiali, trasmittanza secondo la UNI EN ISO 6946,
''' lunghezza nel modello dei ponti termici, relazione e salvataggio nelle tabelle pareti e paretiMat
''' (dell'archivio del progetto o dell'archivio utente).
''' </summary>
Public Class ClsPareteIris
    Inherits ClsPareteTermica

    Protected mArea As Double
    Protected mRse As Double = 0.04
    Protected mRsi As Double = 0.13
    ''' <summary>
    ''' Resistenza termica totale RT = 1/U [m²K/W]
    ''' </summary>
    Protected mRes As Double
    Private mSpess As Double
    Private mLungh As Double = 1

    ''' <summary>
    ''' Resistenza superficiale esterna [m²K/W]
    ''' </summary>
    Public Overridable Property Rse As Double
        Get
            Return mRse
        End Get
        Set(value As Double)
            mRse = value
        End Set
    End Property
    ''' <summary>
    ''' Resistenza superficiale interna [m²K/W]
    ''' </summary>
    Public Overridable Property Rsi As Double
        Get
            Return mRsi
        End Get
        Set(value As Double)
            mRsi = value
        End Set
    End Property
    ''' <summary>
    ''' Spessore totale [m], calcolato da CalcTot
    ''' </summary>
    Public Overridable Property Spess As Double
        Get
            Return mSpess
        End Get
        Set(value As Double)
            mSpess = value
        End Set
    End Property
    Public Property Area As Double
        Get
            Return mArea
        End Get
        Set(value As Double)
            mArea = value
        End Set
    End Property
    ''' <summary>
    ''' Lunghezza della struttura nel modello del ponte termico [m]; 0 se la struttura non c'è
    ''' </summary>
    Public Property Lungh As Double
        Get
            Return mLungh
        End Get
        Set(value As Double)
            mLungh = value
        End Set
    End Property

    Protected Sub NotifyPropertyChanged(name As String)
        OnPropertyChanged(name)
    End Sub

    ''' <summary>
    ''' Copia con strati propri
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim copia As ClsPareteIris = CType(MyBase.CreaCopia(), ClsPareteIris)
        copia.materiali = materiali.Select(Function(m) m.Clone).ToList
        Return copia
    End Function
    Public Function Clone() As ClsPareteIris
        Return CType(CreaCopia(), ClsPareteIris)
    End Function
    ''' <summary>
    ''' Copia che conserva solo gli spessori degli strati (materiali vuoti), senza lunghezza
    ''' </summary>
    Public Function CloneSpess() As ClsPareteIris
        Dim copia As ClsPareteIris = Clone()
        copia.materiali.ForEach(Sub(m) m.Annulla())
        copia.mLungh = 0
        Return copia
    End Function

#Region "Calcolo"
    ''' <summary>
    ''' Spessore degli strati: ind = 0 tutti, ind = 1 solo quelli di materiale (Lambda &gt; 0). Con
    ''' ind = 1 zero indica un lato senza materiale, cioè discontinuo.
    ''' </summary>
    Public Function SpessMat(Optional ind As Integer = 0) As Double
        Return materiali.Where(Function(m) ind = 0 OrElse m.Lambda > 0).Sum(Function(m) m.Spess)
    End Function

    ''' <summary>
    ''' Resistenza di uno strato: s / lambda, o la resistenza data per uno strato senza conduttività
    ''' </summary>
    Private Shared Function RStrato(m As ClsMateriale) As Double
        If m.Lambda > 0 Then Return m.Spess / m.Lambda
        Return m.Res
    End Function
    ''' <summary>
    ''' Totali della struttura: spessore, resistenza termica totale RT = Rsi + Σ s/λ + Rse (UNI EN
    ''' ISO 6946) e trasmittanza U = 1 / RT. Esempio: Rsi 0,13, 0,3 m a 0,5 W/mK e Rse 0,04 danno
    ''' U = 1/0,77.
    ''' </summary>
    Public Sub CalcTot()
        mSpess = materiali.Sum(Function(m) m.Spess)
        mRes = mRsi + materiali.Sum(Function(m) RStrato(m)) + mRse
        mU = If(mRes > 0, 1 / mRes, 0)
    End Sub
    Public Sub CalcU()
        CalcTot()
    End Sub
    ''' <summary>
    ''' Una struttura presente si estende per almeno 1 m e per tre volte il suo spessore (UNI EN ISO
    ''' 10211, piani di taglio); una struttura senza lunghezza resta tale.
    ''' </summary>
    Public Sub CalcLungh()
        If mLungh > 0 Then mLungh = Math.Max(1, 3 * SpessMat())
    End Sub
#End Region

#Region "Relazione"
    ''' <summary>
    ''' Scrive la stratigrafia: per ogni strato spessore, conduttività e resistenza, poi le resistenze
    ''' superficiali, la resistenza totale e la trasmittanza
    ''' </summary>
    Public Sub ScriviPar(ByRef sec As Section)
        CalcU()
        Dim t As Tables.Table = sec.AddTable
        t.Borders.Width = 1
        t.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        t.AddColumn("1cm").Format.Alignment = ParagraphAlignment.Center
        t.AddColumn("8cm").Format.Alignment = ParagraphAlignment.Left
        For Each w In {"2.5cm", "2.5cm", "3cm"}
            t.AddColumn(w).Format.Alignment = ParagraphAlignment.Right
        Next
        Dim r As Tables.Row = t.AddRow
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Format.Alignment = ParagraphAlignment.Center
        r(1).AddParagraph("Materiale")
        r(2).AddParagraph($"s{vbCrLf}[m]")
        With r(3).AddParagraph
            .AddFormattedText("l", "sym")
            .AddText($"{vbCrLf}[W/mK]")
        End With
        r(4).AddParagraph($"R{vbCrLf}[m²K/W]")
        Dim riga = Sub(descr As String, res As Double)
                       r = t.AddRow
                       r(1).AddParagraph(descr)
                       r(4).AddParagraph(res.ToString("0.000"))
                   End Sub
        riga("Resistenza superficiale interna", mRsi)
        Dim n As Integer = 0
        For Each m As ClsMateriale In materiali
            n += 1
            riga(m.Descr, RStrato(m))
            r(0).Shading.Color = New MigraDocCore.DocumentObjectModel.Color(m.Colore.A, m.Colore.R, m.Colore.G, m.Colore.B)
            r(0).AddParagraph(n.ToString)
            r(2).AddParagraph(m.Spess.ToString("0.000"))
            r(3).AddParagraph(If(m.Lambda > 0, m.Lambda.ToString("0.000"), "-"))
        Next
        riga("Resistenza superficiale esterna", mRse)
        riga("Resistenza totale", mRes)
        r.Format.Font.Bold = True
        r(2).AddParagraph(mSpess.ToString("0.000"))
        sec.AddParagraph()
        With sec.AddParagraph("Trasmittanza termica U = ")
            .AddFormattedText($"{mU:0.000} W/m²K", TextFormat.Bold)
        End With
    End Sub
#End Region

#Region "Apri - Salva"
    ''' <summary>
    ''' Apre la struttura ID della zona x dalle tabelle tabPar (la struttura) e tabMat (gli strati,
    ''' per n crescente); con s non vuota la struttura è cercata per descrizione invece che per ID
    ''' </summary>
    Public Overloads Sub Apri(cnn As OleDbConnection, tabPar As String, tabMat As String, ID As Integer, x As Integer, s As String)
        ApriDb(cnn, tabPar, tabMat, ID, x, s)
    End Sub
    ''' <summary>
    ''' Salva la struttura con ID nella zona x nelle tabelle tabPar e tabMat
    ''' </summary>
    Public Overloads Sub Salva(cnn As OleDbConnection, tabPar As String, tabMat As String, ID As Integer, x As Integer)
        SalvaDb(cnn, tabPar, tabMat, ID, x)
    End Sub
    Public Overrides Sub Apri(cnn As OleDbConnection, ID As Integer)
        ApriDb(cnn, "pareti", "paretiMat", ID, 0, "")
    End Sub
    Public Overrides Sub Apri(cnn As SQLiteConnection, ID As Integer)
        ApriDb(cnn, "pareti", "paretiMat", ID, 0, "")
    End Sub
    Public Overrides Sub Salva(cnn As SQLiteConnection, ID As Integer)
        SalvaDb(cnn, "pareti", "paretiMat", ID, 0)
    End Sub
    ''' <summary>
    ''' Salva nell'archivio utente, sovrascrivendo dopo conferma la struttura con la stessa descrizione
    ''' </summary>
    Public Overrides Sub Salva(cnn As SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        SalvaArchivio(cnn, "pareti", bSalva)
    End Sub
    Public Overrides Sub Elimina(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand("DELETE FROM pareti WHERE ID=@ID", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        cmd.ExecuteNonQuery()
        cmd.CommandText = "DELETE FROM paretiMat WHERE ID=@ID"
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Tabelle delle strutture e dei loro strati; IDzona è la zona dell'edificio (0 senza zone)
    ''' </summary>
    Public Shared ReadOnly TabellePareti As String() = {
        "CREATE TABLE pareti (ID INTEGER, IDzona INTEGER DEFAULT 0, descr TEXT, orient INTEGER DEFAULT 0, Rse DOUBLE DEFAULT 0.04, Rsi DOUBLE DEFAULT 0.13, U DOUBLE DEFAULT 0, spess DOUBLE DEFAULT 0, area DOUBLE DEFAULT 0)",
        "CREATE TABLE paretiMat (ID INTEGER, IDzona INTEGER DEFAULT 0, n INTEGER, cat TEXT, descr TEXT, lambda DOUBLE DEFAULT 0, mu DOUBLE DEFAULT 0, rho DOUBLE DEFAULT 0, c DOUBLE DEFAULT 0, spess DOUBLE DEFAULT 0, res DOUBLE DEFAULT 0, colR INTEGER DEFAULT 255, colG INTEGER DEFAULT 255, colB INTEGER DEFAULT 255)"}
    ''' <summary>
    ''' Crea le tabelle pareti e paretiMat; una tabella già presente resta com'è
    ''' </summary>
    Public Overrides Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
        ZenvozoIO.CreaTabelle(cnn.CreateCommand, TabellePareti)
    End Sub

    Private Sub ApriDb(cnn As IDbConnection, tabPar As String, tabMat As String, ID As Integer, x As Integer, s As String)
        Dim cmd As IDbCommand = cnn.CreateCommand
        If s = "" Then
            cmd.CommandText = $"SELECT * FROM {tabPar} WHERE ID=@ID AND IDzona=@IDzona"
            ZenvozoIO.AggiungiPar(cmd, "@ID", ID)
        Else
            cmd.CommandText = $"SELECT * FROM {tabPar} WHERE descr=@descr AND IDzona=@IDzona"
            ZenvozoIO.AggiungiPar(cmd, "@descr", s)
        End If
        ZenvozoIO.AggiungiPar(cmd, "@IDzona", x)
        Using dr = cmd.ExecuteReader
            If Not dr.Read Then Exit Sub
            ID = CInt(dr("ID"))
            Descr = dr("descr").ToString
            Orient = CInt(dr("orient"))
            mRse = CDbl(dr("Rse")) : mRsi = CDbl(dr("Rsi")) : mArea = CDbl(dr("area"))
        End Using
        cmd.Parameters.Clear()
        cmd.CommandText = $"SELECT * FROM {tabMat} WHERE ID=@ID AND IDzona=@IDzona ORDER BY n"
        ZenvozoIO.AggiungiPar(cmd, "@ID", ID) : ZenvozoIO.AggiungiPar(cmd, "@IDzona", x)
        materiali.Clear()
        Using dr = cmd.ExecuteReader
            While dr.Read
                Dim m As New ClsMateriale
                m.Leggi(dr)
                materiali.Add(m)
            End While
        End Using
        CalcU()
    End Sub
    Private Sub SalvaDb(cnn As IDbConnection, tabPar As String, tabMat As String, ID As Integer, x As Integer)
        CalcU()
        Dim cmd As IDbCommand = cnn.CreateCommand
        ZenvozoIO.Inserisci(cmd, tabPar, {"ID", "IDzona", "descr", "orient", "Rse", "Rsi", "U", "spess", "area"},
                            {ID, x, Descr, Orient, mRse, mRsi, mU, mSpess, mArea})
        For n As Integer = 1 To materiali.Count
            Dim m As ClsMateriale = materiali(n - 1)
            ZenvozoIO.Inserisci(cmd, tabMat, {"ID", "IDzona", "n", "cat", "descr", "lambda", "mu", "rho", "c", "spess", "res", "colR", "colG", "colB"},
                                {ID, x, n, m.cat, m.Descr, m.Lambda, m.Mu, m.Rho, m.C, m.Spess, m.Res, m.Colore.R, m.Colore.G, m.Colore.B})
        Next
    End Sub
#End Region

#Region "Importazione"
    ''' <summary>
    ''' Carica nella griglia le strutture della tabella pareti di un archivio; la griglia deve avere
    ''' almeno cinque colonne
    ''' </summary>
    Public Overrides Sub LoadDgv(cmd As IDbCommand, ByRef grdImp As DataGridView)
        Dim dt As New DataTable
        cmd.CommandText = "SELECT * FROM pareti ORDER BY ID"
        dt.Load(cmd.ExecuteReader)
        dt.Columns.Add(New DataColumn("chk", GetType(Boolean)) With {.DefaultValue = False})
        grdImp.AutoGenerateColumns = False
        Dim campi As String() = {"chk", "descr", "", "U", "spess"}
        For i As Integer = 0 To 4
            grdImp.Columns(i).DataPropertyName = campi(i)
            grdImp.Columns(i).Visible = campi(i) <> ""
        Next
        grdImp.Columns(3).HeaderCell.Value = "U [W/m²K]"
        grdImp.Columns(4).HeaderCell.Value = "s [m]"
        grdImp.Columns(3).DefaultCellStyle.Format = "F3"
        grdImp.Columns(4).DefaultCellStyle.Format = "F3"
        grdImp.DataSource = dt
        ' Importa apre le strutture dalla stessa connessione
        grdImp.Tag = cmd.Connection
    End Sub
    Public Overrides Function Importa(ByRef grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Dim lst As New List(Of ClsInvolucro)
        For Each dr As DataRow In CType(grdImp.DataSource, DataTable).Rows
            If Not CBool(dr("chk")) Then Continue For
            Dim par As New ClsPareteIris
            If TypeOf grdImp.Tag Is OleDbConnection Then
                par.Apri(CType(grdImp.Tag, OleDbConnection), CInt(dr("ID")))
            Else
                par.Apri(CType(grdImp.Tag, SQLiteConnection), CInt(dr("ID")))
            End If
            lst.Add(par)
        Next
        Return lst
    End Function
#End Region
End Class

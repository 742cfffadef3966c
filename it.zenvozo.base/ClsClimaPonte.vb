Imports System.Data.OleDb

''' <summary>
''' Condizioni al contorno di un ponte termico: i quattro ambienti (Bint: 2 riscaldato, 1 non
''' riscaldato, 0 esterno, -2 terreno, -1 assente) con temperatura, umidità relativa (frazione) e
''' btr, il mese di calcolo (IndMese 1..12, 13 condizioni di progetto) e l'aria esterna.
''' Salvate nella tabella condContorno, una riga per ponte.
''' </summary>
Public Class ClsClimaPonte
    ''' <summary>
    ''' Di partenza: ambiente 0 esterno, 1 riscaldato, 2 e 3 assenti (ogni tipo di ponte cambia i suoi)
    ''' </summary>
    Public Bint As Integer() = {0, 2, -1, -1}
    Public Temper As Double() = {20, 20, 20, 20}
    Public UR As Double() = {0.65, 0.65, 0.65, 0.65}
    Public Btr As Double() = {0.5, 0.5, 0.5, 0.5}
    ''' <summary>
    ''' Posizione (da 1) del tipo di ambiente non riscaldato scelto nell'elenco; 0 nessuno
    ''' </summary>
    Public BambNrisc As Integer() = {0, 0, 0, 0}
    Public Property IndMese As Integer
    Public Property Test As Double
    Public Property UrEst As Double
    ''' <summary>
    ''' Temperatura superficiale minima per evitare la muffa (o CasaClima senza VMC)
    ''' </summary>
    Public Property TemperSupMin80 As Double
    ''' <summary>
    ''' Temperatura superficiale minima per evitare la condensa (o CasaClima con VMC)
    ''' </summary>
    Public Property TemperSupMin100 As Double
    ''' <summary>
    ''' 1 se le condizioni sono quelle di progetto del mese critico
    ''' </summary>
    Public Property Bdefault As Byte = 1
    Public Property Bcc As Byte

    Private Shared ReadOnly Colonne As String() = {"bInt", "temper", "UR", "btr", "bAmbNrisc"}

    Public Sub New()
        If ZenvozoIO.Prog IsNot Nothing AndAlso ZenvozoIO.Prog.CondInt IsNot Nothing Then Bcc = ZenvozoIO.Prog.CondInt.Bcc
    End Sub

    ''' <summary>
    ''' Pressione del vapore dell'ambiente i [Pa]
    ''' </summary>
    Public ReadOnly Property Press(i As Integer) As Double
        Get
            Return UR(i) * ZenvozoUtil.PressSat(Temper(i), 0)
        End Get
    End Property

    ''' <summary>
    ''' Temperature superficiali minime dalle condizioni dell'ambiente i: rugiada di p/0,8 (muffa) e
    ''' di p (condensa); con CasaClima 17,0 °C e 12,6 °C
    ''' </summary>
    Public Sub CalcTsiMin(i As Integer)
        If Bcc >= 1 Then
            TemperSupMin80 = 17.0
            TemperSupMin100 = 12.6
        Else
            TemperSupMin80 = ZenvozoClima.TempSat(Press(i) / 0.8)
            TemperSupMin100 = ZenvozoClima.TempSat(Press(i))
        End If
    End Sub

    ''' <summary>
    ''' Ambiente non riscaldato i: θ = θi (1 - btr) + θe btr; umidità media fra interna ed esterna
    ''' </summary>
    Public Sub TempNrisc(i As Integer)
        Dim ti As Double = 20, ui As Double = 0.65
        If IndMese >= 1 AndAlso IndMese <= 12 Then
            ti = ZenvozoIO.Prog.CondInt.Ti(IndMese)
            ui = ZenvozoIO.Prog.CondInt.URi(IndMese)
        End If
        Temper(i) = ti * (1 - Btr(i)) + Test * Btr(i)
        UR(i) = (ui + UrEst) / 2
    End Sub

    Public Function Clone() As ClsClimaPonte
        Dim c As ClsClimaPonte = CType(MemberwiseClone(), ClsClimaPonte)
        c.Bint = CType(Bint.Clone, Integer())
        c.Temper = CType(Temper.Clone, Double())
        c.UR = CType(UR.Clone, Double())
        c.Btr = CType(Btr.Clone, Double())
        c.BambNrisc = CType(BambNrisc.Clone, Integer())
        Return c
    End Function

#Region "Archivio"
    ''' <summary>
    ''' Legge le condizioni da una riga che ne contiene le colonne (condContorno, o ponti degli
    ''' archivi precedenti); le colonne mancanti lasciano i valori attuali
    ''' </summary>
    Public Sub Apri(DR As IDataReader)
        IndMese = CInt(ZenvozoClima.Campo(DR, "indMese", IndMese))
        Bdefault = CByte(ZenvozoClima.Campo(DR, "bCliDefault", Bdefault))
        Test = ZenvozoClima.Campo(DR, "Test", Test)
        UrEst = ZenvozoClima.Campo(DR, "URest", UrEst)
        For i As Integer = 0 To 3
            Bint(i) = CInt(ZenvozoClima.Campo(DR, "bInt" & i, Bint(i)))
            Temper(i) = ZenvozoClima.Campo(DR, "temper" & i, Temper(i))
            UR(i) = ZenvozoClima.Campo(DR, "UR" & i, UR(i))
            Btr(i) = ZenvozoClima.Campo(DR, "btr" & i, Btr(i))
            BambNrisc(i) = CInt(ZenvozoClima.Campo(DR, "bAmbNrisc" & i, BambNrisc(i)))
        Next
    End Sub

    ''' <summary>
    ''' Archivio SQLite nel formato precedente: condizioni nella riga del ponte
    ''' </summary>
    Public Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Leggi(New SQLiteCommand("SELECT * FROM ponti WHERE ID=@ID", cnn), ID)
    End Sub

    Public Sub ApriCondCont(cnn As SQLiteConnection, ID As Integer)
        Leggi(New SQLiteCommand("SELECT * FROM condContorno WHERE ID=@ID", cnn), ID)
    End Sub

    Public Sub ApriCondCont(cnn As OleDbConnection, ID As Integer)
        Leggi(New OleDbCommand("SELECT * FROM condContorno WHERE ID=@ID", cnn), ID)
    End Sub

    ''' <summary>
    ''' Legge la prima riga del comando; senza tabella o senza riga i valori restano
    ''' </summary>
    Private Sub Leggi(cmd As IDbCommand, ID As Integer)
        ZenvozoIO.AggiungiPar(cmd, "@ID", ID)
        Try
            Using DR As IDataReader = cmd.ExecuteReader
                If DR.Read Then Apri(DR)
            End Using
        Catch ex As Exception
            ' archivio senza la tabella: restano i valori attuali
        End Try
    End Sub

    Public Sub Salva(cnn As OleDbConnection, ID As Integer)
        Scrivi(New OleDbCommand("", cnn), ID)
    End Sub

    Public Sub Salva(cnn As SQLiteConnection, ID As Integer)
        Scrivi(New SQLiteCommand("", cnn), ID)
    End Sub

    ''' <summary>
    ''' Crea la tabella condContorno se manca e vi scrive la riga del ponte ID
    ''' </summary>
    Private Sub Scrivi(cmd As IDbCommand, ID As Integer)
        Dim amb = Enumerable.Range(0, 4)
        ZenvozoIO.CreaTabelle(cmd, "CREATE TABLE condContorno (ID INTEGER, indMese INTEGER, bCliDefault TINYINT, Test DOUBLE, URest DOUBLE, " &
            String.Join(", ", Colonne.SelectMany(Function(c) amb.Select(Function(i) c & i & If(c = "bInt" OrElse c = "bAmbNrisc", " INTEGER", " DOUBLE")))) & ")")
        Dim nomi As New List(Of String) From {"ID", "indMese", "bCliDefault", "Test", "URest"}
        nomi.AddRange(Colonne.SelectMany(Function(c) amb.Select(Function(i) c & i)))
        Dim valori As New List(Of Object) From {ID, IndMese, Bdefault, Test, UrEst}
        For Each a As Array In {Bint, Temper, UR, Btr, BambNrisc}
            valori.AddRange(a.Cast(Of Object))
        Next
        ZenvozoIO.Inserisci(cmd, "condContorno", nomi, valori)
    End Sub
#End Region
End Class

''' <summary>
''' Materiale di uno strato o di una cella: conduttività, resistenza al vapore, spessore, colore e
''' suddivisione della griglia di calcolo. Per le intercapedini d'aria non ventilate (cat "INA") la
''' resistenza e la conduttività equivalente sono calcolate secondo la UNI EN ISO 6946.
''' </summary>
Public Class ClsMateriale
    Private mSpess As Double
    Private mLambda As Double
    Private mRes As Double
    Private mB As Double
    Private mEpsEst As Double = 0.9
    Private mEpsInt As Double = 0.9
    Private mOrient As Integer

    ''' <summary>
    ''' ID del materiale nell'archivio da cui è stato letto
    ''' </summary>
    Public Property ID As Integer
    Public Property Descr As String = ""
    ''' <summary>
    ''' Categoria del materiale (es. "INA" intercapedine non ventilata, "SER" serramento, "TRN" terreno)
    ''' </summary>
    Public Property cat As String = ""
    Public Property azienda As String = ""
    ''' <summary>
    ''' 1 se il materiale viene dall'archivio utente
    ''' </summary>
    Public Property bUte As Byte
    ''' <summary>
    ''' Fattore di resistenza al vapore [-]
    ''' </summary>
    Public Property Mu As Double
    ''' <summary>
    ''' Massa volumica [kg/m³]
    ''' </summary>
    Public Property Rho As Double
    ''' <summary>
    ''' Calore specifico [J/kgK]
    ''' </summary>
    Public Property C As Double
    Public Property Colore As Color = Color.White
    ''' <summary>
    ''' Numero di intervalli della griglia nello strato, in orizzontale e in verticale
    ''' </summary>
    Public Property nX As Integer
    Public Property nY As Integer
    Public Property deltaX As Double
    Public Property deltaY As Double

    ''' <summary>
    ''' Spessore [m]. Per un'intercapedine già calcolata la resistenza segue lo spessore.
    ''' </summary>
    Public Property Spess As Double
        Get
            Return mSpess
        End Get
        Set(value As Double)
            mSpess = value
            If mRes > 0 Then CalcINA()
        End Set
    End Property
    ''' <summary>
    ''' Conduttività [W/mK]; zero indica uno strato vuoto, un valore negativo il codice dell'ambiente
    ''' che lo occupa
    ''' </summary>
    Public Property Lambda As Double
        Get
            Return mLambda
        End Get
        Set(value As Double)
            mLambda = value
        End Set
    End Property
    ''' <summary>
    ''' Resistenza termica dello strato [m²K/W], per i materiali dati per resistenza e le intercapedini
    ''' </summary>
    Public Property Res As Double
        Get
            Return mRes
        End Get
        Set(value As Double)
            mRes = value
        End Set
    End Property
    ''' <summary>
    ''' Larghezza dell'intercapedine [m]; 0 per un'intercapedine estesa
    ''' </summary>
    Public Property B As Double
        Get
            Return mB
        End Get
        Set(value As Double)
            mB = value
            CalcINA()
        End Set
    End Property
    ''' <summary>
    ''' Emissività delle due facce dell'intercapedine
    ''' </summary>
    Public Property EpsEst As Double
        Get
            Return mEpsEst
        End Get
        Set(value As Double)
            mEpsEst = value
            CalcINA()
        End Set
    End Property
    Public Property EpsInt As Double
        Get
            Return mEpsInt
        End Get
        Set(value As Double)
            mEpsInt = value
            CalcINA()
        End Set
    End Property
    ''' <summary>
    ''' Direzione del flusso nell'intercapedine: 1 orizzontale, 0 ascendente, -1 discendente
    ''' </summary>
    Public Property Orient As Integer
        Get
            Return mOrient
        End Get
        Set(value As Integer)
            mOrient = value
            CalcINA()
        End Set
    End Property

    ''' <summary>
    ''' Intercapedine d'aria non ventilata (UNI EN ISO 6946, appendice D): R = 1 / (ha + hr), con ha =
    ''' max(1,25; 0,025/d) per flusso orizzontale, max(1,95; 0,025/d) ascendente, max(0,12 d^-0,44;
    ''' 0,025/d) discendente, e hr = hr0 E con hr0 = 5,1 W/m²K (10 °C); con larghezza B > 0 vale la
    ''' formula delle piccole cavità. Lambda diventa la conduttività equivalente d/R. Per spessore o
    ''' emissività nulli la resistenza è zero.
    ''' </summary>
    Private Sub CalcINA()
        If cat <> "INA" Then Exit Sub
        mRes = 0 : mLambda = 0
        Dim d As Double = mSpess
        If d <= 0 OrElse mEpsEst <= 0 OrElse mEpsInt <= 0 Then Exit Sub
        Dim ha As Double
        Select Case mOrient
            Case 1 : ha = Math.Max(1.25, 0.025 / d)
            Case 0 : ha = Math.Max(1.95, 0.025 / d)
            Case Else : ha = Math.Max(0.12 * d ^ -0.44, 0.025 / d)
        End Select
        Dim hr As Double
        If mB > 0 Then
            hr = 5.1 / (1 / mEpsEst + 1 / mEpsInt - 2 + 2 / (1 + Math.Sqrt(1 + (d / mB) ^ 2) - d / mB))
        Else
            hr = 5.1 / (1 / mEpsEst + 1 / mEpsInt - 1)
        End If
        mRes = 1 / (ha + hr)
        mLambda = d / mRes
    End Sub

    Public Function Clone() As ClsMateriale
        Return CType(MemberwiseClone(), ClsMateriale)
    End Function

    ''' <summary>
    ''' Svuota il materiale: resta solo la geometria (spessore e suddivisione della griglia)
    ''' </summary>
    Public Sub Annulla()
        ID = 0 : Descr = "" : cat = "" : azienda = "" : bUte = 0
        mLambda = 0 : mRes = 0 : Mu = 0 : Rho = 0 : C = 0
        mB = 0 : mEpsEst = 0.9 : mEpsInt = 0.9 : mOrient = 0
        Colore = Color.White
    End Sub

    ''' <summary>
    ''' Apre il materiale ID dalla tabella dell'archivio utente; x1 e x2 sono gli intervalli della
    ''' griglia (nX, nY)
    ''' </summary>
    Public Sub Apri(cnn As SQLiteConnection, tabella As String, ID As Integer, x1 As Integer, x2 As Integer)
        Dim cmd As New SQLiteCommand($"SELECT * FROM {tabella} WHERE ID=@ID", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        Apri(cmd, ID, x1, x2)
    End Sub
    ''' <summary>
    ''' Apre il materiale ID dalla tabella dell'archivio del programma, per fonte del dato (norma) e
    ''' categoria; x1 e x2 sono gli intervalli della griglia (nX, nY)
    ''' </summary>
    Public Sub Apri(cnn As OleDbConnection, tabella As String, ID As Integer, x1 As Integer, x2 As Integer, provDato As String, catMat As String)
        Dim cmd As New OleDbCommand($"SELECT * FROM {tabella} WHERE ID=? AND norma=? AND cat=?", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        cmd.Parameters.AddWithValue("@norma", provDato)
        cmd.Parameters.AddWithValue("@cat", catMat)
        Apri(cmd, ID, x1, x2)
    End Sub
    Private Sub Apri(cmd As IDbCommand, ID As Integer, x1 As Integer, x2 As Integer)
        Using dr = cmd.ExecuteReader
            If dr.Read Then Leggi(dr) : Me.ID = ID
        End Using
        nX = x1 : nY = x2
    End Sub

    ''' <summary>
    ''' Legge il materiale dalle colonne presenti nella riga: descr, cat, azienda, spess, res, lambda,
    ''' mu, rho, c, colR, colG, colB. Senza conduttività, per un materiale dato per resistenza vale
    ''' lambda = spess / res. Un colore assente, nero o bianco lascia il colore della categoria.
    ''' </summary>
    Friend Sub Leggi(dr As IDataReader)
        Dim num = Function(nome As String) ZenvozoClima.Campo(dr, nome, 0)
        Descr = dr("descr").ToString
        cat = dr("cat").ToString
        If Enumerable.Range(0, dr.FieldCount).Any(Function(i) dr.GetName(i) = "azienda") Then azienda = dr("azienda").ToString
        mSpess = num("spess") : mRes = num("res") : mLambda = num("lambda")
        If mLambda = 0 AndAlso mRes > 0 Then mLambda = mSpess / mRes
        Mu = num("mu") : Rho = num("rho") : C = num("c")
        Dim r As Integer = CInt(num("colR")), g As Integer = CInt(num("colG")), b As Integer = CInt(num("colB"))
        If r + g + b = 0 OrElse r + g + b = 3 * 255 Then
            Colore = ZenvozoGraf.Colore(cat)
        Else
            Colore = Color.FromArgb(r, g, b)
        End If
    End Sub
End Class

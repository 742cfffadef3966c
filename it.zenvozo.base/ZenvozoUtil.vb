''' <summary>
''' Funzioni di uso comune: numeri dal testo, testo per le istruzioni SQL, mesi, pressione di
''' saturazione, filtri dei tasti
''' </summary>
Public Module ZenvozoUtil

    Private ReadOnly mMesi As String() = {"gennaio", "febbraio", "marzo", "aprile", "maggio", "giugno",
        "luglio", "agosto", "settembre", "ottobre", "novembre", "dicembre"}
    Private ReadOnly mGiorni As Integer() = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}

    ''' <summary>
    ''' Interpolazione lineare: valore in x della retta per (x1, y1) e (x2, y2)
    ''' </summary>
    Public Function Interp(x As Double, x1 As Double, x2 As Double, y1 As Double, y2 As Double) As Double
        Return y1 + (x - x1) * (y2 - y1) / (x2 - x1)
    End Function

    ''' <summary>
    ''' Giorni del mese (1-12) in un anno non bisestile
    ''' </summary>
    Public Function GiorniMese(mese As Integer) As Integer
        Return mGiorni(mese - 1)
    End Function

    ''' <summary>
    ''' Sostituisce la virgola con il punto, separatore decimale del testo SQL
    ''' </summary>
    Public Function VirgPunto(s As String) As String
        Return s.Replace(",", ".")
    End Function

    ''' <summary>
    ''' Raddoppia gli apostrofi, per scrivere il testo tra apici in un'istruzione SQL
    ''' </summary>
    Public Function Apo2(s As String) As String
        Return If(s, "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Numero dal testo, scritto con la virgola o con il punto decimale; 0 se il testo è vuoto o
    ''' non è un numero
    ''' </summary>
    Public Function Val(s As String) As Double
        Dim v As Double
        If s Is Nothing OrElse Not Double.TryParse(s.Replace(",", "."), Globalization.NumberStyles.Float,
                                                  Globalization.CultureInfo.InvariantCulture, v) Then Return 0
        Return v
    End Function

    ''' <summary>
    ''' Pressione di vapore di saturazione [Pa] alla temperatura t [°C] (UNI EN ISO 13788): con
    ''' x = 0 sull'acqua per t ≥ 0 e sul ghiaccio per t &lt; 0, con altri valori di x sempre sull'acqua
    ''' </summary>
    Public Function PressSat(t As Double, x As Integer) As Double
        If t < 0 AndAlso x = 0 Then Return 610.5 * Math.Exp(21.875 * t / (265.5 + t))
        Return 610.5 * Math.Exp(17.269 * t / (237.3 + t))
    End Function

    ''' <summary>
    ''' Modulo del vettore di componenti a e b
    ''' </summary>
    Public Function Modulo(a As Double, b As Double) As Double
        Return Math.Sqrt(a * a + b * b)
    End Function

    ''' <summary>
    ''' Nome del mese i (1-12); testo vuoto per gli altri valori
    ''' </summary>
    Public Function Mese(i As Integer) As String
        If i < 1 OrElse i > 12 Then Return ""
        Return mMesi(i - 1)
    End Function

    ''' <summary>
    ''' Filtro dei tasti per i numeri reali: lascia cifre, virgola, punto, segno meno e tasti di
    ''' controllo; per gli altri restituisce Chr(0), che la casella di testo scarta
    ''' </summary>
    Public Function Reali(c As Char) As Char
        If (c >= "0"c AndAlso c <= "9"c) OrElse Char.IsControl(c) OrElse c = ","c OrElse c = "."c OrElse c = "-"c Then Return c
        Return Chr(0)
    End Function

    ''' <summary>
    ''' Filtro dei tasti per i numeri interi: lascia cifre e tasti di controllo; per gli altri
    ''' restituisce Chr(0)
    ''' </summary>
    Public Function Interi(c As Char) As Char
        If (c >= "0"c AndAlso c <= "9"c) OrElse Char.IsControl(c) Then Return c
        Return Chr(0)
    End Function
End Module

''' <summary>
''' Condizioni interne del progetto e verifica del rischio di muffa (80 %) e di condensa (100 %)
''' sulle superfici secondo UNI EN ISO 13788, mese per mese dai dati esterni di Prog.Clima.Mesi.
''' TipoCalcSup: 0 classe di concentrazione del vapore, 1 temperatura e umidità interne costanti,
''' 2 ricambio d'aria e produzione di vapore.
''' </summary>
Public Class ClsCondSup
    ''' <summary>
    ''' Resistenza superficiale interna della verifica [m²K/W]
    ''' </summary>
    Private Const Rsi As Double = 0.25
    ''' <summary>
    ''' Costante dei gas del vapore d'acqua [J/(kg K)]
    ''' </summary>
    Private Const Rv As Double = 461.5

    Private mPe(12), mPi(12), mTe(12), mTi(12), mTsm(12), mTsc(12), mFrsm(12), mFrsc(12) As Double
    Private mIndMese80, mIndMese100 As Integer

    Public Property TipoCalcSup As Byte
    ''' <summary>
    ''' Classe di concentrazione del vapore 1..5 (UNI EN ISO 13788, appendice A)
    ''' </summary>
    Public Property IndClass As Byte = 3
    ''' <summary>
    ''' Temperatura interna [°C]
    ''' </summary>
    Public Property Tint As Double = 20
    ''' <summary>
    ''' Umidità relativa interna costante [%]
    ''' </summary>
    Public Property PhiI As Double = 65
    ''' <summary>
    ''' Produzione di vapore [kg/h]
    ''' </summary>
    Public Property G As Double
    ''' <summary>
    ''' Volume dell'ambiente [m³]
    ''' </summary>
    Public Property Vol As Double
    ''' <summary>
    ''' Ricambio d'aria costante [1/h]
    ''' </summary>
    Public Property RicAria As Double = 0.5
    ''' <summary>
    ''' Ricambio d'aria n = a + b θe: a [1/h] e b [1/(°C h)]
    ''' </summary>
    Public Property RicAria0 As Double
    Public Property RicAria1 As Double
    ''' <summary>
    ''' 1 ricambio d'aria costante, 0 dipendente dalla temperatura esterna
    ''' </summary>
    Public Property Nconst As Byte = 1
    ''' <summary>
    ''' Condizioni CasaClima: 0 no, 1 sì, 2 sì in provincia di Bolzano
    ''' </summary>
    Public Property Bcc As Byte

#Region "Risultati"
    ''' <summary>
    ''' Temperatura esterna per mese (1..12)
    ''' </summary>
    Public ReadOnly Property Te As Double()
        Get
            Calcola()
            Return mTe
        End Get
    End Property
    ''' <summary>
    ''' Temperatura interna per mese (1..12)
    ''' </summary>
    Public ReadOnly Property Ti As Double()
        Get
            Calcola()
            Return mTi
        End Get
    End Property
    ''' <summary>
    ''' Umidità relativa esterna per mese (frazione)
    ''' </summary>
    Public ReadOnly Property URe As Double()
        Get
            Calcola()
            Return Enumerable.Range(0, 13).Select(Function(m) mPe(m) / ZenvozoUtil.PressSat(mTe(m), 0)).ToArray
        End Get
    End Property
    ''' <summary>
    ''' Umidità relativa interna per mese (frazione)
    ''' </summary>
    Public ReadOnly Property URi As Double()
        Get
            Calcola()
            Return Enumerable.Range(0, 13).Select(Function(m) mPi(m) / ZenvozoUtil.PressSat(mTi(m), 0)).ToArray
        End Get
    End Property
    ''' <summary>
    ''' Mese critico per il rischio muffa (fattore fRsi richiesto massimo); 0 se non c'è rischio
    ''' </summary>
    Public ReadOnly Property IndMese80 As Integer
        Get
            Calcola()
            Return mIndMese80
        End Get
    End Property
    ''' <summary>
    ''' Mese critico per la condensa superficiale; 0 se non c'è rischio
    ''' </summary>
    Public ReadOnly Property IndMese100 As Integer
        Get
            Calcola()
            Return mIndMese100
        End Get
    End Property
    ''' <summary>
    ''' Fattore di temperatura richiesto nel mese critico per la muffa
    ''' </summary>
    Public ReadOnly Property FrsiMax80 As Double
        Get
            Calcola()
            Return mFrsm(mIndMese80)
        End Get
    End Property
    ''' <summary>
    ''' Resistenza termica totale minima per evitare la muffa [m²K/W]; negativa se non ottenibile
    ''' </summary>
    Public ReadOnly Property ResMin80 As Double
        Get
            Calcola()
            Return ResMin(mFrsm(mIndMese80))
        End Get
    End Property
    ''' <summary>
    ''' Resistenza termica totale minima per evitare la condensa [m²K/W]; negativa se non ottenibile
    ''' </summary>
    Public ReadOnly Property ResMin100 As Double
        Get
            Calcola()
            Return ResMin(mFrsc(mIndMese100))
        End Get
    End Property

    ''' <summary>
    ''' Da fRsi = 1 - U Rsi: R = Rsi / (1 - fRsi)
    ''' </summary>
    Private Shared Function ResMin(frsi As Double) As Double
        If frsi >= 1 Then Return -1
        Return Rsi / (1 - frsi)
    End Function
#End Region

    ''' <summary>
    ''' Calcola le condizioni di ogni mese e i mesi critici
    ''' </summary>
    Private Sub Calcola()
        Dim mesi As ClsClimaMese() = ZenvozoIO.Prog.Clima.Mesi
        For m As Integer = 1 To 12
            Dim te As Double = mesi(m).Te, ti As Double = Tint
            mTe(m) = te : mTi(m) = ti : mPe(m) = mesi(m).Press
            Select Case TipoCalcSup
                Case 1
                    mPi(m) = PhiI / 100 * ZenvozoUtil.PressSat(ti, 0)
                Case 2
                    ' Δv = G / (n V), Δp = Δv Rv T con T media assoluta fra interno ed esterno
                    Dim n As Double = If(Nconst = 1, RicAria, RicAria0 + RicAria1 * te)
                    Dim dv As Double = If(n > 0 AndAlso Vol > 0, G / (n * Vol), 0)
                    mPi(m) = mPe(m) + 1.1 * dv * Rv * ((ti + te) / 2 + 273.15)
                Case Else
                    ' classi: Δp = 270 Pa per classe con θe ≤ 0 °C, nullo con θe ≥ 20 °C
                    Dim dp As Double = 270 * IndClass * Math.Min(1, Math.Max(0, (20 - te) / 20))
                    mPi(m) = mPe(m) + 1.1 * dp
            End Select
            If Bcc >= 1 Then
                mTsm(m) = 17.0
                mTsc(m) = 12.6
            Else
                mTsm(m) = ZenvozoClima.TempSat(mPi(m) / 0.8)
                mTsc(m) = ZenvozoClima.TempSat(mPi(m))
            End If
            If ti > te Then
                mFrsm(m) = (mTsm(m) - te) / (ti - te)
                mFrsc(m) = (mTsc(m) - te) / (ti - te)
            Else
                mFrsm(m) = Double.NaN
                mFrsc(m) = Double.NaN
            End If
        Next
        mIndMese80 = 0 : mIndMese100 = 0
        For m As Integer = 1 To 12
            If Double.IsNaN(mFrsm(m)) Then Continue For
            If Bcc >= 1 Then
                ' CasaClima: il mese più freddo
                If mIndMese80 = 0 OrElse mTe(m) < mTe(mIndMese80) Then mIndMese80 = m : mIndMese100 = m
            Else
                If mFrsm(m) > 0 AndAlso (mIndMese80 = 0 OrElse mFrsm(m) > mFrsm(mIndMese80)) Then mIndMese80 = m
                If mFrsc(m) > 0 AndAlso (mIndMese100 = 0 OrElse mFrsc(m) > mFrsc(mIndMese100)) Then mIndMese100 = m
            End If
        Next
    End Sub

    ''' <summary>
    ''' Scrive la tabella mensile (una riga per mese) ed evidenzia i mesi critici; vero se nel mese
    ''' critico il fattore richiesto per evitare la muffa raggiunge 1
    ''' </summary>
    Public Function ScriviRis(grd As DataGridView) As Boolean
        Calcola()
        If grd.Rows.Count < 12 Then grd.Rows.Add(12 - grd.Rows.Count)
        For m As Integer = 1 To 12
            Dim pe As Double = mPe(m), pi As Double = mPi(m)
            Dim psm As Double = If(Bcc >= 1, ZenvozoUtil.PressSat(mTsm(m), 0), pi / 0.8)
            Dim valori As String() = {mTe(m).ToString("0.0"), pe.ToString("0"), (100 * pe / ZenvozoUtil.PressSat(mTe(m), 0)).ToString("0.0"),
                (622 * pe / (101325 - pe)).ToString("0.0"), mTi(m).ToString("0.0"), pi.ToString("0"),
                (100 * pi / ZenvozoUtil.PressSat(mTi(m), 0)).ToString("0.0"), (622 * pi / (101325 - pi)).ToString("0.0"),
                psm.ToString("0"), mTsm(m).ToString("0.0"), mTsc(m).ToString("0.0"),
                If(Double.IsNaN(mFrsm(m)), "", mFrsm(m).ToString("0.000")), If(Double.IsNaN(mFrsc(m)), "", mFrsc(m).ToString("0.000"))}
            With grd.Rows(m - 1)
                For c As Integer = 0 To Math.Min(valori.Length, grd.Columns.Count) - 1
                    .Cells(c).Value = valori(c)
                Next
                .DefaultCellStyle.BackColor = If(m = mIndMese80, Color.Yellow, If(m = mIndMese100, Color.LightYellow, Color.White))
            End With
        Next
        Return mIndMese80 > 0 AndAlso mFrsm(mIndMese80) >= 1
    End Function

    ''' <summary>
    ''' Legge le condizioni interne dalla riga prog del progetto
    ''' </summary>
    Public Sub Apri(DR As IDataReader)
        TipoCalcSup = CByte(ZenvozoClima.Campo(DR, "tipoCondInt", TipoCalcSup))
        IndClass = CByte(ZenvozoClima.Campo(DR, "indClass", IndClass))
        Tint = ZenvozoClima.Campo(DR, "Tint", Tint)
        PhiI = ZenvozoClima.Campo(DR, "PhiI", PhiI)
        G = ZenvozoClima.Campo(DR, "prodVap", G)
        RicAria = ZenvozoClima.Campo(DR, "ricAria", RicAria)
        Vol = ZenvozoClima.Campo(DR, "vol", Vol)
        Nconst = CByte(ZenvozoClima.Campo(DR, "nCost", Nconst))
        RicAria0 = ZenvozoClima.Campo(DR, "ricAria0", RicAria0)
        RicAria1 = ZenvozoClima.Campo(DR, "ricAria1", RicAria1)
        Bcc = CByte(ZenvozoClima.Campo(DR, "Bcc", Bcc))
    End Sub
End Class

Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Colori delle applicazioni e delle categorie dei materiali, serie dei grafici
''' </summary>
Public Module ZenvozoGraf

    ''' <summary>
    ''' Colore di Iris
    ''' </summary>
    Public colIris As Color = Color.FromArgb(221, 214, 243)
    ''' <summary>
    ''' Colore di Pan
    ''' </summary>
    Public colPan As Color = Color.FromArgb(214, 236, 200)
    ''' <summary>
    ''' Colore di Apollo
    ''' </summary>
    Public colApollo As Color = Color.FromArgb(255, 236, 179)

    ''' <summary>
    ''' Colore con cui si disegnano i materiali della categoria cat; grigio chiaro per le categorie
    ''' senza un colore proprio
    ''' </summary>
    Public Function Colore(cat As String) As Color
        Select Case cat
            Case "ISO" : Return Color.FromArgb(255, 230, 110)  'isolanti
            Case "CLS" : Return Color.FromArgb(165, 165, 165)  'calcestruzzi
            Case "MUR" : Return Color.FromArgb(205, 110, 80)   'murature
            Case "SOL" : Return Color.FromArgb(215, 165, 120)  'solai
            Case "INT" : Return Color.FromArgb(240, 228, 200)  'intonaci
            Case "IMP" : Return Color.FromArgb(70, 70, 80)     'impermeabilizzanti
            Case "INA", "INI" : Return Color.FromArgb(205, 235, 255)  'intercapedini d'aria
            Case "VAR" : Return Color.FromArgb(160, 200, 150)  'vari
            Case "SER" : Return Color.FromArgb(120, 170, 220)  'serramenti
            Case "CPT" : Return Color.FromArgb(225, 80, 160)   'correzione ponti termici
            Case "TRN" : Return Color.FromArgb(150, 110, 70)   'terreno
            Case "ARI" : Return Color.FromArgb(235, 245, 250)  'aria
            Case Else : Return Color.LightGray
        End Select
    End Function

    ''' <summary>
    ''' Aggiunge al grafico una serie a linea con il nome, il colore, la legenda, lo spessore e lo
    ''' stile del tratto dati
    ''' </summary>
    Public Sub AddSerie(chart As Chart, nome As String, col As Color, legenda As String, spessore As Integer, stile As ChartDashStyle)
        With chart.Series.Add(nome)
            .ChartType = SeriesChartType.Line
            .Color = col
            .Legend = legenda
            .BorderWidth = spessore
            .BorderDashStyle = stile
        End With
    End Sub
End Module

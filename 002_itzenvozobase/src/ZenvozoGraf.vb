' SKELETON: declarations only, to be written for real.
Public Module ZenvozoGraf

    Public colIris As Color
    Public colPan As Color
    Public colApollo As Color
    Public Function Colore(cat As String) As Color
        Throw New NotImplementedException()
    End Function
    Public Sub AddSerie(chart As System.Windows.Forms.DataVisualization.Charting.Chart, nome As String, col As Color, legenda As String, spessore As Integer, stile As System.Windows.Forms.DataVisualization.Charting.ChartDashStyle)
        Throw New NotImplementedException()
    End Sub
End Module

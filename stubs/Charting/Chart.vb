' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build throws
' NotImplementedException: keeps what the code sets and paints enabled series as plain lines.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Chart control: a frame for the first area, its axis labels, grid and strip lines, each
    ''' enabled series as a polyline and the legend names in their colours. DrawToBitmap paints
    ''' through OnPaint as on screen.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartElementCollection(Of ChartArea)(Me)
        Public ReadOnly Property Series As New SeriesCollection(Me)

        ' riquadro del grafico e intervalli degli assi dell'ultimo disegno'
        Private riq As Rectangle, x0 As Double, x1 As Double, y0 As Double, y1 As Double

        Public Sub New()
            BackColor = Color.White
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' The point of an enabled series within 6 pixels of (x, y), the nearest one; otherwise a
        ''' result of type Nothing.
        ''' </summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            ' Only data points are found. Anywhere else, including the axes, labels, legend and
            ' empty plot area, gives ChartElementType.Nothing, while the real Chart reports those
            ' elements as their own types.
            Dim ris As New HitTestResult
            If ChartAreas.Count = 0 Then Return ris
            Scala(ClientRectangle)
            If Not riq.Contains(x, y) Then Return ris
            Dim dMin As Double = 6
            For Each s In Series.Where(Function(q) q.Enabled)
                For i = 0 To s.Points.Count - 1
                    Dim p = Punto(s.Points(i).XValue, s.Points(i).YValues(0))
                    Dim d = Math.Sqrt((p.X - x) ^ 2 + (p.Y - y) ^ 2)
                    If d <= dMin Then
                        dMin = d
                        ris = New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = s, .PointIndex = i}
                    End If
                Next
            Next
            Return ris
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Exit Sub
            Dim g = e.Graphics
            ' Only the first ChartArea is painted, while the real Chart lays out and paints every
            ' area in ChartAreas.
            Dim area = ChartAreas(0)
            Scala(ClientRectangle)

            For Each asse In {area.AxisX, area.AxisY}
                Dim orizz = asse Is area.AxisX
                Dim fnt = If(asse.LabelStyle.Font, Font)
                Dim vMin = If(orizz, x0, y0), vMax = If(orizz, x1, y1)
                ' etichette: quelle personalizzate, altrimenti estremi e passi dell'intervallo'
                Dim etich As New List(Of KeyValuePair(Of Double, String))
                If asse.CustomLabels.Count > 0 Then
                    etich.AddRange(asse.CustomLabels.Select(Function(c) New KeyValuePair(Of Double, String)((c.FromPosition + c.ToPosition) / 2, c.Text)))
                Else
                    ' When Interval is 0 or would give more than 100 steps, the step becomes the
                    ' whole range: with 0 to 10 that gives i = 0 and 1, so only the labels 0 and
                    ' 10 and no grid line, since 10 is not below vMax. The real Chart picks an
                    ' automatic interval instead.
                    Dim passo = If(asse.Interval > 0 AndAlso (vMax - vMin) / asse.Interval <= 100, asse.Interval, vMax - vMin)
                    For i = 0 To CInt(Math.Floor((vMax - vMin) / passo + 0.000001))
                        Dim v = vMin + i * passo
                        etich.Add(New KeyValuePair(Of Double, String)(v, v.ToString(If(String.IsNullOrEmpty(asse.LabelStyle.Format), "0.###", asse.LabelStyle.Format))))
                        If asse.MajorGrid.Enabled AndAlso i > 0 AndAlso v < vMax Then
                            Using pg = Penna(asse.MajorGrid.LineColor, 1)
                                If orizz Then g.DrawLine(pg, Punto(v, y0).X, riq.Top, Punto(v, y0).X, riq.Bottom) Else g.DrawLine(pg, riq.Left, Punto(x0, v).Y, riq.Right, Punto(x0, v).Y)
                            End Using
                        End If
                    Next
                End If
                For Each et In etich
                    Dim sz = g.MeasureString(et.Value, fnt)
                    If orizz Then
                        g.DrawString(et.Value, fnt, Brushes.Black, Punto(et.Key, y0).X - sz.Width / 2, riq.Bottom + 3)
                    Else
                        g.DrawString(et.Value, fnt, Brushes.Black, riq.Left - sz.Width - 3, Punto(x0, et.Key).Y - sz.Height / 2)
                    End If
                Next
                For Each sl In asse.StripLines
                    Using ps = Penna(sl.BorderColor, sl.BorderWidth)
                        If orizz Then g.DrawLine(ps, Punto(sl.IntervalOffset, y0).X, riq.Top, Punto(sl.IntervalOffset, y0).X, riq.Bottom) Else g.DrawLine(ps, riq.Left, Punto(x0, sl.IntervalOffset).Y, riq.Right, Punto(x0, sl.IntervalOffset).Y)
                    End Using
                Next
                If Not String.IsNullOrEmpty(asse.Title) Then
                    If orizz Then g.DrawString(asse.Title, Font, Brushes.Black, riq.Right - g.MeasureString(asse.Title, Font).Width, riq.Bottom + 15) Else g.DrawString(asse.Title, Font, Brushes.Black, riq.Left - 40, riq.Top - 20)
                End If
            Next
            g.DrawRectangle(Pens.Black, riq)

            ' serie come spezzate, ritagliate al riquadro'
            Dim stato = g.Save()
            g.IntersectClip(riq)
            For Each s In Series.Where(Function(q) q.Enabled AndAlso q.Points.Count > 1)
                Using ps = Penna(s.Color, s.BorderWidth)
                    ' Every series is drawn as a polyline whatever its ChartType, and dash styles
                    ' are ignored, while the real Chart draws each chart type and dash style.
                    g.DrawLines(ps, s.Points.Select(Function(p) Punto(p.XValue, p.YValues(0))).ToArray)
                End Using
            Next
            g.Restore(stato)

            ' legenda: i nomi delle serie in una riga sopra il grafico, nel loro colore'
            Dim xl As Single = riq.Left + 40
            For Each s In Series.Where(Function(q) q.Enabled AndAlso Not String.IsNullOrEmpty(q.Legend))
                Using b As New SolidBrush(s.Color)
                    g.DrawString(s.Name, Font, b, xl, riq.Top - 20)
                End Using
                xl += g.MeasureString(s.Name, Font).Width + 15
            Next
        End Sub

        ' Riquadro dentro r e intervalli degli assi: Minimum/Maximum se dati, altrimenti quelli dei punti.'
        Private Sub Scala(r As Rectangle)
            ' Fixed margins of 50, 30, 20 and 35 pixels take the place of the real Chart's
            ' automatic layout around labels, titles and legend.
            riq = Rectangle.FromLTRB(r.Left + 50, r.Top + 30, r.Right - 20, r.Bottom - 35)
            Dim punti = Series.Where(Function(s) s.Enabled).SelectMany(Function(s) s.Points).ToList
            Dim area = ChartAreas(0)
            Intervallo(area.AxisX, punti.Select(Function(p) p.XValue), x0, x1)
            Intervallo(area.AxisY, punti.Select(Function(p) p.YValues(0)), y0, y1)
        End Sub

        Private Shared Sub Intervallo(asse As Axis, valori As IEnumerable(Of Double), ByRef vMin As Double, ByRef vMax As Double)
            ' Unset ends take the exact data extremes rather than the widened, rounded limits of
            ' the real Chart's automatic scale. With no points, the range is 0 to 1.
            vMin = If(Double.IsNaN(asse.Minimum), If(valori.Any, valori.Min, 0), asse.Minimum)
            vMax = If(Double.IsNaN(asse.Maximum), If(valori.Any, valori.Max, 1), asse.Maximum)
            If vMax <= vMin Then vMax = vMin + 1
        End Sub

        Private Function Punto(x As Double, y As Double) As PointF
            Return New PointF(CSng(riq.Left + (x - x0) / (x1 - x0) * riq.Width), CSng(riq.Bottom - (y - y0) / (y1 - y0) * riq.Height))
        End Function

        Private Shared Function Penna(col As Color, spessore As Integer) As Pen
            Return New Pen(col, Math.Max(spessore, 1))
        End Function
    End Class

    ''' <summary>
    ''' Collection of chart elements; adding, removing or clearing repaints the owning chart.
    ''' </summary>
    Public Class ChartElementCollection(Of T)
        Inherits Collection(Of T)

        Private ReadOnly chart As Chart

        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            chart?.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            chart?.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            chart?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            chart?.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' The chart's series, also reachable by name.
    ''' </summary>
    Public Class SeriesCollection
        Inherits ChartElementCollection(Of Series)

        Friend Sub New(chart As Chart)
            MyBase.New(chart)
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

    ''' <summary>
    ''' What lies under a point of the chart: a data point of a series, or Nothing.
    ''' </summary>
    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType = ChartElementType.Nothing
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum

End Namespace

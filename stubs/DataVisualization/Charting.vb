' Stand-in for System.Windows.Forms.DataVisualization.Charting, which Mono does not implement
' (adding a ChartArea or Series throws NotImplementedException there). It keeps the points it
' is given and draws every series as a line on the first chart area's axes; only the members
' DrasaRex uses are here.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Class Grid
        ''' <summary>
        ''' Enabled starts False here, whereas the library shows an axis's major grid by default.
        ''' </summary>
        Public Property Enabled As Boolean
        Public Property Interval As Double
    End Class

    ''' <summary>An axis; a Minimum or Maximum left at NaN follows the data.</summary>
    Public Class Axis
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double
        ''' <summary>
        ''' IntervalOffset is stored but nothing here reads it, whereas the library shifts the
        ''' axis's gridlines, tick marks and labels by it.
        ''' </summary>
        Public Property IntervalOffset As Double
        Public Property Title As String = ""
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Friend Owner As Control

        Public Sub AddXY(xValue As Object, yValue As Object)
            Add(New DataPoint With {.XValue = Convert.ToDouble(xValue), .YValues = {Convert.ToDouble(yValue)}})
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    ''' <summary>A list whose items are also found by name, as chart.Series("UART").</summary>
    Public Class NamedCollection(Of T)
        Inherits Collection(Of T)

        Private ReadOnly nameGetter As Func(Of T, String)

        Friend Sub New(nameGetter As Func(Of T, String))
            Me.nameGetter = nameGetter
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element In Me
                    If nameGetter(element) = name Then Return element
                Next
                Throw New ArgumentException("No chart element named '" & name & "'.")
            End Get
        End Property
    End Class

    Public Class Chart
        Inherits Control

        Private Shared ReadOnly palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.ForestGreen, Color.Crimson, Color.MediumPurple, Color.SaddleBrown, Color.HotPink, Color.Gray, Color.Olive}

        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)(Function(a) a.Name)
        Public ReadOnly Property Series As New SeriesCollection(Me)

        Public Class SeriesCollection
            Inherits NamedCollection(Of Series)

            Private ReadOnly chart As Chart

            Friend Sub New(chart As Chart)
                MyBase.New(Function(s) s.Name)
                Me.chart = chart
            End Sub

            Protected Overrides Sub InsertItem(index As Integer, item As Series)
                MyBase.InsertItem(index, item)
                item.Points.Owner = chart
            End Sub
        End Class

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        ' The axis range: the set limits, else the data's own, else 0 to 1.
        Private Function Range(axis As Axis, values As IEnumerable(Of Double)) As Double()
            Dim low = axis.Minimum, high = axis.Maximum
            If Double.IsNaN(low) Then low = If(values.Any(), Math.Min(0, values.Min()), 0)
            If Double.IsNaN(high) Then high = If(values.Any(), values.Max(), 1)
            If high <= low Then high = low + 1
            Return {low, high}
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Return
            Dim area = ChartAreas(0)
            Dim points = Series.SelectMany(Function(s) s.Points)
            Dim rx = Range(area.AxisX, points.Select(Function(p) p.XValue))
            Dim ry = Range(area.AxisY, points.Select(Function(p) p.YValues(0)))
            Dim plot As New Rectangle(45, 10, Math.Max(1, Width - 60), Math.Max(1, Height - 40))
            Dim toPoint = Function(x As Double, y As Double) New PointF(
                CSng(plot.Left + (x - rx(0)) / (rx(1) - rx(0)) * plot.Width),
                CSng(plot.Bottom - (y - ry(0)) / (ry(1) - ry(0)) * plot.Height))
            Dim g = e.Graphics

            ' Only the X axis's grids are drawn here; the Y axis's MajorGrid and MinorGrid are
            ' ignored, unlike the library, which draws the grids of both axes.
            For Each grid In {area.AxisX.MinorGrid, area.AxisX.MajorGrid}
                If grid.Enabled AndAlso grid.Interval > 0 Then
                    Using pen As New Pen(If(grid Is area.AxisX.MajorGrid, Color.DarkGray, Color.Gainsboro))
                        Dim x = rx(0)
                        While x <= rx(1)
                            g.DrawLine(pen, toPoint(x, ry(0)), toPoint(x, ry(1)))
                            x += grid.Interval
                        End While
                    End Using
                End If
            Next
            g.DrawRectangle(Pens.Black, plot)
            ' Each axis gets a label only at its two ends, whereas the library labels every
            ' interval along the axis.
            g.DrawString(rx(0).ToString(), Font, Brushes.Black, plot.Left, plot.Bottom + 2)
            g.DrawString(rx(1).ToString(), Font, Brushes.Black, plot.Right - 30, plot.Bottom + 2)
            g.DrawString(ry(1).ToString(), Font, Brushes.Black, 2, plot.Top)
            g.DrawString(ry(0).ToString(), Font, Brushes.Black, 2, plot.Bottom - 12)
            g.DrawString(area.AxisY.Title, Font, Brushes.Black, 2, plot.Top + plot.Height \ 2)
            g.DrawString(area.AxisX.Title, Font, Brushes.Black, plot.Left + plot.Width \ 2, plot.Bottom + 2)

            For i = 0 To Series.Count - 1
                Dim line = Series(i).Points.Select(Function(p) toPoint(p.XValue, p.YValues(0))).ToArray()
                If line.Length > 1 Then
                    Using pen As New Pen(palette(i Mod palette.Length), 2)
                        g.DrawLines(pen, line)
                    End Using
                End If
            Next
        End Sub
    End Class

End Namespace

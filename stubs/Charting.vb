' Stand-in for the chart control under Mono, whose System.Windows.Forms.DataVisualization is a
' skeleton that throws in BeginInit and draws nothing. It holds only what Form1 uses: the plot area
' in its BackColor and each series' bound Y values as a line in the series' Color. No legend, grid,
' tick or label is drawn. The build takes this file only where it is not on Windows.
Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line = 3
    End Enum

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection(Me)
        Public ReadOnly Property Legends As New ObjectModel.Collection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection(Me)

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Draws every series into the first area. X runs over the point indexes and Y over the
        ''' values, each from the axis Minimum to its Maximum; a Maximum of NaN takes the data's.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            If ChartAreas.Count = 0 Then Return
            Dim area = ChartAreas(0)
            Dim pos = area.InnerPlotPosition
            Dim box As New Drawing.RectangleF(0, 0, Width, Height)
            If Not pos.Auto Then
                box = New Drawing.RectangleF(pos.X * Width / 100, pos.Y * Height / 100, pos.Width * Width / 100, pos.Height * Height / 100)
            End If
            Using back As New Drawing.SolidBrush(area.BackColor)
                e.Graphics.FillRectangle(back, box)
            End Using
            e.Graphics.SetClip(box)

            Dim xLow = area.AxisX.Minimum
            Dim xHigh = area.AxisX.Upper(Series.Select(Function(s) s.Points.Values.Length - 1).DefaultIfEmpty(0).Max())
            Dim yLow = area.AxisY.Minimum
            Dim yHigh = area.AxisY.Upper(Series.SelectMany(Function(s) s.Points.Values).DefaultIfEmpty(0).Max())
            For Each s In Series
                If s.Points.Values.Length < 2 Then Continue For
                Dim line = s.Points.Values.Select(Function(v, i) New Drawing.PointF(
                    box.Left + CSng((i - xLow) / (xHigh - xLow) * box.Width),
                    box.Bottom - CSng((v - yLow) / (yHigh - yLow) * box.Height))).ToArray()
                Using pen As New Drawing.Pen(s.Color)
                    e.Graphics.DrawLines(pen, line)
                End Using
            Next
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ObjectModel.Collection(Of ChartArea)
        Private ReadOnly owner As Chart

        Friend Sub New(ByVal owner As Chart)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ChartArea)
            item.AxisX.Owner = owner
            item.AxisY.Owner = owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ObjectModel.Collection(Of Series)
        Private ReadOnly owner As Chart

        Friend Sub New(ByVal owner As Chart)
            Me.owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property

        Public Overloads Function Add(ByVal name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Points.Owner = owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property BackColor As Drawing.Color
        Public Property BorderColor As Drawing.Color
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property InnerPlotPosition As New ElementPosition
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class Axis
        Friend Owner As Control
        Private low As Double = 0
        Private high As Double = Double.NaN

        Public Property Minimum As Double
            Get
                Return low
            End Get
            Set(ByVal value As Double)
                low = value
                Owner?.Invalidate()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return high
            End Get
            Set(ByVal value As Double)
                high = value
                Owner?.Invalidate()
            End Set
        End Property

        ''' <summary>The upper bound: Maximum, or with NaN the largest value, kept above Minimum.</summary>
        Friend Function Upper(ByVal largest As Double) As Double
            If Not Double.IsNaN(high) Then Return high
            Return If(largest > low, largest, low + 1)
        End Function

        Public Property Title As String
        Public Property TitleForeColor As Drawing.Color
        Public Property LineColor As Drawing.Color
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MinorTickMark As New TickMark
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property ForeColor As Drawing.Color
    End Class

    Public Class Grid
        Public Property LineColor As Drawing.Color
    End Class

    Public Class TickMark
        Inherits Grid
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property Enabled As Boolean = True
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        Public Property Color As Drawing.Color
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class DataPointCollection
        Friend Owner As Control
        Friend Values As Double() = {}

        ''' <summary>Copies the values, so the caller may refill its array, and repaints.</summary>
        Public Sub DataBindY(ByVal yValues As IEnumerable)
            Values = yValues.Cast(Of Object).Select(Function(v) CDbl(v)).ToArray()
            Owner?.Invalidate()
        End Sub
    End Class

End Namespace

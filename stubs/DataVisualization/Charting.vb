' Stand-in for the framework's System.Windows.Forms.DataVisualization, whose Mono build throws
' NotImplementedException. It holds only what InternetSpeedMonitor uses: it keeps the points and
' paints each series as a line in its colour, and the legend at its docking edge.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisType
        Primary
        Secondary
    End Enum
    Public Enum ChartDashStyle
        NotSet
        Dash
    End Enum
    Public Enum ChartValueType
        Auto
        [Double]
        [DateTime]
        Time
    End Enum
    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum
    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum
    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum
    Public Enum MarkerStyle
        None
        Diamond
    End Enum
    Public Enum SeriesChartType
        Line
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New List(Of ChartArea)
        Public ReadOnly Property Legends As New List(Of Legend)
        Public ReadOnly Property Series As New List(Of Series)

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        ''' <summary>
        ''' BeginInit does nothing in this stub, so nothing is held back between BeginInit and
        ''' EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each lgd In Legends
                lgd.Owner = Me
            Next
        End Sub

        ''' <summary>
        ''' This stub only repaints, while the public Chart's ResetAutoValues also recomputes the
        ''' automatic axis minimum, maximum and intervals.
        ''' </summary>
        Public Sub ResetAutoValues()
            Invalidate()
        End Sub

        ''' <summary>
        ''' This stub paints only the legend names and one line per series. It draws no axes,
        ''' titles, grids, labels or markers, and it puts all series in one area whatever their
        ''' ChartArea is. Each Y axis type runs from zero to its highest value, whatever the Axis
        ''' settings are, unlike the public Chart.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim area As Rectangle = ClientRectangle
            Dim font As Font = Me.Font
            For Each lgd In Legends
                Dim x As Integer = 0, y As Integer = 0, across As Boolean = lgd.Docking = Docking.Top OrElse lgd.Docking = Docking.Bottom
                Dim itemWidth As Integer = Series.Max(Function(s) CInt(e.Graphics.MeasureString(s.Name, font).Width)) + 8
                Dim itemHeight As Integer = font.Height + 4
                Select Case lgd.Docking
                    Case Docking.Top : area = New Rectangle(area.X, area.Y + itemHeight, area.Width, area.Height - itemHeight)
                        x = (Width - itemWidth * Series.Count) \ 2
                    Case Docking.Bottom : area = New Rectangle(area.X, area.Y, area.Width, area.Height - itemHeight)
                        x = (Width - itemWidth * Series.Count) \ 2 : y = area.Bottom
                    Case Docking.Left : area = New Rectangle(area.X + itemWidth, area.Y, area.Width - itemWidth, area.Height)
                        y = (Height - itemHeight * Series.Count) \ 2
                    Case Docking.Right : area = New Rectangle(area.X, area.Y, area.Width - itemWidth, area.Height)
                        x = area.Right : y = (Height - itemHeight * Series.Count) \ 2
                End Select
                For Each s In Series
                    Using brush As New SolidBrush(s.Color)
                        e.Graphics.DrawString(s.Name, font, brush, x + 4, y + 2)
                    End Using
                    If across Then x += itemWidth Else y += itemHeight
                Next
            Next
            area.Inflate(-10, -10)
            Dim all = Series.SelectMany(Function(s) s.Points).ToList()
            If all.Count = 0 Then Return
            Dim minX As Double = all.Min(Function(p) p.Item1), maxX As Double = all.Max(Function(p) p.Item1)
            For Each s In Series
                If s.Points.Count = 0 Then Continue For
                Dim scaled = Series.Where(Function(o) o.YAxisType = s.YAxisType).SelectMany(Function(o) o.Points)
                Dim maxY As Double = Math.Max(scaled.Max(Function(p) p.Item2), 0.000001)
                Dim line = s.Points.Select(Function(p) New PointF(
                    area.X + CSng(If(maxX > minX, (p.Item1 - minX) / (maxX - minX), 0) * area.Width),
                    area.Bottom - CSng(p.Item2 / maxY * area.Height))).ToArray()
                Using pen As New Pen(s.Color, 2)
                    ' A single point is a line of no length, so it shows as a dot.
                    If line.Length = 1 Then e.Graphics.FillRectangle(pen.Brush, line(0).X - 2, line(0).Y - 2, 4, 4) Else e.Graphics.DrawLines(pen, line)
                End Using
            Next
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
    End Class

    Public Class Axis
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IntervalType As DateTimeIntervalType
        Public Property IsMarginVisible As Boolean
        Public Property IsStartedFromZero As Boolean
        Public Property Title As String
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
    End Class

    Public Class LabelStyle
        Public Property Format As String
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalType As DateTimeIntervalType
        Public Property LineColor As Color
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class Legend
        Friend Owner As Chart
        ''' <summary>
        ''' A new Legend here docks at Top, the enum's first value, where the public Legend docks
        ''' Right by default.
        ''' </summary>
        Private _docking As Docking
        Public Property Name As String
        Public Property BackColor As Color
        Public Property BorderWidth As Integer
        Public Property DockedToChartArea As String

        Public Property Docking As Docking
            Get
                Return _docking
            End Get
            Set(value As Docking)
                _docking = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property ChartType As SeriesChartType
        Public Property Color As Color
        Public Property BorderColor As Color
        Public Property LabelFormat As String
        Public Property Legend As String
        Public Property MarkerBorderColor As Color
        Public Property MarkerColor As Color
        Public Property MarkerStyle As MarkerStyle
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property YAxisType As AxisType
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class DataPointCollection
        Inherits List(Of Tuple(Of Double, Double))

        ''' <summary>
        ''' This is a Sub here, but the public AddXY returns the index of the new point.
        ''' </summary>
        Public Sub AddXY(xValue As Double, yValue As Double)
            Add(Tuple.Create(xValue, yValue))
        End Sub
    End Class
End Namespace

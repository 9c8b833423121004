' Stand-in for the chart control of System.Windows.Forms.DataVisualization, which Mono lacks (its
' copy throws NotImplementedException). It holds only the members that Form1 calls, works out the
' axis ranges from the points as the fits need, and paints a plain picture. See README.md.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As ElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ElementCollection(Of Legend)
        Public ReadOnly Property Series As ElementCollection(Of Series)
        Public ReadOnly Property Titles As ElementCollection(Of Title)

        Public Sub New()
            ChartAreas = New ElementCollection(Of ChartArea)(Me)
            Legends = New ElementCollection(Of Legend)(Me)
            Series = New ElementCollection(Of Series)(Me)
            Titles = New ElementCollection(Of Title)(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Only the frame, the series and the titles are painted here; legends, axis titles, grid
        ''' lines, value labels and MarkerStyle markers are never drawn, and a Spline series comes
        ''' out as straight segments, whereas the library's chart draws all of these.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim frame As New Rectangle(50, 30, Math.Max(Width - 70, 1), Math.Max(Height - 70, 1))
            g.DrawRectangle(Pens.Black, frame)
            If ChartAreas.Count > 0 Then
                Dim ax = ChartAreas(0).AxisX, ay = ChartAreas(0).AxisY
                Dim x0 = ax.Minimum, x1 = ax.Maximum, y0 = ay.Minimum, y1 = ay.Maximum
                ' Points are placed a few pixels inside the frame, so those at the ends of a range show.
                Dim plot = Rectangle.Inflate(frame, -8, -8)
                Dim map = Function(x As Double, y As Double) New PointF(
                    CSng(Math.Max(-10000.0, Math.Min(10000.0, plot.Left + (x - x0) / (x1 - x0) * plot.Width))),
                    CSng(Math.Max(-10000.0, Math.Min(10000.0, plot.Bottom - (y - y0) / (y1 - y0) * plot.Height))))
                g.SetClip(frame)
                Dim colors = {Color.SteelBlue, Color.Firebrick, Color.DarkGreen}
                For s = 0 To Series.Count - 1
                    Dim ser = Series(s)
                    Dim lineColor = colors(s Mod colors.Length)
                    Dim drawn As New List(Of PointF)
                    For i = 0 To ser.Points.Count - 1
                        Dim x = ser.Points.X(i), y = ser.Points.Y(i)
                        If Not (Double.IsNaN(x) OrElse Double.IsInfinity(x) OrElse Double.IsNaN(y) OrElse Double.IsInfinity(y)) Then
                            drawn.Add(map(x, y))
                        End If
                    Next
                    If ser.ChartType = SeriesChartType.Point Then
                        Dim side = If(ser.MarkerSize > 0, ser.MarkerSize, 5)
                        Using brush As New SolidBrush(lineColor)
                            For Each p In drawn
                                g.FillRectangle(brush, p.X - side / 2.0F, p.Y - side / 2.0F, side, side)
                            Next
                        End Using
                    ElseIf drawn.Count > 1 Then
                        Using pen As New Pen(lineColor, Math.Max(ser.BorderWidth, 1))
                            g.DrawLines(pen, drawn.ToArray())
                        End Using
                    End If
                Next
                g.ResetClip()
            End If
            For Each t In Titles
                If t.Alignment = ContentAlignment.BottomLeft Then
                    g.DrawString(t.Text, Font, Brushes.Black, 5, Height - 20)
                Else
                    Dim textWidth = g.MeasureString(t.Text, Font).Width
                    g.DrawString(t.Text, Font, Brushes.Black, (Width - textWidth) / 2, 8)
                End If
            Next
        End Sub
    End Class

    ''' <summary>A part of the chart: adding it to one of the chart's collections joins it to the chart.</summary>
    Public MustInherit Class ChartElement
        Friend Owner As Chart
        Public Property Name As String

        Friend Sub Redraw()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class ElementCollection(Of T As ChartElement)
        Inherits Collection(Of T)
        Private ReadOnly owner As Chart

        Friend Sub New(ByVal owner As Chart)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Owner = owner
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartElement
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis

        Public Sub New()
            AxisX = New Axis(Me, True)
            AxisY = New Axis(Me, False)
        End Sub
    End Class

    Public Class Axis
        Private ReadOnly area As ChartArea
        Private ReadOnly isX As Boolean
        Private setMinimum As Double = Double.NaN
        Private setMaximum As Double = Double.NaN
        Public Property Title As String
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle

        Friend Sub New(ByVal area As ChartArea, ByVal isX As Boolean)
            Me.area = area
            Me.isX = isX
        End Sub

        ''' <summary>The value that was set; while none is, the lowest value of the points on this axis.</summary>
        Public Property Minimum As Double
            Get
                ' While no value is set this returns the bound that Range computes from the
                ' points, unlike the library's Axis, which reads NaN until a value is set; Maximum
                ' behaves the same way.
                Return If(Double.IsNaN(setMinimum), Range()(0), setMinimum)
            End Get
            Set(ByVal value As Double)
                setMinimum = value
                area.Redraw()
            End Set
        End Property

        ''' <summary>The value that was set; while none is, the highest value of the points on this axis.</summary>
        Public Property Maximum As Double
            Get
                Return If(Double.IsNaN(setMaximum), Range()(1), setMaximum)
            End Get
            Set(ByVal value As Double)
                setMaximum = value
                area.Redraw()
            End Set
        End Property

        ''' <summary>
        ''' The finite values of this axis over the points of the chart's series, widened by 1 on each
        ''' side when all are equal (or there are none), so that the low end stays below the high end.
        ''' </summary>
        Private Function Range() As Double()
            Dim values As New List(Of Double)
            If area.Owner IsNot Nothing Then
                For Each s In area.Owner.Series
                    values.AddRange(If(isX, s.Points.X, s.Points.Y).Where(Function(v) Not (Double.IsNaN(v) OrElse Double.IsInfinity(v))))
                Next
            End If
            Dim low = If(values.Count = 0, 0, values.Min())
            Dim high = If(values.Count = 0, 0, values.Max())
            If low = high Then Return {low - 1, high + 1}
            Return {low, high}
        End Function
    End Class

    Public Class Grid
        Public Property LineColor As Color
    End Class

    Public Class LabelStyle
        Public Property Format As String
    End Class

    Public Enum Docking
        Bottom
    End Enum

    Public Class Legend
        Inherits ChartElement
        Public Property Docking As Docking
    End Class

    Public Enum SeriesChartType
        Point
        Line
        Spline
    End Enum

    Public Enum MarkerStyle
        None
        Square
    End Enum

    Public Class Series
        Inherits ChartElement
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        Public ReadOnly Property Points As DataPointCollection
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelFormat As String
        Public Property MarkerStyle As MarkerStyle
        ''' <summary>
        ''' Defaults to 0 here, unlike the library's default of 5; OnPaint then draws 5-pixel
        ''' squares.
        ''' </summary>
        Public Property MarkerSize As Integer
        Public Property BorderWidth As Integer = 1
        Public Property IsVisibleInLegend As Boolean = True

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class DataPointCollection
        Private ReadOnly series As Series
        Friend ReadOnly X As New List(Of Double)
        Friend ReadOnly Y As New List(Of Double)

        Friend Sub New(ByVal series As Series)
            Me.series = series
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return X.Count
            End Get
        End Property

        Public Sub AddXY(ByVal xValue As Double, ByVal yValue As Double)
            X.Add(xValue)
            Y.Add(yValue)
            series.Redraw()
        End Sub

        Public Sub Clear()
            X.Clear()
            Y.Clear()
            series.Redraw()
        End Sub
    End Class

    Public Class Title
        Inherits ChartElement
        Private titleText As String = ""
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter

        Public Property Text As String
            Get
                Return titleText
            End Get
            Set(ByVal value As String)
                titleText = value
                Redraw()
            End Set
        End Property
    End Class
End Namespace

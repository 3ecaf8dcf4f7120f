' Stand-in for System.Windows.Forms.DataVisualization.Charting (the Chart control), whose Mono build throws
' NotImplementedException from every member, the designer's BeginInit included. Only the members the program
' calls: Chart with its chart areas, series, points and titles. It keeps what the code sets and draws each
' chart area's series plainly: pies as pies, bars as horizontal bars, lines and points as markers.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        Line = 3
        Bar = 7
        Column = 10
        Pie = 17
    End Enum
    Public Enum ChartColorPalette
        None = 0
        EarthTones = 4
    End Enum
    Public Enum LightStyle
        None = 0
        Simplistic = 1
        Realistic = 2
    End Enum
    Public Enum GradientStyle
        None = 0
        TopBottom = 3
    End Enum
    Public Enum TextAntiAliasingQuality
        Normal = 0
        High = 1
        SystemDefault = 2
    End Enum
    Public Enum AxisEnabled
        Auto = 0
        [True] = 1
        [False] = 2
    End Enum
    Public Enum MarkerStyle
        None = 0
        Star10 = 10
    End Enum
    Public Enum AxisType
        Primary = 0
        Secondary = 1
    End Enum

    ''' <summary>A list that tells its chart of every change, so that the chart repaints as the real control does.</summary>
    Public Class ChartElementCollection(Of T)
        Inherits Collection(Of T)
        Friend Changed As Action

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub
    End Class

    ''' <summary>A list whose items are also found by Name; adding a name already there throws, as in the real control.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits ChartElementCollection(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Me.First(Function(x) x.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If Me.Any(Function(x) x.Name = item.Name) Then Throw New ArgumentException("A chart element with the name '" & item.Name & "' already exists.")
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property BackColor As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis

        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
        Public Property IsClustered As Boolean
        Public Property LightStyle As LightStyle
    End Class

    Public Class Axis
        Public Property Enabled As AxisEnabled
        Public Property Interval As Double
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New Grid
        Public ReadOnly Property MinorTickMark As New Grid
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection
    End Class

    ''' <summary>Grid lines and tick marks alike.</summary>
    Public Class Grid
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property Interval As Double
        Public Property IntervalOffset As Double
    End Class

    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property Text As String
    End Class

    Public Class CustomLabelsCollection
        Inherits Collection(Of CustomLabel)

        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String) As CustomLabel
            Dim l As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text}
            Add(l)
            Return l
        End Function
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
        Public Property Label As String = ""
        Public Property AxisLabel As String = ""
        Public Property Color As Color = Color.Empty
        Public Property CustomProperties As String = ""
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color = Color.Empty

        Public Sub New()
        End Sub
        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = {yValue}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ChartElementCollection(Of DataPoint)

        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim p As New DataPoint(Count + 1, If(y.Length > 0, y(0), 0))
            Add(p)
            Return p
        End Function

        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim x As Double
            If Not Double.TryParse(Convert.ToString(xValue), x) Then x = Count + 1
            ' Only the first y value is kept, while the real control stores every y value passed.
            Add(New DataPoint(x, Convert.ToDouble(yValue(0))))
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property CustomProperties As String = ""
        Public Property Font As Font
        Public Property IsValueShownAsLabel As Boolean
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Palette As ChartColorPalette
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property XAxisType As AxisType
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)

        Public Overloads Function Add(name As String) As ChartArea
            Dim a As New ChartArea(name)
            Add(a)
            Return a
        End Function
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        ''' <summary>A series' points tell the chart of their changes too.</summary>
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Points.Changed = Sub() Changed?.Invoke()
            MyBase.InsertItem(index, item)
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New ChartNamedElementCollection(Of Title)
        Public Property Palette As ChartColorPalette
        Public Property PaletteCustomColors As Color() = {}
        Public Property BackImageTransparentColor As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property TextAntiAliasingQuality As TextAntiAliasingQuality

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            ChartAreas.Changed = AddressOf Invalidate
            Series.Changed = AddressOf Invalidate
            Titles.Changed = AddressOf Invalidate
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Palette is never read here, so EarthTones has no effect, unlike the real Chart, which
        ''' colours by its Palette.
        ''' </summary>
        Private Function PointColour(s As Global.System.Windows.Forms.DataVisualization.Charting.Series, i As Integer) As Color
            If s.Points(i).Color <> Color.Empty Then Return s.Points(i).Color
            If s.Color <> Color.Empty Then Return s.Color
            If PaletteCustomColors IsNot Nothing AndAlso i < PaletteCustomColors.Length Then Return PaletteCustomColors(i)
            Return {Color.SteelBlue, Color.Peru, Color.OliveDrab, Color.IndianRed, Color.SlateGray}(i Mod 5)
        End Function

        ''' <summary>
        ''' No axes, grid lines, tick marks, custom labels, legend, 3D or gradient are drawn, even
        ''' though their properties are kept; the real control draws them.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim top As Integer = 0
            For Each t As Title In Titles
                g.DrawString(t.Text, Font, Brushes.Black, 4, top)
                top += Font.Height + 2
            Next
            If ChartAreas.Count = 0 Then Return
            Dim h As Integer = (ClientSize.Height - top) \ ChartAreas.Count
            For a As Integer = 0 To ChartAreas.Count - 1
                Dim r As New Rectangle(8, top + a * h + 8, ClientSize.Width - 16, h - 16)
                If r.Width < 8 Or r.Height < 8 Then Continue For
                Dim area As String = ChartAreas(a).Name, first As Boolean = a = 0
                For Each s As Global.System.Windows.Forms.DataVisualization.Charting.Series In Series.Where(Function(x) x.ChartArea = area Or (x.ChartArea = "" And first))
                    If s.Points.Count = 0 Then Continue For
                    ' Negative values are drawn by their size, where the real control draws them
                    ' on the other side of the axis.
                    Dim total As Double = s.Points.Sum(Function(p) Math.Abs(p.YValues(0)))
                    Dim most As Double = Math.Max(1, s.Points.Max(Function(p) Math.Abs(p.YValues(0))))
                    Dim start As Single = 0
                    For i As Integer = 0 To s.Points.Count - 1
                        Dim p As DataPoint = s.Points(i)
                        Using b As New SolidBrush(PointColour(s, i))
                            Select Case s.ChartType
                                Case SeriesChartType.Pie
                                    Dim d As Integer = Math.Min(r.Width, r.Height)
                                    Dim sweep As Single = If(total > 0, CSng(360 * Math.Abs(p.YValues(0)) / total), 0)
                                    g.FillPie(b, r.X, r.Y, d, d, start, sweep)
                                    ' Only Label text is drawn, and IsValueShownAsLabel is
                                    ' ignored, unlike the real control, which then shows the
                                    ' value.
                                    g.DrawString(p.Label, Font, Brushes.Black, r.X + d + 4, r.Y + i * (Font.Height + 2))
                                    start += sweep
                                ' Column is drawn as horizontal bars like Bar, while the real
                                ' control draws vertical columns.
                                Case SeriesChartType.Bar, SeriesChartType.Column
                                    Dim bh As Integer = Math.Max(1, r.Height \ s.Points.Count - 2)
                                    g.FillRectangle(b, r.X, r.Y + i * (bh + 2), CInt((r.Width - 100) * Math.Abs(p.YValues(0)) / most), bh)
                                    g.DrawString(p.Label, Font, Brushes.Black, r.X + 2, r.Y + i * (bh + 2))
                                ' Line points are separate markers with no joining line, unlike
                                ' the real Line chart.
                                Case Else
                                    Dim x As Single = r.X + CSng(r.Width * i / Math.Max(1, s.Points.Count - 1))
                                    Dim y As Single = r.Bottom - CSng(r.Height * Math.Abs(p.YValues(0)) / most)
                                    g.FillEllipse(b, x - 3, y - 3, 6, 6)
                                    g.DrawString(p.Label, Font, Brushes.Black, x + 4, y - Font.Height)
                            End Select
                        End Using
                    Next
                Next
            Next
        End Sub
    End Class
End Namespace

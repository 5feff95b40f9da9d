' Stand-in for the Windows Forms chart control (System.Windows.Forms.DataVisualization), whose Mono
' build throws NotImplementedException. It keeps only what frmStabilityCheck sets and draws it
' plainly: the first chart area's axes and titles, grid lines and each series as a line with labels.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum MarkerStyle
        None
        Circle
    End Enum

    ''' <summary>Part of a chart; a change that shows repaints the chart that holds it.</summary>
    Public MustInherit Class ChartElement
        Friend Owner As Chart

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Friend Overridable Sub Attach(ByVal chart As Chart)
            Owner = chart
        End Sub
    End Class

    Public MustInherit Class ChartNamedElement
        Inherits ChartElement
        Public Property Name As String
    End Class

    ''' <summary>The chart's areas, legends, series or titles, each also found by its name.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Private ReadOnly Owner As Chart

        Friend Sub New(ByVal chart As Chart)
            Owner = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element is named '" & name & "'.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            item.Attach(Owner)
            Owner.Invalidate()
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis

        Friend Overrides Sub Attach(ByVal chart As Chart)
            MyBase.Attach(chart)
            AxisX.Attach(chart)
            AxisY.Attach(chart)
        End Sub
    End Class

    Public Class Axis
        Inherits ChartElement
        Public ReadOnly Property CustomLabels As New Collection(Of CustomLabel)
        Public Property Enabled As AxisEnabled
        Public Property LineWidth As Integer = 1
        Public Property Title As String = ""
        Public Property TitleFont As Font = Control.DefaultFont
        ''' <summary>
        ''' IsMarginVisible starts False here, while the library's Axis starts it True; OnPaint
        ''' reads it to leave one step of margin at each end of the X axis.
        ''' </summary>
        Public Property IsMarginVisible As Boolean
        Public ReadOnly Property MajorGrid As New Grid

        Friend Overrides Sub Attach(ByVal chart As Chart)
            MyBase.Attach(chart)
            MajorGrid.Attach(chart)
        End Sub
    End Class

    Public Class Grid
        Inherits ChartElement
        Private _enabled As Boolean = True

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                Changed()
            End Set
        End Property
    End Class

    Public Class CustomLabel
        Public Property Text As String
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Visible As Boolean = True
    End Class

    Public Class DataPoint
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly Series As Series

        Friend Sub New(ByVal owner As Series)
            Series = owner
        End Sub

        ''' <summary>
        ''' AddY returns nothing here, while the library's AddY returns the index of the point it
        ''' added.
        ''' </summary>
        Public Sub AddY(ByVal yValue As Double)
            Add(New DataPoint With {.YValues = {yValue}})
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            Series.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Series.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Private _isValueShownAsLabel As Boolean

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Property ChartArea As String
        Public Property Legend As String
        ''' <summary>
        ''' ChartType defaults to Line here, its only value, while the library's Series defaults to
        ''' Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public ReadOnly Property Points As DataPointCollection
        Public Property IsVisibleInLegend As Boolean = True
        Public Property BorderWidth As Integer = 1
        ''' <summary>
        ''' Color starts Blue here; the library's Series starts with Color.Empty and takes its color
        ''' from the chart's palette when drawn.
        ''' </summary>
        Public Property Color As Color = Color.Blue
        Public Property MarkerBorderColor As Color
        Public Property MarkerColor As Color
        Public Property MarkerStyle As MarkerStyle

        Public Property IsValueShownAsLabel As Boolean
            Get
                Return _isValueShownAsLabel
            End Get
            Set(ByVal value As Boolean)
                _isValueShownAsLabel = value
                Changed()
            End Set
        End Property
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Titles As ChartNamedElementCollection(Of Title)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            Titles = New ChartNamedElementCollection(Of Title)(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Painting uses only the first chart area and draws every series into it as a line,
        ''' whatever its ChartArea or ChartType. Legends, titles, Axis.Enabled, CustomLabels and
        ''' MarkerBorderColor are kept but never drawn, unlike the library's chart.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Return
            Dim area As ChartArea = ChartAreas(0)
            Dim g As Graphics = e.Graphics
            Dim plot As New Rectangle(70, 15, Width - 90, Height - 70)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return

            Dim values As New List(Of Double)
            For Each s As Series In Series
                For Each p As DataPoint In s.Points
                    values.Add(p.YValues(0))
                Next
            Next
            Dim yMin As Double = If(values.Count = 0, 0, values.Min())
            Dim yMax As Double = If(values.Count = 0, 1, values.Max())
            Dim pad As Double = If(yMax > yMin, (yMax - yMin) * 0.1, 1)
            yMin -= pad
            yMax += pad
            Dim toY = Function(v As Double) CSng(plot.Bottom - (v - yMin) / (yMax - yMin) * plot.Height)

            ' Y grid: five steps, each value written at the left of the axis.
            For i As Integer = 0 To 5
                Dim v As Double = yMin + (yMax - yMin) * i / 5
                If area.AxisY.MajorGrid.Enabled Then g.DrawLine(Pens.LightGray, plot.Left, toY(v), plot.Right, toY(v))
                g.DrawString(v.ToString("0.##"), Font, Brushes.Black, plot.Left - 45, toY(v) - 7)
            Next

            For Each s As Series In Series
                Dim n As Integer = s.Points.Count
                Dim margin As Integer = If(area.AxisX.IsMarginVisible, 1, 0)
                Dim points(n - 1) As PointF
                For i As Integer = 0 To n - 1
                    Dim x As Single = CSng(plot.Left + (i + margin) * plot.Width / Math.Max(1, n - 1 + 2 * margin))
                    points(i) = New PointF(x, toY(s.Points(i).YValues(0)))
                    If area.AxisX.MajorGrid.Enabled Then g.DrawLine(Pens.LightGray, x, plot.Top, x, plot.Bottom)
                    g.DrawString((i + 1).ToString(), Font, Brushes.Black, x - 4, plot.Bottom + 4)
                Next
                If n > 1 Then
                    Using pen As New Pen(s.Color, s.BorderWidth)
                        g.SmoothingMode = SmoothingMode.AntiAlias
                        g.DrawLines(pen, points)
                    End Using
                End If
                For i As Integer = 0 To n - 1
                    If s.MarkerStyle = MarkerStyle.Circle Then
                        Using brush As New SolidBrush(s.MarkerColor)
                            g.FillEllipse(brush, points(i).X - 4, points(i).Y - 4, 8, 8)
                        End Using
                    End If
                    If s.IsValueShownAsLabel Then
                        g.DrawString(s.Points(i).YValues(0).ToString(), Font, Brushes.Black, points(i).X + 4, points(i).Y - 18)
                    End If
                Next
            Next

            Using pen As New Pen(Color.Black, area.AxisX.LineWidth)
                g.DrawLine(pen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            End Using
            Using pen As New Pen(Color.Black, area.AxisY.LineWidth)
                g.DrawLine(pen, plot.Left, plot.Top, plot.Left, plot.Bottom)
            End Using

            Dim size As SizeF = g.MeasureString(area.AxisX.Title, area.AxisX.TitleFont)
            g.DrawString(area.AxisX.Title, area.AxisX.TitleFont, Brushes.Black, plot.Left + (plot.Width - size.Width) / 2, Height - size.Height - 4)
            size = g.MeasureString(area.AxisY.Title, area.AxisY.TitleFont)
            g.TranslateTransform(4, plot.Top + (plot.Height + size.Width) / 2)
            g.RotateTransform(-90)
            g.DrawString(area.AxisY.Title, area.AxisY.TitleFont, Brushes.Black, 0, 0)
            g.ResetTransform()
        End Sub
    End Class

End Namespace

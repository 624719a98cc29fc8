' Stand-in for DevExpress XtraCharts (DevExpress.XtraCharts.dll and its UI part): ChartControl
' with Series and SeriesPoint, the XYDiagram, series views and labels that the dashboard sets.
' The chart keeps the series and points that the code adds and draws them plainly: bars, or a
' line for a series whose View is a LineSeriesView, on a value axis from zero, with the argument
' under each point. Axis, label, palette and tooltip settings are plain holders.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Utils

Namespace DevExpress.XtraCharts

    Public Enum NumericFormat
        General
        Scientific
        Currency
        Percent
        Number
    End Enum

    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
    End Enum

    Public Enum SortingMode
        None
        Ascending
        Descending
    End Enum

    ''' <summary>Base of the small setting objects that the designer brackets with BeginInit/EndInit.</summary>
    Public Class ChartElement
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class NumericOptions
        Public Property Format As NumericFormat = NumericFormat.General
    End Class

    Public Class PointOptions
        Public ReadOnly Property ArgumentNumericOptions As New NumericOptions
        Public ReadOnly Property ValueNumericOptions As New NumericOptions
    End Class

    Public Class SeriesLabelBase
        Inherits ChartElement
        Public Property LineVisible As Boolean
        Public Property PointOptions As New PointOptions
    End Class

    Public Class PointSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Class SeriesViewBase
        Inherits ChartElement
        Public Property Color As Color = Color.Empty
    End Class

    Public Class MarkerOptions
        Public Property Size As Integer = 8
        Public Property Visible As Boolean = True
    End Class

    Public Class LineSeriesView
        Inherits SeriesViewBase
        Public ReadOnly Property LineMarkerOptions As New MarkerOptions
        Public Property MarkerVisibility As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class ScrollingRange
        Public Property SideMarginsEnabled As Boolean
    End Class

    Public Class AxisRange
        Public Property SideMarginsEnabled As Boolean
        Public ReadOnly Property ScrollingRange As New ScrollingRange
    End Class

    Public Class Axis
        Public ReadOnly Property NumericOptions As New NumericOptions
        Public ReadOnly Property Range As New AxisRange
        Public Property VisibleInPanesSerializable As String = ""
    End Class

    Public Class XYDiagram
        Inherits ChartElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class CrosshairOptions
        Public Property ArgumentLineColor As Color = Color.Empty
        Public Property ValueLineColor As Color = Color.Empty
    End Class

    Public Class ChartToolTipOptions
        Public Property ShowForPoints As Boolean = True
    End Class

    Public Class SeriesPoint
        Public Sub New(ByVal argument As Object, ByVal ParamArray values As Double())
            Me.Argument = Convert.ToString(argument)
            Me.Values = values
        End Sub
        Public ReadOnly Property Argument As String
        Public ReadOnly Property Values As Double()
    End Class

    Public Class SeriesPointCollection
        Inherits Collection(Of SeriesPoint)
        Friend Owner As Series

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SeriesPoint)
            MyBase.InsertItem(index, item)
            Owner.Redraw()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Owner.Redraw()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner.Redraw()
        End Sub
    End Class

    ''' <summary>The settings that new series take (only its label here).</summary>
    Public Class SeriesBase
        Inherits ChartElement
        Public Property Label As SeriesLabelBase
        Public Property LabelsVisibility As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowInLegend As Boolean = True
        Public Property View As SeriesViewBase
        Public Property ArgumentScaleType As ScaleType = ScaleType.Auto
        Public Property ValueScaleType As ScaleType = ScaleType.Numerical
    End Class

    Public Class Series
        Inherits SeriesBase
        Friend Chart As ChartControl
        Private mSorting As SortingMode = SortingMode.None

        Public Sub New()
            Points = New SeriesPointCollection With {.Owner = Me}
        End Sub

        Public Property Name As String = ""
        Public ReadOnly Property Points As SeriesPointCollection

        ''' <summary>Ascending or Descending sorts the points by argument; None keeps them in the
        ''' order added.</summary>
        Public Property SeriesPointsSorting As SortingMode
            Get
                Return mSorting
            End Get
            Set(ByVal value As SortingMode)
                mSorting = value
                Redraw()
            End Set
        End Property

        Friend Function PointsInOrder() As List(Of SeriesPoint)
            Dim list As New List(Of SeriesPoint)(Points)
            ' Arguments are compared as text in the current culture, because SeriesPoint stores
            ' each argument as a string. So "10" sorts ahead of "9", whereas DevExpress orders
            ' numeric and date arguments by their values.
            If mSorting = SortingMode.Ascending Then list.Sort(Function(a, b) String.Compare(a.Argument, b.Argument, StringComparison.CurrentCulture))
            If mSorting = SortingMode.Descending Then list.Sort(Function(a, b) String.Compare(b.Argument, a.Argument, StringComparison.CurrentCulture))
            Return list
        End Function

        Friend Sub Redraw()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly mChart As ChartControl

        Friend Sub New(ByVal chart As ChartControl)
            mChart = chart
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Chart = mChart
            MyBase.InsertItem(index, item)
            mChart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mChart.Invalidate()
        End Sub
    End Class

    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly SeriesColors As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple}

        Public Sub New()
            Series = New SeriesCollection(Me)
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Series As SeriesCollection
        Public Property Diagram As Object
        Public Property PaletteName As String = ""
        Public Property CrosshairEnabled As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions
        Public Property ToolTipEnabled As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property ToolTipOptions As New ChartToolTipOptions
        Public ReadOnly Property SeriesTemplate As New SeriesBase

        ''' <summary>The designer's list of series.</summary>
        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(ByVal value As Series())
                Series.Clear()
                For Each s As Series In value
                    Series.Add(s)
                Next
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        ''' <summary>Draws every series: the value axis from zero to the largest value, each point's
        ''' argument under it, a bar per point (side by side when there are several series) or a
        ''' line through the points of a LineSeriesView series.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim plot As New Rectangle(60, 10, Width - 75, Height - 40)
            If plot.Width <= 10 OrElse plot.Height <= 10 Then Exit Sub

            Dim arguments As New List(Of String)
            Dim maxValue As Double = 0
            For Each s As Series In Series
                For Each p As SeriesPoint In s.PointsInOrder()
                    If Not arguments.Contains(p.Argument) Then arguments.Add(p.Argument)
                    If p.Values.Length > 0 Then maxValue = Math.Max(maxValue, p.Values(0))
                Next
            Next
            If maxValue <= 0 Then maxValue = 1

            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            For i As Integer = 0 To 4
                Dim y As Single = plot.Bottom - CSng(plot.Height * i / 4)
                g.DrawLine(Pens.LightGray, plot.Left + 1, y, plot.Right, y)
                g.DrawString((maxValue * i / 4).ToString("n0"), Font, Brushes.Black, 2, y - 7)
            Next
            If arguments.Count = 0 Then Exit Sub

            Dim slot As Single = CSng(plot.Width / arguments.Count)
            For i As Integer = 0 To arguments.Count - 1
                Dim size As SizeF = g.MeasureString(arguments(i), Font)
                g.DrawString(arguments(i), Font, Brushes.Black, plot.Left + slot * i + (slot - size.Width) / 2, plot.Bottom + 3)
            Next

            Dim barSeries As List(Of Series) = Series.Where(Function(s) Not TypeOf s.View Is LineSeriesView).ToList()
            For n As Integer = 0 To Series.Count - 1
                Dim s As Series = Series(n)
                Dim seriesColor As Color = If(s.View IsNot Nothing AndAlso Not s.View.Color.IsEmpty, s.View.Color, SeriesColors(n Mod SeriesColors.Length))
                Dim lastPoint As PointF = PointF.Empty
                For Each p As SeriesPoint In s.PointsInOrder()
                    If p.Values.Length = 0 Then Continue For
                    Dim i As Integer = arguments.IndexOf(p.Argument)
                    ' Only the first value of each point is drawn. A negative value is drawn with
                    ' no height, because the value axis starts at zero and tops out at the largest
                    ' first value (1 when none is above zero). A DevExpress chart draws negative
                    ' values below the zero line.
                    Dim h As Single = CSng(plot.Height * Math.Max(0, p.Values(0)) / maxValue)
                    If TypeOf s.View Is LineSeriesView Then
                        Dim pt As New PointF(plot.Left + slot * i + slot / 2, plot.Bottom - h)
                        Using pen As New Pen(seriesColor, 2)
                            If Not lastPoint.IsEmpty Then g.DrawLine(pen, lastPoint, pt)
                        End Using
                        lastPoint = pt
                    Else
                        Dim barWidth As Single = slot * 0.8F / Math.Max(1, barSeries.Count)
                        Dim x As Single = plot.Left + slot * i + slot * 0.1F + barWidth * barSeries.IndexOf(s)
                        Using brush As New SolidBrush(seriesColor)
                            g.FillRectangle(brush, x, plot.Bottom - h, barWidth, h)
                        End Using
                    End If
                Next
            Next
        End Sub
    End Class

End Namespace

' Stand-in for the framework's charting library (System.Windows.Forms.DataVisualization.Charting),
' which is an empty shell under Mono. It holds only the members that SPEStick calls: the named
' elements, their collections, the axes with their automatic scale, the series and their points.
Imports System.Collections.ObjectModel

''' <summary>
''' Imitates the charting library's named elements, their collections, axes, series and data points.
''' Each collection rejects a second element of a name it already holds and ties each element it
''' takes to its chart. Adding or clearing elements, adding a point, moving a point's X or setting
''' an axis limit invalidates that chart. An axis whose Minimum or Maximum is NaN gets that limit in
''' Recalculate from the enabled series' points. Recalculate rounds it out to an interval of 1, 2, 5
''' or 10 times a power of ten.
''' </summary>
Public Enum ChartDashStyle
    NotSet
    Dash
    Solid
End Enum

Public Enum IntervalAutoMode
    FixedCount
    VariableCount
End Enum

''' <summary>
''' Holds only Line, whereas the library's SeriesChartType also has Point, Column, Spline and many
''' other chart types.
''' </summary>
Public Enum SeriesChartType
    Line
End Enum

''' <summary>
''' An element that a chart collection holds under a unique name.
''' </summary>
Public MustInherit Class ChartNamedElement
    Public Property Name As String = ""
    Friend Chart As Chart

    Friend Sub Invalidate()
        If Chart IsNot Nothing Then Chart.Invalidate()
    End Sub
End Class

''' <summary>
''' Chart areas, legends and series: adding a second element of a name that is already there
''' throws ArgumentException.
''' </summary>
Public Class ChartNamedElementCollection(Of T As {ChartNamedElement, New})
    Inherits Collection(Of T)
    Private ReadOnly Chart As Chart

    Friend Sub New(chart As Chart)
        Me.Chart = chart
    End Sub

    Public Overloads Function Add(name As String) As T
        Dim element As New T With {.Name = name}
        Add(element)
        Return element
    End Function

    Protected Overrides Sub InsertItem(index As Integer, item As T)
        If Me.Any(Function(element) element.Name = item.Name) Then
            Throw New ArgumentException(String.Format("An element named '{0}' already exists in the collection.", item.Name))
        End If
        item.Chart = Chart
        MyBase.InsertItem(index, item)
        Chart.Invalidate()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        Chart.Invalidate()
    End Sub
End Class

Public Class SeriesCollection
    Inherits ChartNamedElementCollection(Of Series)

    Friend Sub New(chart As Chart)
        MyBase.New(chart)
    End Sub
End Class

Public Class Legend
    Inherits ChartNamedElement
    Public Property Alignment As StringAlignment = StringAlignment.Near
End Class

Public Class Series
    Inherits ChartNamedElement
    Public Property ChartArea As String = ""
    Public Property ChartType As SeriesChartType
    Public Property Legend As String = ""
    Public Property Color As Color = Color.Black
    Public Property Enabled As Boolean = True
    Public Property BorderWidth As Integer = 1
    Public ReadOnly Property Points As DataPointCollection

    Public Sub New()
        Points = New DataPointCollection(Me)
    End Sub
End Class

Public Class DataPoint
    Friend Series As Series
    Private x As Double

    Public Property XValue As Double
        Get
            Return x
        End Get
        Set(value As Double)
            x = value
            If Series IsNot Nothing Then Series.Invalidate()
        End Set
    End Property

    Public Property YValues As Double() = {0.0}
End Class

Public Class DataPointCollection
    Inherits Collection(Of DataPoint)
    Private ReadOnly Series As Series

    Friend Sub New(series As Series)
        Me.Series = series
    End Sub

    Public Function AddXY(xValue As Double, yValue As Double) As Integer
        Add(New DataPoint With {.XValue = xValue, .YValues = {yValue}})
        Return Count - 1
    End Function

    Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
        item.Series = Series
        MyBase.InsertItem(index, item)
        Series.Invalidate()
    End Sub
End Class

Public Class Grid
    Public Property LineColor As Color = Color.Black
    Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid

    Friend Function CreatePen() As Pen
        Return CreatePen(LineColor, LineDashStyle)
    End Function

    Friend Shared Function CreatePen(color As Color, style As ChartDashStyle) As Pen
        Return New Pen(color) With {.DashStyle = If(style = ChartDashStyle.Dash, Drawing2D.DashStyle.Dash, Drawing2D.DashStyle.Solid)}
    End Function
End Class

Public Class TickMark
    Inherits Grid
End Class

Public Class AxisScaleBreakStyle
    Inherits Grid
End Class

Public Class LabelStyle
    Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
End Class

''' <summary>
''' An axis with a Minimum or Maximum of Double.NaN takes that limit from the points of the
''' enabled series of its chart area, rounded out to the label interval; reading it back after
''' RecalculateAxesScale or a paint gives that number.
''' </summary>
Public Class Axis
    Private ReadOnly Area As ChartArea
    Private ReadOnly Value As Func(Of DataPoint, Double)
    Private SetMinimum As Double = Double.NaN
    Private SetMaximum As Double = Double.NaN
    Private ScaleMinimum As Double = Double.NaN
    Private ScaleMaximum As Double = Double.NaN
    Friend Interval As Double = 1

    Public Property Title As String = ""
    Public Property TitleFont As Font = New Font("Microsoft Sans Serif", 8)
    Public Property IsLabelAutoFit As Boolean = True
    Public Property IsStartedFromZero As Boolean = True
    Public Property IntervalAutoMode As IntervalAutoMode
    Public ReadOnly Property LabelStyle As New LabelStyle
    Public ReadOnly Property MajorGrid As New Grid
    Public ReadOnly Property MajorTickMark As New TickMark
    Public ReadOnly Property ScaleBreakStyle As New AxisScaleBreakStyle

    Friend Sub New(area As ChartArea, value As Func(Of DataPoint, Double))
        Me.Area = area
        Me.Value = value
    End Sub

    Public Property Minimum As Double
        Get
            Return If(Double.IsNaN(SetMinimum), ScaleMinimum, SetMinimum)
        End Get
        Set(value As Double)
            SetMinimum = value
            Area.Invalidate()
        End Set
    End Property

    Public Property Maximum As Double
        Get
            Return If(Double.IsNaN(SetMaximum), ScaleMaximum, SetMaximum)
        End Get
        Set(value As Double)
            SetMaximum = value
            Area.Invalidate()
        End Set
    End Property

    Friend Sub Recalculate()
        Dim low As Double = SetMinimum
        Dim high As Double = SetMaximum
        If Double.IsNaN(low) OrElse Double.IsNaN(high) Then
            Dim values As List(Of Double) = Area.EnabledSeries().SelectMany(Function(s) s.Points).Select(Value).ToList()
            If IsStartedFromZero OrElse values.Count = 0 Then values.Add(0)
            If Double.IsNaN(low) Then low = values.Min()
            If Double.IsNaN(high) Then high = values.Max()
        End If
        If Not high > low Then high = low + 1

        ' About eight intervals of 1, 2 or 5 times a power of ten.
        Dim rough As Double = (high - low) / 8
        Dim magnitude As Double = 10 ^ Math.Floor(Math.Log10(rough))
        Interval = {1, 2, 5, 10}.Select(Function(m) m * magnitude).First(Function(i) i >= rough)

        ScaleMinimum = If(Double.IsNaN(SetMinimum), Math.Floor(low / Interval) * Interval, low)
        ScaleMaximum = If(Double.IsNaN(SetMaximum), Math.Ceiling(high / Interval) * Interval, high)
    End Sub

    ''' <summary>
    ''' The label values: the multiples of the interval within the scale.
    ''' </summary>
    Friend Function Labels() As IEnumerable(Of Double)
        Dim first As Double = Math.Ceiling(ScaleMinimum / Interval - 0.000001)
        Dim last As Double = Math.Floor(ScaleMaximum / Interval + 0.000001)
        Return Enumerable.Range(0, CInt(Math.Max(0, last - first + 1))).Select(Function(i) Math.Round((first + i) * Interval, 10))
    End Function

    Friend Function Position(v As Double, start As Single, length As Single) As Single
        Return CSng(start + (v - ScaleMinimum) / (ScaleMaximum - ScaleMinimum) * length)
    End Function
End Class

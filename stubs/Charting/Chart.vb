' Stand-in for the framework's charting library (System.Windows.Forms.DataVisualization.Charting),
' which is an empty shell under Mono. The chart control paints its first chart area (border, axes
' with their labels, grid lines and titles, the enabled line series) and a legend of the enabled
' series; its serializer keeps the series and their points in an XML file.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class ChartArea
    Inherits ChartNamedElement
    Public Property BorderColor As Color = Color.Black
    Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.NotSet
    Public ReadOnly Property AxisX As Axis
    Public ReadOnly Property AxisY As Axis

    Public Sub New()
        AxisX = New Axis(Me, Function(p) p.XValue)
        AxisY = New Axis(Me, Function(p) p.YValues(0))
    End Sub

    Friend Function EnabledSeries() As IEnumerable(Of Series)
        If Chart Is Nothing Then Return Enumerable.Empty(Of Series)()
        Return Chart.Series.Where(Function(s) s.Enabled AndAlso s.ChartArea = Name)
    End Function

    Public Sub RecalculateAxesScale()
        AxisX.Recalculate()
        AxisY.Recalculate()
    End Sub

    Friend Sub Paint(g As Graphics, bounds As Rectangle)
        RecalculateAxesScale()
        Dim yLabelWidth As Single = AxisY.Labels().Select(Function(v) g.MeasureString(v.ToString(), AxisY.LabelStyle.Font).Width).DefaultIfEmpty(0).Max()
        Dim left As Single = bounds.Left + g.MeasureString(AxisY.Title, AxisY.TitleFont).Height + yLabelWidth + 14
        Dim bottom As Single = bounds.Bottom - g.MeasureString(AxisX.Title, AxisX.TitleFont).Height - AxisX.LabelStyle.Font.GetHeight(g) - 14
        Dim plot As New RectangleF(left, bounds.Top + 10, bounds.Right - 10 - left, bottom - bounds.Top - 10)
        If plot.Width < 10 OrElse plot.Height < 10 Then Exit Sub

        ' Grid lines and number labels of both axes
        For Each v As Double In AxisX.Labels()
            Dim x As Single = AxisX.Position(v, plot.Left, plot.Width)
            Using pen As Pen = AxisX.MajorGrid.CreatePen()
                g.DrawLine(pen, x, plot.Top, x, plot.Bottom)
            End Using
            Dim size As SizeF = g.MeasureString(v.ToString(), AxisX.LabelStyle.Font)
            g.DrawString(v.ToString(), AxisX.LabelStyle.Font, Brushes.Black, x - size.Width / 2, plot.Bottom + 4)
        Next
        For Each v As Double In AxisY.Labels()
            Dim y As Single = AxisY.Position(v, plot.Bottom, -plot.Height)
            Using pen As Pen = AxisY.MajorGrid.CreatePen()
                g.DrawLine(pen, plot.Left, y, plot.Right, y)
            End Using
            Dim size As SizeF = g.MeasureString(v.ToString(), AxisY.LabelStyle.Font)
            g.DrawString(v.ToString(), AxisY.LabelStyle.Font, Brushes.Black, plot.Left - 4 - size.Width, y - size.Height / 2)
        Next

        ' Axis titles, the Y title turned upwards
        Dim xTitle As SizeF = g.MeasureString(AxisX.Title, AxisX.TitleFont)
        g.DrawString(AxisX.Title, AxisX.TitleFont, Brushes.Black, plot.Left + (plot.Width - xTitle.Width) / 2, bounds.Bottom - xTitle.Height - 2)
        Dim yTitle As SizeF = g.MeasureString(AxisY.Title, AxisY.TitleFont)
        Dim state As Drawing2D.GraphicsState = g.Save()
        g.TranslateTransform(bounds.Left + 2, plot.Top + (plot.Height + yTitle.Width) / 2)
        g.RotateTransform(-90)
        g.DrawString(AxisY.Title, AxisY.TitleFont, Brushes.Black, 0, 0)
        g.Restore(state)

        ' The line series, clipped to the plot
        state = g.Save()
        g.SetClip(plot)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Every enabled series is drawn as a plain line whatever its ChartType, unlike the
        ' library, which renders each series by its chart type.
        For Each s As Series In EnabledSeries()
            If s.Points.Count < 2 Then Continue For
            Dim line As PointF() = s.Points.Select(Function(p) New PointF(AxisX.Position(p.XValue, plot.Left, plot.Width),
                                                                        AxisY.Position(p.YValues(0), plot.Bottom, -plot.Height))).ToArray()
            Using pen As New Pen(s.Color, s.BorderWidth)
                g.DrawLines(pen, line)
            End Using
        Next
        g.Restore(state)

        Using pen As Pen = Grid.CreatePen(BorderColor, BorderDashStyle)
            g.DrawRectangle(pen, plot.X, plot.Y, plot.Width, plot.Height)
        End Using
    End Sub
End Class

Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
    Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
    Public ReadOnly Property Series As SeriesCollection
    Public ReadOnly Property Serializer As ChartSerializer

    Public Sub New()
        ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
        Legends = New ChartNamedElementCollection(Of Legend)(Me)
        Series = New SeriesCollection(Me)
        Serializer = New ChartSerializer(Me)
        BackColor = Color.White
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        ' The whole control is drawn, also where DrawToBitmap's clip is taken from the control's
        ' bounds within its parent.
        g.ResetClip()
        Dim bounds As Rectangle = ClientRectangle

        ' The legend, docked right: a line in each enabled series' colour and its name
        If Legends.Count > 0 Then
            Dim entries As Series() = Series.Where(Function(s) s.Enabled).ToArray()
            If entries.Length > 0 Then
                Dim lineHeight As Single = Font.GetHeight(g) + 4
                Dim width As Single = entries.Max(Function(s) g.MeasureString(s.Name, Font).Width) + 40
                Dim height As Single = lineHeight * entries.Length
                Dim top As Single
                ' Only the first legend is drawn, always at the right edge, with its Alignment
                ' placing it vertically; the library draws each legend by its own docking
                ' settings.
                Select Case Legends(0).Alignment
                    Case StringAlignment.Near : top = 10
                    Case StringAlignment.Center : top = (bounds.Height - height) / 2
                    Case Else : top = bounds.Height - height - 10
                End Select
                Dim left As Single = bounds.Right - width - 5
                For Each s As Series In entries
                    Using pen As New Pen(s.Color, 2)
                        g.DrawLine(pen, left, top + lineHeight / 2, left + 25, top + lineHeight / 2)
                    End Using
                    g.DrawString(s.Name, Font, Brushes.Black, left + 30, top + 2)
                    top += lineHeight
                Next
                bounds.Width -= CInt(width) + 10
            End If
        End If

        ' Only the first chart area is painted in this stub; the library lays out and draws every
        ' chart area in the collection.
        If ChartAreas.Count > 0 Then ChartAreas(0).Paint(g, bounds)
    End Sub
End Class

''' <summary>
''' Saves every series, with its properties and points, as XML; loading replaces all series with
''' those of the file, while chart areas and legends stay.
''' </summary>
Public Class ChartSerializer
    Private ReadOnly Chart As Chart
    ''' <summary>
    ''' This stub never reads this list, so Save writes every series and point whatever it holds,
    ''' unlike the library's serializer, which leaves the listed content out of the file.
    ''' </summary>
    Public Property NonSerializableContent As String = ""

    Friend Sub New(chart As Chart)
        Me.Chart = chart
    End Sub

    Public Sub Save(fileName As String)
        Dim doc As XDocument =
            <?xml version="1.0" encoding="utf-8"?>
            <Chart>
                <%= From s In Chart.Series Select
                    <Series Name=<%= s.Name %> ChartType=<%= s.ChartType.ToString() %> ChartArea=<%= s.ChartArea %>
                        Legend=<%= s.Legend %> Color=<%= s.Color.ToArgb() %> Enabled=<%= s.Enabled %> BorderWidth=<%= s.BorderWidth %>>
                        <%= From p In s.Points Select <DataPoint XValue=<%= p.XValue %> YValues=<%= p.YValues(0) %>/> %>
                    </Series> %>
            </Chart>
        doc.Save(fileName)
    End Sub

    Public Sub Load(fileName As String)
        Dim doc As XDocument = XDocument.Load(fileName)
        Chart.Series.Clear()
        For Each element As XElement In doc.<Chart>.<Series>
            Dim s As Series = Chart.Series.Add(element.@Name)
            s.ChartType = CType([Enum].Parse(GetType(SeriesChartType), element.@ChartType), SeriesChartType)
            s.ChartArea = element.@ChartArea
            s.Legend = element.@Legend
            s.Color = Color.FromArgb(CInt(element.Attribute("Color")))
            s.Enabled = CBool(element.Attribute("Enabled"))
            s.BorderWidth = CInt(element.Attribute("BorderWidth"))
            For Each p As XElement In element.<DataPoint>
                s.Points.AddXY(CDbl(p.Attribute("XValue")), CDbl(p.Attribute("YValues")))
            Next
        Next
    End Sub
End Class

''' <summary>
''' The chart's features, on the curve of a short CV measurement against the device stand-in.
''' </summary>
Public Class ChartTests
    Inherits FormTest

    ''' <summary>
    ''' After one short CV measurement, the chart holds three series: the placeholder named " " that
    ''' the form starts with, the raw curve and the filtered trend.
    ''' </summary>
    Private Sub Measured()
        Start()
        Connect()
        MeasureCV()
    End Sub

    <Fact>
    Public Sub ClearAsksFirst()
        Measured()
        ' Answering No keeps all three series. Answering Yes leaves only the placeholder.
        Assert.Equal("Clear all Plots?", Confirm(Sub() Form.ToolStripButton_Clear.PerformClick(), "No"))
        Assert.Equal(3, Form.Chart1.Series.Count)
        Confirm(Sub() Form.ToolStripButton_Clear.PerformClick(), "Yes")
        Assert.Equal(" ", Form.Chart1.Series.Single().Name)
    End Sub

    ''' <summary>
    ''' Each series: its name, whether it is drawn, its colour and its points.
    ''' </summary>
    Private Function Plotted() As String()
        ' Flattens each series to one string so that two snapshots compare with a single
        ' Assert.Equal. ToArgb compares the colour exactly, not by name.
        Return Form.Chart1.Series.Select(Function(s) String.Join(" ", s.Name, s.Enabled, s.Color.ToArgb(),
            String.Join(";", s.Points.Select(Function(p) p.XValue & "," & p.YValues(0))))).ToArray()
    End Function

    <Fact>
    Public Sub OpenGivesBackWhatSaveWrote()
        Measured()
        Dim before As String() = Plotted()
        Dim file As String = Path.Combine(Folder, "run.spe")
        ChooseFile(Sub() Form.ToolStripButton_Save.PerformClick(), file)
        Confirm(Sub() Form.ToolStripButton_Clear.PerformClick(), "Yes")
        ' Reading the saved file back after a Clear must restore every name, enabled flag, colour
        ' and point.
        ChooseFile(Sub() Form.ToolStripButton_Open.PerformClick(), file)
        Assert.Equal(before, Plotted())
        Assert.Equal(3, before.Length)
    End Sub

    <Fact>
    Public Sub ExportPNGDrawsTheCurve()
        Measured()
        Dim file As String = Path.Combine(Folder, "plot.png")
        ChooseFile(Sub() Form.ToolStripButton_PNG.PerformClick(), file)
        ' The first measurement is drawn in red.
        Using image As New Bitmap(file)
            Dim red As Integer = 0
            For x As Integer = 0 To image.Width - 1
                For y As Integer = 0 To image.Height - 1
                    Dim c As Color = image.GetPixel(x, y)
                    ' Counts only strongly red pixels; 500 is a floor, so the curve must really be
                    ' drawn and not just a legend mark.
                    If c.R > 200 AndAlso c.G < 80 AndAlso c.B < 80 Then red += 1
                Next
            Next
            ' The export keeps the chart's own size.
            Assert.Equal(Form.Chart1.Size, image.Size)
            Assert.True(red > 500, red & " red pixels")
        End Using
    End Sub

    <Fact>
    Public Sub ExportCSVWritesTheTable()
        Measured()
        Dim file As String = Path.Combine(Folder, "data.csv")
        ChooseFile(Sub() Form.ToolStripButton_CSV.PerformClick(), file)
        Dim lines As String() = IO.File.ReadAllLines(file)
        ' In the CSV, a tab in the trend's name becomes ';' and each row ends with a separator.
        Assert.Equal(Form.Chart1.Series(2).Name.Replace(vbTab, ";") & ";", lines(0))
        Assert.Equal("Voltage[mV];RAW[nA];Filtered[nA];", lines(1))
        Assert.Equal("-1;-110;-110;", lines(2))
        Assert.Equal("-20;-300;-300;", lines(21))
        Assert.Equal(";;;", lines(102))
    End Sub

    <Fact>
    Public Sub CopyPutsTheTableOnTheClipboard()
        Measured()
        Form.ToolStripButton_Copy.PerformClick()
        ' The clipboard gets the same table, but with tabs and CR LF, and the name keeps its own
        ' tab.
        Dim lines As String() = Clipboard.GetText().Split({vbNewLine}, StringSplitOptions.None)
        Assert.Equal(Form.Chart1.Series(2).Name & vbTab, lines(0))
        Assert.Equal("Voltage[mV]" & vbTab & "RAW[nA]" & vbTab & "Filtered[nA]" & vbTab, lines(1))
        Assert.Equal("-1" & vbTab & "-110" & vbTab & "-110" & vbTab, lines(2))
    End Sub

    <Fact>
    Public Sub ViewFollowsItsFields()
        Start()
        Dim area As ChartArea = Form.Chart1.ChartAreas(0)
        Form.NumericUpDown_CMax.Value = 2000
        Form.NumericUpDown_CMin.Value = -300
        ' The current fields set the Y limits directly.
        Assert.Equal({-300.0, 2000.0}, {area.AxisY.Minimum, area.AxisY.Maximum})

        Form.NumericUpDown_CV_E1.Value = 300
        ' The X range follows the active tab's E1 and E2, smaller first. On CV, the default E2 of
        ' -50 and the new E1 of 300 give -50 to 300. On SWV, E2 set to -700 and the default E1 of
        ' 50 give -700 to 50.
        Assert.Equal({-50.0, 300.0}, {area.AxisX.Minimum, area.AxisX.Maximum})
        Form.TabControl1.SelectedTab = Form.Tab_SWV
        Form.NumericUpDown_SWV_E2.Value = -700
        Assert.Equal({-700.0, 50.0}, {area.AxisX.Minimum, area.AxisX.Maximum})
    End Sub

    <Fact>
    Public Sub FitChartTakesTheRangeOfTheCurve()
        Start()
        Connect()
        Form.CheckBox_FIT.Checked = True
        MeasureCV()
        ' The curve tops out at 300 nA. Imax takes the fitted top; its change then fixes both
        ' limits at the fields' values, so Imin keeps its -1000.
        Assert.Equal(300D, Form.NumericUpDown_CMax.Value)
        Assert.Equal({-1000.0, 300.0}, {Form.Chart1.ChartAreas(0).AxisY.Minimum, Form.Chart1.ChartAreas(0).AxisY.Maximum})
    End Sub

    <Fact>
    Public Sub AverageFilterRedrawsTheTrend()
        Measured()
        Form.NumericUpDown_Filter.Value = 5
        ' A width of 5 averages the two points before, the point itself and the two after. Point
        ' 10 takes points 8 to 12.
        Dim raw As Series = Form.Chart1.Series(1)
        Dim trend As Series = Form.Chart1.Series(2)
        ' After the redraw, the trend has one point per raw point.
        Assert.Equal(raw.Points.Count, trend.Points.Count)
        Assert.Equal(raw.Points(10).XValue, trend.Points(10).XValue)
        Assert.Equal(Math.Floor(Enumerable.Range(8, 5).Sum(Function(i) raw.Points(i).YValues(0)) / 5), trend.Points(10).YValues(0))
        ' At the start the window is clamped to the first point.
        Assert.Equal((raw.Points(0).YValues(0) * 3 + raw.Points(1).YValues(0) + raw.Points(2).YValues(0)) \ 5, trend.Points(0).YValues(0))
    End Sub
End Class

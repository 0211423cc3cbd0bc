' Drives the chart side of the main form: it fits the voltage axis to the potentials entered on
' the selected CV or SWV tab, applies manual or automatic current-axis limits, rebuilds each
' filtered trace from its raw trace, and saves, loads, images and exports the plotted series. The
' chart is treated as one dummy series at index 0 followed by pairs: a raw series at each odd
' index c and its filtered companion at c + 1. The trendline, CSV and clipboard code all walk
' these pairs in steps of two from index 1. Exports call ChartDrawTrendlines first so the filtered
' column matches the current raw points, and a successful save clears Data_Notsaved, which the
' closing check reads.
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel
Imports System.Math

Partial Public Class Form1

#Region "PLOT THINGS"
    ''' <summary>
    ''' Sets the X axis to span the lowest and highest of the three potentials of whichever
    ''' measurement tab is selected. For example, E0 = 0, E1 = 800, E2 = -200 gives an axis from
    ''' -200 to 800.
    ''' </summary>
    Private Sub Chart_FitXAxis()
        If Chart1.ChartAreas.Count = 0 Then Exit Sub
        Dim E_min As Double
        Dim E_max As Double

        ' If neither the CV tab nor the SWV tab is selected, both limits keep their default of 0
        ' and the axis is set to 0..0.
        If TabControl1.SelectedTab Is Tab_CV Then
            E_min = NumericUpDown_CV_E0.Value
            If NumericUpDown_CV_E1.Value < E_min Then E_min = NumericUpDown_CV_E1.Value
            If NumericUpDown_CV_E2.Value < E_min Then E_min = NumericUpDown_CV_E2.Value
            E_max = NumericUpDown_CV_E0.Value
            If NumericUpDown_CV_E1.Value > E_max Then E_max = NumericUpDown_CV_E1.Value
            If NumericUpDown_CV_E2.Value > E_max Then E_max = NumericUpDown_CV_E2.Value
        End If

        If TabControl1.SelectedTab Is Tab_SWV Then
            E_min = NumericUpDown_SWV_E0.Value
            If NumericUpDown_SWV_E1.Value < E_min Then E_min = NumericUpDown_SWV_E1.Value
            If NumericUpDown_SWV_E2.Value < E_min Then E_min = NumericUpDown_SWV_E2.Value
            E_max = NumericUpDown_SWV_E0.Value
            If NumericUpDown_SWV_E1.Value > E_max Then E_max = NumericUpDown_SWV_E1.Value
            If NumericUpDown_SWV_E2.Value > E_max Then E_max = NumericUpDown_SWV_E2.Value
        End If

        Chart1.ChartAreas(0).AxisX.Maximum = E_max
        Chart1.ChartAreas(0).AxisX.Minimum = E_min
    End Sub
    ''' <summary>
    ''' Assumes the layout of dummy series plus raw/filtered pairs. With 5 series, i takes 1 and 3,
    ''' updating series 2 from 1 and series 4 from 3.
    ''' </summary>
    Private Sub ChartDrawTrendlines()

        Dim i As Integer
        Dim seriesCount As Integer

        seriesCount = Chart1.Series.Count
        ' Zero or one series means only the dummy plot is present, so there is nothing to filter.
        If seriesCount <= 1 Then Exit Sub

        For i = 1 To seriesCount - 1 Step 2
            Call ChartDrawTrendline(i)
        Next i

    End Sub
    ''' <summary>
    ''' Fills series sernum + 1 point by point, taking the X of raw point i and the value CalcMean
    ''' returns for (sernum, i). The filtered series is grown only when it is too short, and
    ''' existing points are overwritten in place, so repeated calls update rather than duplicate.
    ''' </summary>
    Private Sub ChartDrawTrendline(sernum As Integer)

        Dim i As Integer
        Dim pnum As Integer
        ' volt and curr are Long, so the raw X value and the computed mean are rounded to whole
        ' numbers before being stored.
        Dim volt As Long
        Dim curr As Long
        Dim points As DataVisualization.Charting.DataPointCollection

        points = Chart1.Series(sernum).Points
        pnum = points.Count - 1

        For i = 0 To pnum

            volt = points(i).XValue
            curr = CalcMean(sernum, i)

            ' A point is appended only when index i does not exist yet. The two assignments below
            ' then apply to both new and existing points.
            If Chart1.Series(sernum + 1).Points.Count <= i Then
                Chart1.Series(sernum + 1).Points.AddXY(volt, curr)
            End If
            Chart1.Series(sernum + 1).Points.Item(i).XValue = volt
            Chart1.Series(sernum + 1).Points.Item(i).YValues(0) = curr

        Next i

    End Sub
#End Region

#Region "CHART CONTROL GUI"

    Private Sub CheckBox_FIT_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_FIT.CheckedChanged
        If CheckBox_FIT.Checked Then
            ' NaN limits let the chart scale the current axis automatically to the data.
            Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
            Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
        Else
            ' When FIT is unchecked, the manual limits from the two spinners are applied.
            Chart1.ChartAreas(0).AxisY.Minimum = NumericUpDown_CMin.Value
            Chart1.ChartAreas(0).AxisY.Maximum = NumericUpDown_CMax.Value
        End If
    End Sub

    Private Sub NumericUpDown_CMin_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_CMin.ValueChanged
        ' Any manual edit switches off automatic fitting. If FIT was on, its handler also applies
        ' the spinner limits.
        CheckBox_FIT.Checked = False
        ' Keeps a gap of at least 100 between the limits: CMin = -500 makes -400 the lowest value
        ' CMax will accept.
        NumericUpDown_CMax.Minimum = NumericUpDown_CMin.Value + 100
        ' The guard skips the axis update while the chart has no chart area.
        If Chart1.ChartAreas.Count = 0 Then Exit Sub
        Chart1.ChartAreas(0).AxisY.Minimum = NumericUpDown_CMin.Value
        Chart1.ChartAreas(0).AxisY.Maximum = NumericUpDown_CMax.Value

    End Sub
    Private Sub NumericUpDown_CMax_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_CMax.ValueChanged
        CheckBox_FIT.Checked = False
        ' Mirror of the CMin rule: CMax = 1000 caps CMin at 900.
        NumericUpDown_CMin.Maximum = NumericUpDown_CMax.Value - 100
        If Chart1.ChartAreas.Count = 0 Then Exit Sub
        Chart1.ChartAreas(0).AxisY.Minimum = NumericUpDown_CMin.Value
        Chart1.ChartAreas(0).AxisY.Maximum = NumericUpDown_CMax.Value
    End Sub

    ''' <summary>
    ''' Each potential spinner, on both tabs, refits the X axis so the plot always spans the entered
    ''' sweep.
    ''' </summary>
    Private Sub NumericUpDown_SWV_E0_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_SWV_E0.ValueChanged
        Chart_FitXAxis()
    End Sub
    Private Sub NumericUpDown_SWV_E1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_SWV_E1.ValueChanged
        Chart_FitXAxis()
    End Sub
    Private Sub NumericUpDown_SWV_E2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_SWV_E2.ValueChanged
        Chart_FitXAxis()
    End Sub

    Private Sub NumericUpDown_CV_E0_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_CV_E0.ValueChanged
        Chart_FitXAxis()
    End Sub
    Private Sub NumericUpDown_CV_E1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_CV_E1.ValueChanged
        Chart_FitXAxis()
    End Sub
    Private Sub NumericUpDown_CV_E2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_CV_E2.ValueChanged
        Chart_FitXAxis()
    End Sub

    ''' <summary>
    ''' Switching tabs refits the X axis to the potentials of the newly selected method.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Chart_FitXAxis()
    End Sub

    ''' <summary>
    ''' Changing the filter setting recomputes every filtered series from its raw data.
    ''' </summary>
    Private Sub NumericUpDown_Filter_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Filter.ValueChanged
        ChartDrawTrendlines()
    End Sub

#End Region

#Region "MEASUREMENT TOOLSTRIP ACTIONS"

    Private Sub ToolStripButton_Start_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Start.Click

        ' Only the selected tab's measurement starts. With any other tab selected, the button does
        ' nothing.
        If TabControl1.SelectedTab Is Tab_CV Then Call Do_CV_Measurement()
        If TabControl1.SelectedTab Is Tab_SWV Then Call Do_SWV_Measurement()

    End Sub


    Private Sub ToolStripButton_Stop_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Stop.Click
        ' The abort is sent to the device before EndMeasurement runs.
        Call SendStop()
        Call EndMeasurement()
    End Sub
    Private Sub SendStop()
        ' Writing is skipped when the port is closed, so Stop still ends the measurement without a
        ' device.
        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(vbLf) 'abbruch
            ' Echoes the sent line feed as the visible text \LF in the debug window.
            Call Print_DebugWindow_Send("\LF" + vbNewLine)
        End If
    End Sub


#End Region

#Region "CHART ACTIONS"


    Private Sub DebugWindowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DebugWindowToolStripMenuItem.Click
        DebugWindow.Show()
    End Sub

    Private Sub ToolStripButton_Clear_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Clear.Click
        Dim res As DialogResult

        res = MessageBox.Show("Clear all Plots?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = DialogResult.No Then
            Exit Sub
        End If

        ' Removes every series, then rebuilds the dummy at index 0 so measurement pairs keep
        ' starting at index 1.
        Chart1.Series.Clear()
        'add dummy plot to avoid a serializer bug
        Chart1.Series.Add(" ")
        With Chart1.Series(0)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            ' White on the plot background, so the single (0,0) point stays invisible.
            .Color = Color.White
            .ChartArea = "UIPlot"
            .Points.AddXY(0, 0)
        End With
    End Sub

    Private Sub ToolStripButton_Save_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Save.Click
        Call Chart_Save()
    End Sub
    Private Sub Chart_Save()
        Dim dialog As SaveFileDialog

        dialog = New SaveFileDialog
        dialog.Title = "Save measurement data to file"
        dialog.InitialDirectory = My.Application.Info.DirectoryPath + "\data"
        dialog.Filter = "SPE files (*.spe)|*.spe|All files (*.*)|*.*"
        dialog.FilterIndex = 1
        dialog.RestoreDirectory = False ' Don't restore to the driectory, thus remembering the last position
        dialog.OverwritePrompt = True ' Prompt if the file already exists
        ' The data is marked as saved only when the user confirms the dialog and the serializer
        ' has written the file.
        If dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Serializer.Save(dialog.FileName)
            Data_Notsaved = False
        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The question is asked only while unsaved data exists. Answering No sets e.Cancel, so the
        ' form stays open.
        If Data_Notsaved = True Then
            Dim res As DialogResult
            res = MessageBox.Show("Quit without saving?", "query", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If res = DialogResult.No Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub ToolStripButton_Open_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Open.Click
        Call Chart_Open()
    End Sub
    Private Sub Chart_Open()
        Dim dialog As OpenFileDialog
        dialog = New OpenFileDialog
        dialog.Title = "Load measurement data from file"
        dialog.InitialDirectory = My.Application.Info.DirectoryPath + "\data"
        dialog.Filter = "SPE files (*.spe)|*.spe|All files (*.*)|*.*"
        dialog.FilterIndex = 1
        If dialog.ShowDialog() = DialogResult.OK Then
            ' The serializer replaces the chart contents with those stored in the file.
            Chart1.Serializer.Load(dialog.FileName)
        End If
        ' The legend alignment and FitChart run even when the dialog is cancelled.
        Chart1.Legends(0).Alignment = StringAlignment.Center

        Call FitChart()
    End Sub

    Private Sub ToolStripButton_PNG_Click(sender As Object, e As EventArgs) Handles ToolStripButton_PNG.Click
        Dim dialog As SaveFileDialog

        dialog = New SaveFileDialog
        dialog.Title = "Save plots as png"
        dialog.InitialDirectory = My.Application.Info.DirectoryPath + "\data"
        dialog.Filter = "png files (*.png)|*.png|All files (*.*)|*.*"
        dialog.FilterIndex = 1
        dialog.OverwritePrompt = True ' Prompt if the file already exists
        dialog.FileName = "MyPlot.png"

        If dialog.ShowDialog() = DialogResult.OK Then
            ControlBmpToFile(Chart1, dialog.FileName)
        End If
    End Sub
    Private Sub ControlBmpToFile(control As Control, file As String)
        ' The bitmap matches the control's full size, and DrawToBitmap renders the chart into it
        ' as currently displayed.
        Dim bmp As Bitmap = New Bitmap(control.Width, control.Height)

        control.DrawToBitmap(bmp, control.DisplayRectangle)
        bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
        bmp.Dispose()
    End Sub
    Private Sub ToolStripButton_CSV_Click(sender As Object, e As EventArgs) Handles ToolStripButton_CSV.Click
        Export_CSV()
    End Sub

    Private Sub Export_CSV()
        Dim s As String
        Dim sep As String
        sep = ";"

        ' Refreshes the filtered series so each row's filtered column is computed from the current
        ' raw points and has at least as many entries.
        Call ChartDrawTrendlines()

        s = ""

        Dim c As Integer
        Dim maxdata As Long = 0
        Dim di As Long
        Dim tmp As String
        ' Builds the title row from each pair's filtered-series name. maxdata is set to the length
        ' of the longest raw series, which gives the number of data rows.
        For c = 1 To Chart1.Series.Count - 1 Step 2
            If Chart1.Series(c).Points.Count > maxdata Then
                maxdata = Chart1.Series(c).Points.Count
            End If
            tmp = Chart1.Series(c + 1).Name
            tmp = tmp.Replace(vbNewLine, " ")
            ' Line breaks in a name become spaces so the title stays on one row, and tabs become
            ' separators so tab-separated parts of the name fill separate cells.
            tmp = tmp.Replace(vbTab, sep)
            s = s + tmp + sep
        Next
        s = s + vbNewLine

        ' Each pair gets three columns: voltage, raw current and filtered current.
        For c = 1 To Chart1.Series.Count - 1 Step 2
            s = s + "Voltage[mV]" + sep
            s = s + "RAW[nA]" + sep
            s = s + "Filtered[nA]" + sep
        Next
        s = s + vbNewLine

        For di = 0 To maxdata
            For c = 1 To Chart1.Series.Count - 1 Step 2
                ' A shorter series is padded with three empty cells, keeping the columns of later
                ' pairs aligned.
                If di < Chart1.Series(c).Points.Count Then
                    ' Int rounds down and Str adds a leading space to non-negative numbers: 12.7
                    ' is written as " 12" and -3.2 as "-4".
                    s = s + Str(Int(Chart1.Series(c).Points(di).XValue))
                    s = s + sep
                    s = s + Str(Int(Chart1.Series(c).Points(di).YValues(0)))
                    s = s + sep
                    s = s + Str(Int(Chart1.Series(c + 1).Points(di).YValues(0)))
                    s = s + sep
                Else
                    s = s + sep + sep + sep
                End If
            Next
            s = s + vbNewLine
        Next

        Dim dialog As SaveFileDialog
        dialog = New SaveFileDialog
        dialog.Title = "Save measurement data as csv file"
        dialog.InitialDirectory = My.Application.Info.DirectoryPath + "\data"
        dialog.Filter = "SPE data (*.csv)|*.csv|All files (*.*)|*.*"
        dialog.FilterIndex = 1
        dialog.RestoreDirectory = False ' Don't restore to the driectory, thus remembering the last position
        dialog.OverwritePrompt = True ' Prompt if the file already exists
        If dialog.ShowDialog() = DialogResult.OK Then
            ' The whole table is built in memory first and written in one call only after the user
            ' picks a file.
            Dim SaveFile As New System.IO.StreamWriter(dialog.FileName)
            SaveFile.WriteLine(s)
            SaveFile.Close()
        End If

    End Sub

    Private Sub ToolStripButton_Copy_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Copy.Click
        Export_ClipBoard()
    End Sub
    ''' <summary>
    ''' Produces the same table as Export_CSV but with tab separators, so it can be pasted into a
    ''' spreadsheet as cells.
    ''' </summary>
    Private Sub Export_ClipBoard()

        Dim s As String
        Call ChartDrawTrendlines()

        Dim c As Integer
        Dim maxdata As Long = 0
        Dim di As Long
        Dim tmp As String

        s = ""
        For c = 1 To Chart1.Series.Count - 1 Step 2
            If Chart1.Series(c).Points.Count > maxdata Then
                maxdata = Chart1.Series(c).Points.Count
            End If
            tmp = Chart1.Series(c + 1).Name
            ' Only line breaks are replaced here. Tabs in a name already act as cell breaks.
            tmp = tmp.Replace(vbNewLine, " ")
            s = s + tmp + vbTab
        Next
        s = s + vbNewLine

        For c = 1 To Chart1.Series.Count - 1 Step 2
            s = s + "Voltage[mV]" + vbTab
            s = s + "RAW[nA]" + vbTab
            s = s + "Filtered[nA]" + vbTab
        Next
        s = s + vbNewLine

        For di = 0 To maxdata
            For c = 1 To Chart1.Series.Count - 1 Step 2
                If di < Chart1.Series(c).Points.Count Then
                    s = s + Str(Int(Chart1.Series(c).Points(di).XValue))
                    s = s + vbTab
                    s = s + Str(Int(Chart1.Series(c).Points(di).YValues(0)))
                    s = s + vbTab
                    s = s + Str(Int(Chart1.Series(c + 1).Points(di).YValues(0)))
                    s = s + vbTab
                Else
                    s = s + vbTab + vbTab + vbTab
                End If
            Next
            s = s + vbNewLine
        Next

        ' The clipboard is emptied before the table text is placed on it.
        Clipboard.Clear()

        Clipboard.SetText(s)

    End Sub


#End Region

#Region "SUPPORT ACTION"
    Private Sub AboutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem1.Click
        AboutBox.Show()
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base disposal runs in Finally, so the form is disposed even if disposing the component
        ' list throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

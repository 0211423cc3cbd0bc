Imports System.IO
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form1

    Dim ColorIndex As Integer

#Region "Save / Load Functions"

    'Save Settings to xml-File
    Private Sub Btn_swv_save_Click(sender As Object, e As EventArgs) Handles Btn_swv_save.Click

        Dim saveFileDialog As New SaveFileDialog

        ' Fixed here and in the load dialog, so only *.swv files are offered.
        saveFileDialog.Filter = "XML-File | *.swv"
        saveFileDialog.RestoreDirectory = True
        saveFileDialog.InitialDirectory = My.Application.Info.DirectoryPath & "\user_settings"
        saveFileDialog.FileName = DateTime.Now.ToString("yyyyMMdd_HHmmss") & "_userconfig"
        Dim doc As XDocument = _
           <?xml version="1.0" encoding="utf-8"?>
           <config>
               <SWV>
                   <E0>0</E0>
                   <E1>0</E1>
                   <E2>0</E2>
                   <Slope>0</Slope>
                   <Cycles>0</Cycles>
                   <PulseSize>0</PulseSize>
                   <Frequency>0</Frequency>
               </SWV>
           </config>
        ' Each Decimal is turned into text with the current culture's number format, and loading
        ' parses it the same way, so a file reads back correctly under the same regional settings.
        doc.<config>.<SWV>.<E0>.Value = NumericUpDown_SWV_E0.Value
        doc.<config>.<SWV>.<E1>.Value = NumericUpDown_SWV_E1.Value
        doc.<config>.<SWV>.<E2>.Value = NumericUpDown_SWV_E2.Value
        doc.<config>.<SWV>.<Slope>.Value = NumericUpDown_SWV_Slope.Value
        doc.<config>.<SWV>.<Cycles>.Value = NumericUpDown_SWV_Cyc.Value
        doc.<config>.<SWV>.<PulseSize>.Value = NumericUpDown_SWV_PulseSize.Value
        doc.<config>.<SWV>.<Frequency>.Value = NumericUpDown_SWV_Freq.Value

        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            ' Only the file name is checked, so config.xml is refused in any folder and nothing is
            ' written.
            If Path.GetFileName(saveFileDialog.FileName) = "config.xml" Then
                MsgBox("The Filename config.xml is not allowed", MsgBoxStyle.Information)
            Else
                doc.Save(saveFileDialog.FileName)
            End If
        End If
    End Sub

    'Load Settings from xml-File
    Private Sub Btn_swv_load_Click(sender As Object, e As EventArgs) Handles Btn_swv_load.Click

        Dim openFileDialog As New OpenFileDialog

        openFileDialog.Filter = "XML-File | *.swv"
        openFileDialog.RestoreDirectory = True
        openFileDialog.InitialDirectory = My.Application.Info.DirectoryPath & "\user_settings"
        openFileDialog.Title = "Please select a user settings file"

        If openFileDialog.ShowDialog() = DialogResult.OK Then

            'Öffnen / Laden
            Dim doc As XDocument = XDocument.Load(openFileDialog.FileName)

            ' Each assignment throws ArgumentOutOfRangeException if the stored value is outside
            ' that control's Minimum/Maximum; fields set before the failing one keep their new
            ' values.
            NumericUpDown_SWV_E0.Value = doc.<config>.<SWV>.<E0>.Value

            NumericUpDown_SWV_E1.Value = doc.<config>.<SWV>.<E1>.Value
            NumericUpDown_SWV_E2.Value = doc.<config>.<SWV>.<E2>.Value
            NumericUpDown_SWV_Slope.Value = doc.<config>.<SWV>.<Slope>.Value
            NumericUpDown_SWV_Cyc.Value = doc.<config>.<SWV>.<Cycles>.Value
            NumericUpDown_SWV_PulseSize.Value = doc.<config>.<SWV>.<PulseSize>.Value
            NumericUpDown_SWV_Freq.Value = doc.<config>.<SWV>.<Frequency>.Value

        End If

    End Sub
#End Region

#Region "Chart Initialisation and Handling"
    Private Sub Config_Chart()

        ' Empty everything
        With Chart1
            .ChartAreas.Clear()
            .Legends.Clear()
            .Series.Clear()

            ' Add only one chart area
            .ChartAreas.Add("UIPlot")
        End With

        ' Configure the chart area
        With Chart1.ChartAreas(0)
            .BorderColor = Color.Black
            .BorderDashStyle = ChartDashStyle.Solid
            With .AxisY
                .Maximum = NumericUpDown_CMax.Value
                .Minimum = NumericUpDown_CMin.Value
                .IsStartedFromZero = True
                .IntervalAutoMode = IntervalAutoMode.VariableCount
                .Title = "Current (nA)"
                .TitleFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                .MajorGrid.LineColor = Color.LightGray
                .MajorGrid.LineDashStyle = ChartDashStyle.Dash
            End With
            With .AxisX
                .MajorGrid.LineColor = Color.LightGray
                .MajorGrid.LineDashStyle = ChartDashStyle.Dash
                .IntervalAutoMode = IntervalAutoMode.VariableCount
                .Title = "Voltage (mV)"
                .TitleFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)

            End With
        End With

        ' Add a legend
        Chart1.Legends.Add("Legend")
        Chart1.Legends(0).Alignment = StringAlignment.Center

        ' Add a series
        ClearChart()


        ' The series set to not serialize some of their contents when written; this leads to corrupted save / copy files when using Chart1.Serializer.Save()
        Chart1.Serializer.NonSerializableContent += "*.Size"
        ' The leading comma separates this entry from the one above in the comma-separated list.
        Chart1.Serializer.NonSerializableContent += ",*.Legends"

        ' Set the chart scales according to the data
        Chart_FitXAxis()

    End Sub

    ''' <summary>
    ''' Up-counted DebugWindow send text method
    ''' </summary>
    ''' <param name="s"> string to write in the formated DebugWindow Transmit TextBox </param>
    ''' <remarks>This function uses a global incremented variable (SendLines) as the input number to pre-pend. The increment for this variable is solely handled
    ''' by this function, and no-one else should change its value !</remarks>
    Private Sub Print_DebugWindow_Send(ByVal s As String)

        SendLines = SendLines + 1
        ' The fifth call prefixes "00005:". s is appended as is, so it must carry its own line
        ' break.
        DebugWindow.TextBox_Debug_Transmitt.AppendText(SendLines.ToString("00000:") + s)

    End Sub

    ''' <summary>
    ''' Up-counted DebugWindow receive text method
    ''' </summary>
    ''' <param name="s"> string to write in the formated DebugWindow Receive TextBox </param>
    ''' <remarks>This function uses a global incremented variable (ReceivedLines) as the input number to pre-pend. The increment for this variable is solely handled
    ''' by this function, and no-one else should change its value !</remarks>
    Private Sub Print_DebugWindow_Receive(ByVal s As String)

        ReceivedLines = ReceivedLines + 1
        DebugWindow.TextBox_Receive.AppendText(ReceivedLines.ToString("00000:") + s)

    End Sub

    ''' <summary>
    ''' Adds a series named " ", so it may only run on an empty Series collection, as in
    ''' Config_Chart; a second series with that name throws.
    ''' </summary>
    Private Sub ClearChart()

        ' This placeholder stays at index 0, so measurement series pairs start at index 1.
        Chart1.Series.Add(" ")
        With Chart1.Series(0)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Color = Color.White
            .ChartArea = "UIPlot"
            .Points.AddXY(0, 1)
            .Enabled = True
        End With

    End Sub

    ' ----------------------------
    ' --- CV Measurement --------
    ' ----------------------------
    Private Sub Do_CV_Measurement()

        If Not SerialPort1.IsOpen() Then
            MsgBox("No Device connected, please connect a device first.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If TextBox_MName.Text = "" Then
            MsgBox("Please enter a label for this measurement first.", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Prepare Message for UART
        Dim s As String
        Dim description As String

        description = ""

        'Com Message
        description = description + "CV: "
        description = description + TextBox_MName.Text + vbCrLf
        description = description + "E0: " + Str(NumericUpDown_CV_E0.Value) + "mV" + vbCrLf
        description = description + "E1: " + Str(NumericUpDown_CV_E1.Value) + "mV" + vbCrLf
        description = description + "E2: " + Str(NumericUpDown_CV_E2.Value) + "mV" + vbCrLf
        description = description + "SR: " + Str(NumericUpDown_CV_Slope.Value) + "mV/s" + vbCrLf
        description = description + "Cycles: " + Str(NumericUpDown_CV_Cyc.Value) + vbCrLf

        'Write to UART and Display it
        ButtonsEnable(False)
        s = "CV"

        description = description + DateTime.Now.ToString
        ' The tabs in the series name are part of the legend text.
        ChartAddSeries("CV (SR:" + Str(NumericUpDown_CV_Slope.Value) + ") " + vbTab + DateTime.Now.ToString + " " + vbTab + TextBox_MName.Text)
        ToolStripStatusLabel_ErrMax.Text = "0"

        ' mV times 1000 is sent as an Integer. -200 mV becomes -200000 and goes out as FFFCF2C0;
        ' the Decimal-to-Integer conversion rounds and throws OverflowException outside the
        ' Integer range.
        s = s + " " + ToHex32(NumericUpDown_CV_E0.Value * 1000)
        s = s + " " + ToHex32(NumericUpDown_CV_E1.Value * 1000)
        s = s + " " + ToHex32(NumericUpDown_CV_E2.Value * 1000)
        ' Slope is sent in tenths: 12.5 mV/s becomes 125, sent as 0000007D.
        s = s + " " + ToHex32(NumericUpDown_CV_Slope.Value * 10)
        s = s + " " + ToHex32(NumericUpDown_CV_Cyc.Value)
        ' The full line is "CV" and five 8-digit hex fields separated by spaces, ended by CR LF.
        s = s + vbCrLf

        ToolStripProgressBar1.Value = 0
        ' Example: E0=0, E1=500, E2=-500 gives 500 + 1000*2 = 2500 mV.
        EstimatedTime = Math.Abs(NumericUpDown_CV_E1.Value - NumericUpDown_CV_E0.Value) + Math.Abs(NumericUpDown_CV_E1.Value - NumericUpDown_CV_E2.Value) * 2
        ' Span in mV divided by Mv/s = s * Number of Cycles = Combined time
        EstimatedTime = EstimatedTime / NumericUpDown_CV_Slope.Value * NumericUpDown_CV_Cyc.Value
        Debug.Print(EstimatedTime)
        ElapsedTime = 0
        If SerialPort1.IsOpen() Then
            ' Discards whatever is already in the receive buffer before the command is written.
            SerialPort1.ReadExisting()
            SerialPort1.Write(s)
            Print_DebugWindow_Send(s)
        End If

        ' Stop is not part of ButtonsEnable, so it stays usable while everything else is disabled.
        ToolStripButton_Stop.Enabled = True

        DoPlot = True

    End Sub

    ' ----------------------------
    ' --- SWV Measurement --------
    ' ----------------------------
    Private Sub Do_SWV_Measurement()

        'Check if Device is open
        If Not SerialPort1.IsOpen() Then
            MsgBox("No Device connected, please connect a device first.", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Check for Measurement Name
        If TextBox_MName.Text = "" Then
            MsgBox("Please enter a label for this measurement first.", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Prepare Message for UART
        Dim description As String
        Dim s As String

        'Com Message
        description = ""

        description = description + "SWV: "
        description = description + TextBox_MName.Text + vbCrLf
        description = description + "E0: " + Str(NumericUpDown_SWV_E0.Value) + "mV" + vbCrLf
        description = description + "E1: " + Str(NumericUpDown_SWV_E1.Value) + "mV" + vbCrLf
        description = description + "E2: " + Str(NumericUpDown_SWV_E2.Value) + "mV" + vbCrLf
        description = description + "SR: " + Str(NumericUpDown_SWV_Slope.Value) + "mV/s" + vbCrLf
        description = description + "F: " + Str(NumericUpDown_SWV_Freq.Value) + "Hz" + vbCrLf
        description = description + "PS: " + Str(NumericUpDown_SWV_PulseSize.Value) + "mV" + vbCrLf
        description = description + "Cycles: " + Str(NumericUpDown_SWV_Cyc.Value) + vbCrLf

        'Write to UART and Display it
        ButtonsEnable(False)
        s = "SW"

        description = description + DateTime.Now.ToString
        ChartAddSeries("SWV (SR:" + Str(NumericUpDown_SWV_Slope.Value) + " F:" + Str(NumericUpDown_SWV_Freq.Value) + " Ep:" + Str(NumericUpDown_SWV_PulseSize.Value) + ") " + vbTab + DateTime.Now.ToString + " " + vbTab + TextBox_MName.Text)
        ToolStripStatusLabel_ErrMax.Text = "0"

        s = s + " " + ToHex32(NumericUpDown_SWV_E0.Value * 1000)
        s = s + " " + ToHex32(NumericUpDown_SWV_E1.Value * 1000)
        s = s + " " + ToHex32(NumericUpDown_SWV_E2.Value * 1000)
        ' Step per period in units of mV*1000: 50 mV/s at 10 Hz gives 5000, sent as 00001388. A
        ' frequency of 0 makes the division throw.
        s = s + " " + ToHex32((NumericUpDown_SWV_Slope.Value * 1000) / NumericUpDown_SWV_Freq.Value)
        s = s + " " + ToHex32(NumericUpDown_SWV_PulseSize.Value * 1000)
        ' 10 Hz gives 500 (000001F4); 3 Hz gives 1666.67, which is rounded to 1667 on conversion.
        s = s + " " + ToHex32(5000 / NumericUpDown_SWV_Freq.Value)
        s = s + " " + ToHex32(NumericUpDown_SWV_Cyc.Value)
        s = s + vbCrLf

        ToolStripProgressBar1.Value = 0
        EstimatedTime = Math.Abs(NumericUpDown_SWV_E1.Value - NumericUpDown_SWV_E0.Value) + Math.Abs(NumericUpDown_SWV_E1.Value - NumericUpDown_SWV_E2.Value) * 2
        ' Span in mV divided by Mv/s = s * Number of Cycles = Combined time
        EstimatedTime = EstimatedTime / NumericUpDown_SWV_Slope.Value * NumericUpDown_SWV_Cyc.Value
        Debug.Print(EstimatedTime)
        ElapsedTime = 0
        If SerialPort1.IsOpen() Then
            SerialPort1.ReadExisting()
            SerialPort1.Write(s)
            Print_DebugWindow_Send(s)
        End If

        ToolStripButton_Stop.Enabled = True

        DoPlot = True

    End Sub

#End Region

#Region "Global Helper Functions"

    ''' <summary>
    ''' Enable or Disable all Buttons on the Maingui
    ''' </summary>
    ''' <param name="x"></param>
    ''' <remarks></remarks>
    Private Sub ButtonsEnable(ByVal x As Boolean)
        TabControl1.Enabled = x
        MenuStrip1.Enabled = x
        ToolStripButton1.Enabled = x
        ToolStripComboBox_Ports.Enabled = x
        ToolStripButton_RefreshPorts.Enabled = x
        ToolStripButton_Start.Enabled = x
        ToolStripButton_Save.Enabled = x
        ToolStripButton_Open.Enabled = x
        ToolStripButton_Clear.Enabled = x
        ToolStripButton_PNG.Enabled = x
        ToolStripButton_CSV.Enabled = x
        ToolStripButton_Copy.Enabled = x
    End Sub

    ''' <summary>
    ''' Add a measured data set to the chart
    ''' </summary>
    ''' <param name="name">Name of the measurement</param>
    ''' <remarks></remarks>
    Private Sub ChartAddSeries(ByVal name As String)

        ' The raw series lands at index i and the smoothed one at i + 1; ChartAddPoint depends on
        ' them being the last two series.
        Dim i As Integer = Chart1.Series.Count()

        ' Series names must be unique in the chart, so the raw copy gets the "Raw" prefix.
        Chart1.Series.Add("Raw" + name)

        With Chart1.Series(i)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .ChartArea = "UIPlot"
            ' The raw series is hidden; only the smoothed curve is drawn.
            .Enabled = False
        End With

        Chart1.Series.Add(name)

        With Chart1.Series(i + 1)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Color = GetNextColor()
            .ChartArea = "UIPlot"
            .Enabled = True
            .BorderWidth = 2
        End With
    End Sub

    Private Function GetNextColor() As System.Drawing.Color

        ' Nine slots are declared but only 0 to 7 are filled, and ColorIndex never reaches 8.
        Dim ColArray(8) As Color
        ColArray(0) = Color.FromArgb(255, 0, 0)       '  Red
        ColArray(1) = Color.FromArgb(0, 255, 0)       '  Green
        ColArray(2) = Color.FromArgb(0, 0, 255)       '  Blue
        ColArray(3) = Color.FromArgb(218, 124, 48)    '  Colorblind Palette Darkorange
        ColArray(4) = Color.FromArgb(204, 37, 41)     '  Colorblind Palette Crimson
        ColArray(5) = Color.FromArgb(107, 76, 154)    '  Colorblind Palette Rebecca
        ColArray(6) = Color.FromArgb(146, 36, 40)     '  Colorblind Palette Brick Red
        ColArray(7) = Color.FromArgb(148, 139, 61)    '  Colorblind Palette Gold

        Dim col As Color
        col = ColArray(ColorIndex)
        ' And 7 wraps ColorIndex from 7 back to 0, so colours repeat every eight series.
        ColorIndex = (ColorIndex + 1) And 7

        Return col
    End Function

    Private Function ToHex32(ByVal x As Integer) As String
        ' Hex of a negative Integer already gives eight two's-complement digits; PadLeft only
        ' widens positive values. 255 gives "FF", padded to "000000FF".
        ToHex32 = Hex(x)
        ToHex32 = ToHex32.PadLeft(8, "0"c)
    End Function

    Private Function V16tomV(ByVal v As Long) As Long
        ' Maps 0..65535 onto -2500..+2500 mV: 32768 gives 0 and 0 gives -2500.
        V16tomV = CLng((v * 5000) / 65536 - 2500)
    End Function

    Private Function I16tonA(ByVal c As Long) As Long

        ' Example with R_TIA = 1000: c = 45875 gives 45875*5000/65535 - 2500 = 1000.04, times 1000
        ' / 1000 = 1000 nA. With R_TIA = 0 the result is infinite and CLng throws
        ' OverflowException.
        I16tonA = CLng(((c * 5000) / 65535 - 2500) * 1000 / R_TIA)

    End Function

    Private Sub ChartAddPoint(ByVal x As Long, ByVal y As Long)

        Dim SerNum As Integer
        Dim av As Integer
        Dim mx As Long

        ' The filter width is read on every point, so changing it mid-run affects only later
        ' averages.
        av = CInt(NumericUpDown_Filter.Value)
        SerNum = Chart1.Series.Count
        ' The raw series is the last but one; every point goes there unsmoothed.
        Chart1.Series(SerNum - 2).Points.AddXY(x, y)
        mx = Chart1.Series(SerNum - 2).Points.Count() - 1
        ' With av = 5, the raw point at index 3 is the first to produce a smoothed value, centred
        ' on index 1. The mx > 0 test keeps widths 0 and 1 from averaging on the very first point.
        If mx > av \ 2 And mx > 0 Then
            ' Each smoothed point takes the X of its centre raw point, so the smoothed curve lags
            ' and ends av\2 points short of the raw one.
            x = Chart1.Series(SerNum - 2).Points(mx - av \ 2).XValue
            Chart1.Series(SerNum - 1).Points.AddXY(x, CalcMean(SerNum - 2, mx - av \ 2))
        End If

    End Sub

    Private Function CalcMean(ByVal sernum As Integer, ByVal i As Long) As Long

        Dim pmax As Long
        Dim av As Integer
        Dim s As Long
        Dim j As Integer
        Dim m As Integer

        pmax = Chart1.Series(sernum).Points.Count() - 1
        av = CInt(NumericUpDown_Filter.Value)
        s = 0
        For j = 0 To av - 1
            ' Indices outside the series are clamped to the ends. For i = 1 and av = 5, m runs
            ' -1..3, so point 0 is counted twice. For an even av = 4, the window is i-2..i+1, not
            ' centred.
            m = CInt(i + j - av \ 2)
            If m < 0 Then
                m = 0
            End If
            If m > pmax Then
                m = CInt(pmax)
            End If
            ' Adding the Double Y value to the Long s rounds the sum back to Long on each step.
            s = s + Chart1.Series(sernum).Points.Item(m).YValues(0)
        Next j
        ' Integer division truncates toward zero, so -7 \ 2 = -3. A filter width of 0 throws
        ' DivideByZeroException.
        CalcMean = s \ av

    End Function

    ''' <summary>
    ''' Rescale if the Fit Checkbox is set
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FitChart()

        If CheckBox_FIT.Checked Then
            ' NaN lets the chart choose the Y limits automatically.
            Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
            Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
        End If
        ' After this, AxisY.Maximum and Minimum hold numbers again, which the NumericUpDown
        ' assignments below need.
        Chart1.ChartAreas(0).RecalculateAxesScale()

        ' The bounds are moved first because assigning a Value outside Minimum/Maximum throws;
        ' raising a Minimum also pulls Value up into range.
        NumericUpDown_CMax.Minimum = Chart1.ChartAreas(0).AxisY.Maximum
        NumericUpDown_CMin.Maximum = Chart1.ChartAreas(0).AxisY.Minimum

        'Hack !
        NumericUpDown_CMax.Value = Chart1.ChartAreas(0).AxisY.Maximum
        NumericUpDown_CMin.Value = Chart1.ChartAreas(0).AxisY.Minimum

        'Restrict Chart Limit to 100nA
        NumericUpDown_CMin.Maximum = NumericUpDown_CMax.Value - 100
        NumericUpDown_CMax.Minimum = NumericUpDown_CMin.Value

    End Sub

#End Region

End Class

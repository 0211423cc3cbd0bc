''' <summary>
''' The features that talk to the device, run against the device stand-in (stubs/with-device).
''' </summary>
Public Class DeviceTests
    Inherits FormTest

    <Fact>
    Public Sub StartLoadsTheDefaultsAndListsThePorts()
        Start()
        ' These are the defaults of the config.xml copied into the test's folder: E0, E1, E2, scan
        ' rate and cycles, and for SWV also pulse size and frequency.
        Assert.Equal(New Decimal() {10, 50, -50, 100, 5}, {Form.NumericUpDown_CV_E0.Value, Form.NumericUpDown_CV_E1.Value,
            Form.NumericUpDown_CV_E2.Value, Form.NumericUpDown_CV_Slope.Value, Form.NumericUpDown_CV_Cyc.Value})
        Assert.Equal(New Decimal() {10, 50, -50, 100, 5, 2, 2}, {Form.NumericUpDown_SWV_E0.Value, Form.NumericUpDown_SWV_E1.Value,
            Form.NumericUpDown_SWV_E2.Value, Form.NumericUpDown_SWV_Slope.Value, Form.NumericUpDown_SWV_Cyc.Value,
            Form.NumericUpDown_SWV_PulseSize.Value, Form.NumericUpDown_SWV_Freq.Value})
        Assert.Equal("SPEStick not connected", Form.ToolStripStatusLabel_Connection.Text)
        Assert.Contains(Port, Form.ToolStripComboBox_Ports.Items.Cast(Of String)())
        Assert.Equal("UIPlot", Form.Chart1.ChartAreas(0).Name)
        Assert.Equal(" ", Form.Chart1.Series(0).Name)
    End Sub

    <Fact>
    Public Sub ReloadListsEachPortOnce()
        Start()
        Form.ToolStripButton_RefreshPorts.PerformClick()
        ' The whole list, in order, must equal the system's list, so a reload replaces the entries
        ' instead of appending them again.
        Assert.Equal(New Microsoft.VisualBasic.Devices.Ports().SerialPortNames, Form.ToolStripComboBox_Ports.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ConnectShowsTheFirmwareAndSavesThePort()
        Start()
        Connect()
        ' The version shown comes from the "SPEStick FW1.0" reply to "V?".
        Assert.Equal("SPEStick connected, Firmware: 1.0", Form.ToolStripStatusLabel_Connection.Text)
        ' A successful connect writes the port name into config.xml's COMPort element.
        Assert.Equal(Port, XDocument.Load(ConfigFile).Root.Element("COMPort").Value)
    End Sub

    <Fact>
    Public Sub ConnectGetsPastAReplyThatFailedOrNeverCame()
        Start()
        ' A firmware reply too short for its version field makes ParseLine throw out of a tick of the timer (which
        ' Mono's timer then fires no more, so the tick is called here); the lines after it are still read.
        Dim member As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' Reflection reaches the private receive buffer and tick handler. The buffer is given one
        ' complete line that is too short.
        GetType(Form1).GetField("receiver", member).SetValue(Form, "SPE" & vbLf)
        Dim thrown As Exception = Assert.Throws(Of Reflection.TargetInvocationException)(
            Sub() GetType(Form1).GetMethod("Timer1_Tick", member).Invoke(Form, {Form.Timer1, EventArgs.Empty}))
        ' Invoke wraps what the handler throws in TargetInvocationException, so the check is on
        ' the inner exception.
        Assert.IsType(Of ArgumentOutOfRangeException)(thrown.InnerException)
        ' A connect whose "V?" got no reply leaves the port open and the button on Connect; Connect tries again.
        Form.SerialPort1.PortName = Port
        Form.SerialPort1.Open()
        ' Connect must succeed although the port is already open, without a Disconnect first.
        Connect()
        Assert.Equal("SPEStick connected, Firmware: 1.0", Form.ToolStripStatusLabel_Connection.Text)
    End Sub

    <Fact>
    Public Sub DisconnectClosesThePort()
        Start()
        Connect()
        ' ToolStripButton1 toggles: its text names the next action, Connect or Disconnect.
        Form.ToolStripButton1.PerformClick()
        Assert.False(Form.SerialPort1.IsOpen)
        Assert.Equal("Connect", Form.ToolStripButton1.Text)
        Assert.Equal("SPEStick not connected", Form.ToolStripStatusLabel_Connection.Text)
    End Sub

    <Fact>
    Public Sub StartConnectsToTheSavedPort()
        Dim config As XDocument = XDocument.Load(ConfigFile)
        config.Root.Element("COMPort").Value = Port
        config.Save(ConfigFile)
        Start()
        WaitFor(Function() Form.ToolStripButton1.Text = "Disconnect")
        Assert.Equal("SPEStick connected, Firmware: 1.0", Form.ToolStripStatusLabel_Connection.Text)
    End Sub

    <Fact>
    Public Sub RefusalsComeAsMessages()
        Start()
        ' With no port text, Connect gives a message instead of opening anything.
        Form.ToolStripComboBox_Ports.Text = ""
        Assert.StartsWith("No COM Port selected", Confirm(Sub() Form.ToolStripButton1.PerformClick(), "OK"))
        For Each tab As TabPage In {Form.Tab_CV, Form.Tab_SWV}
            Form.TabControl1.SelectedTab = tab
            Form.TextBox_MName.Text = "sample"
            Assert.Equal("No Device connected, please connect a device first.", Confirm(Sub() Form.ToolStripButton_Start.PerformClick(), "OK"))
        Next
        Connect()
        For Each tab As TabPage In {Form.Tab_CV, Form.Tab_SWV}
            Form.TabControl1.SelectedTab = tab
            Form.TextBox_MName.Text = ""
            Assert.Equal("Please enter a label for this measurement first.", Confirm(Sub() Form.ToolStripButton_Start.PerformClick(), "OK"))
        Next
        ' No refused start added a series: only the placeholder remains.
        Assert.Equal(1, Form.Chart1.Series.Count)
    End Sub

    <Fact>
    Public Sub CVMeasurementPlotsTheSweep()
        Start()
        Connect()
        MeasureCV()
        ' 0 to -20 to 20 to -20 mV in 1 mV steps; 100 kOhm and 1 uF give E/R + C dE/dt = 10 nA/mV * E - 100 nA down, + 100 nA up
        Dim raw As Series = Form.Chart1.Series(1)
        Dim trend As Series = Form.Chart1.Series(2)
        ' 20 steps down, 40 up and 40 down give 100 points. Index 19 is the turn at -20 mV and
        ' index 59 the turn at 20 mV.
        Assert.Equal(100, raw.Points.Count)
        ' The raw series is kept but hidden, and the trend is named with a tab and the measurement
        ' label.
        Assert.False(raw.Enabled)
        Assert.EndsWith(vbTab & "sample", trend.Name)
        Assert.Equal({-1.0, -110.0}, {raw.Points(0).XValue, raw.Points(0).YValues(0)})
        Assert.Equal({-20.0, -300.0}, {raw.Points(19).XValue, raw.Points(19).YValues(0)})
        Assert.Equal({20.0, 300.0}, {raw.Points(59).XValue, raw.Points(59).YValues(0)})
        Assert.Equal(99, trend.Points.Count)
        ' CObj lets the progress bar's integer sit in one Object array with the label texts.
        Assert.Equal({"-20", "-300", "0", 100}, {Form.ToolStripStatusLabel_VoltageSet.Text, Form.ToolStripStatusLabel_Current.Text,
            Form.ToolStripStatusLabel_ErrMax.Text, CObj(Form.ToolStripProgressBar1.Value)})
    End Sub

    <Fact>
    Public Sub SWVMeasurementPlotsTheDifferenceCurrent()
        Start()
        Connect()
        Form.TabControl1.SelectedTab = Form.Tab_SWV
        Form.NumericUpDown_SWV_E0.Value = 0
        Form.NumericUpDown_SWV_E1.Value = 20
        Form.NumericUpDown_SWV_E2.Value = -20
        Form.NumericUpDown_SWV_Freq.Value = 20
        Form.NumericUpDown_SWV_Cyc.Value = 1
        ' The 5 mV steps match a scan rate of 100 mV/s over 20 Hz.
        Assert.Equal("Measurement done!", Measure())
        ' Steps of 5 mV; a 2 mV pulse each way gives 4 mV / 100 kOhm = 40 nA between the two currents
        Dim raw As Series = Form.Chart1.Series(1)
        Assert.StartsWith("RawSWV (SR: 100 F: 20 Ep: 2)", raw.Name)
        ' The start point is never sent, only each step's end: 0 to 20 gives 4 points, 20 to -20
        ' gives 8 and -20 to 20 gives 8, 20 in all.
        Assert.Equal({5.0, 10.0, 15.0, 20.0, 15.0, 10.0, 5.0, 0.0, -5.0, -10.0, -15.0, -20.0, -15.0, -10.0, -5.0, 0.0, 5.0, 10.0, 15.0, 20.0},
            raw.Points.Select(Function(p) p.XValue))
        ' The range of 39 to 41 leaves room for the 16-bit codes that carry both currents.
        Assert.All(raw.Points, Sub(p) Assert.InRange(p.YValues(0), 39, 41))
        Assert.Equal("20", Form.ToolStripStatusLabel_VoltageSet.Text)
        Assert.InRange(CInt(Form.ToolStripStatusLabel_ErrMax.Text), 0, 1)
        Assert.Equal(100, Form.ToolStripProgressBar1.Value)
    End Sub

    <Fact>
    Public Sub StopEndsTheSweep()
        Start()
        Connect()
        ' The default CV settings (10 to 50, then 50 to -50 and back, 5 cycles, 1 mV each 10 ms)
        ' take about ten seconds, long enough to stop in the middle.
        Form.TextBox_MName.Text = "long"
        Form.ToolStripButton_Start.PerformClick()
        Dim raw As Series = Form.Chart1.Series(1)
        ' Waiting for 20 points makes sure the sweep is running before Stop.
        WaitFor(Function() raw.Points.Count >= 20)
        ' Stop ends with the same message box as a finished measurement.
        Assert.Equal("Measurement done!", Confirm(Sub() Form.ToolStripButton_Stop.PerformClick(), "OK"))
        ' The device ends the sweep at once: after the lines already under way, nothing more comes.
        Dim received As TextBox = Global.SPEStick.My.MyProject.Forms.DebugWindow.TextBox_Receive
        Pause(0.5)
        Dim lines As Integer = received.Lines.Length
        Pause(1)
        Assert.Equal(lines, received.Lines.Length)
        Assert.DoesNotContain("DONE", received.Text)
        Assert.True(Form.ToolStripButton_Start.Enabled)
    End Sub

    <Fact>
    Public Sub DebugWindowShowsTheNumberedLines()
        Start()
        Form.DebugWindowToolStripMenuItem.PerformClick()
        Connect()
        Dim debug As Global.SPEStick.DebugWindow = Global.SPEStick.My.MyProject.Forms.DebugWindow
        Assert.True(debug.Visible)
        ' The logs number each line with five digits and a colon. The sent line keeps its CR LF
        ' and the received line keeps its bare LF.
        Assert.Equal("00001:V?" & vbCrLf, debug.TextBox_Debug_Transmitt.Text)
        Assert.Equal("00001:SPEStick FW1.0" & vbLf, debug.TextBox_Receive.Text)
    End Sub

    <Fact>
    Public Sub ClosingAfterAnUnsavedMeasurementAsks()
        Start()
        Connect()
        MeasureCV()
        ' No cancels the close and keeps the form shown. Yes closes and disposes it.
        Assert.Equal("Quit without saving?", Confirm(Sub() Form.Close(), "No"))
        Assert.True(Form.Visible)
        Assert.Equal("Quit without saving?", Confirm(Sub() Form.Close(), "Yes"))
        Assert.True(Form.IsDisposed)
    End Sub
End Class

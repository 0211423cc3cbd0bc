' Connects the form to a measuring device over a serial port, turns the device's text replies into
' chart points, status labels and progress, and loads and saves measurement settings as XML.
' Connecting only opens the port and sends "V?"; the connection counts as made once a reply line
' starting with "SPE" reaches ParseLine, which sets FlagSPEStick_connected and switches the button
' to "Disconnect". Timer1, started at the end of Form1_Load, collects incoming text in receiver
' and passes each complete line to ParseLine. CV and SW data lines are used only while DoPlot is
' True, and a "DONE" line ends the run through EndMeasurement. Defaults and the port name live in
' config\config.xml, which is reloaded from disk on every read.
Partial Public Class Form1

    ''' <summary>
    ''' Opens the port chosen in the combo box and asks for the version, without waiting for the
    ''' reply; the reply is handled later by ParseLine on a timer tick.
    ''' </summary>
    Private Sub ConnectSPEStat()
        ' A port left open by an attempt without a version reply is closed, so that this one
        ' tries again, on the port chosen now.
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
        Try
            ' With no port selected, nothing is opened and the stored port name is left as it is.
            If ToolStripComboBox_Ports.Text = "" Then
                MsgBox("No COM Port selected, please connect the device and select the right COM Port.",
                   MsgBoxStyle.Information)
            Else
                SerialPort1.PortName = ToolStripComboBox_Ports.Text
                SerialPort1.BaudRate = 115200 '115200
                SerialPort1.Handshake = IO.Ports.Handshake.RequestToSend
                SerialPort1.DtrEnable = True
                ' A write that blocks longer than 500 ms throws, and the Catch below reports it.
                SerialPort1.WriteTimeout = 500
                SerialPort1.Open()

                'Check version
                If SerialPort1.IsOpen = True Then
                    SerialPort1.Write("V?" & vbCrLf)
                    Print_DebugWindow_Send("V?" & vbCrLf)
                End If

                ' This is reached only if Open did not throw, so only a port that opened is stored
                ' for the next start.
                SaveConfigFile("COMPort", SerialPort1.PortName)
            End If
        Catch ex As Exception
            MsgBox(String.Format("Error: {0} Check COM Port!", ex.Message),
                   MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form back into its unconnected state.
    ''' </summary>
    Private Sub DisconnectSPEStat()
        SerialPort1.Close()
        ShowConnectionStatus("SPEStick not connected")
        ToolStripButton1.Text = "Connect"
        FlagSPEStick_connected = False
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' The text changes to "Disconnect" only on a later tick when the version reply arrives, so
        ' the second test cannot also fire on the same click; after a disconnect, the first test
        ' has already been passed.
        If ToolStripButton1.Text = "Connect" Then
            ConnectSPEStat()
        End If
        If ToolStripButton1.Text = "Disconnect" Then
            DisconnectSPEStat()
        End If
    End Sub

    ''' <summary>
    ''' Same port setup as ConnectSPEStat, but with no message when no port is selected, no close of
    ''' an open port and no save of the port name; Form1_Load calls it only once the stored port is
    ''' found in the list.
    ''' </summary>
    Private Sub AutoConnectSPEStick()
        Try
            If ToolStripComboBox_Ports.Text <> "" Then
                SerialPort1.PortName = ToolStripComboBox_Ports.Text
                SerialPort1.BaudRate = 115200
                SerialPort1.Handshake = IO.Ports.Handshake.RequestToSend
                SerialPort1.DtrEnable = True
                SerialPort1.WriteTimeout = 500
                SerialPort1.Open()

                'Check version
                If SerialPort1.IsOpen = True Then
                    SerialPort1.Write("V?" & vbCrLf)
                    Print_DebugWindow_Send("V?" & vbCrLf)
                End If
            End If
        Catch ex As Exception
            MsgBox(String.Format("Error: {0} Check COM Port!", ex.Message),
                   MsgBoxStyle.Critical)
        End Try
    End Sub


#Region "Initialization Subs"


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The port list is filled first so that the stored name can be matched against it.
        GetSerialPortNames()
        If ToolStripComboBox_Ports.Items.Contains(
            ReadConfigFile().Elements("spestick").Elements("COMPort").Value) Then
            ToolStripComboBox_Ports.SelectedIndex =
                ToolStripComboBox_Ports.FindStringExact(ReadConfigFile().Elements("spestick").Elements("COMPort").Value)
            AutoConnectSPEStick()
        End If

        R_TIA = CLng(ReadConfigFile.Elements("spestick").Elements("R_TIA").Value)

        Load_Defaults_CV()
        Load_Defaults_SWV()

        ' The status is set after the auto-connect, but no reply can be parsed before Timer1
        ' starts below, so a version reply still overwrites it.
        ShowConnectionStatus("SPEStick not connected")
        Config_Chart() 'defaults for diagram
        ToolStripButton_Stop.Enabled = False
        ' The port is polled every 100 ms.
        Timer1.Interval = 100
        Timer1.Start()
    End Sub

    Private Sub Load_Defaults_CV()
        ' Each line reloads config.xml; the text is converted to Decimal, and a value outside the
        ' control's Minimum and Maximum throws.
        NumericUpDown_CV_E0.Value = ReadConfigFile.Elements("spestick").Elements("CV_Default").Elements("E0").Value
        NumericUpDown_CV_E1.Value = ReadConfigFile.Elements("spestick").Elements("CV_Default").Elements("E1").Value
        NumericUpDown_CV_E2.Value = ReadConfigFile.Elements("spestick").Elements("CV_Default").Elements("E2").Value
        NumericUpDown_CV_Slope.Value = ReadConfigFile.Elements("spestick").Elements("CV_Default").Elements("Slope").Value
        NumericUpDown_CV_Cyc.Value = ReadConfigFile.Elements("spestick").Elements("CV_Default").Elements("Cycles").Value
    End Sub

    Private Sub Load_Defaults_SWV()
        NumericUpDown_SWV_E0.Value = ReadConfigFile.Elements("spestick").Elements("SWV_Default").Elements("E0").Value
        NumericUpDown_SWV_E1.Value = ReadConfigFile.Elements("spestick").Elements("SWV_Default").Elements("E1").Value
        NumericUpDown_SWV_E2.Value = ReadConfigFile.Elements("spestick").Elements("SWV_Default").Elements("E2").Value
        NumericUpDown_SWV_Slope.Value = ReadConfigFile.Elements("spestick").Elements("SWV_Default").Elements("Slope").Value
        NumericUpDown_SWV_Cyc.Value = ReadConfigFile.Elements("spestick").Elements("SWV_Default").Elements("Cycles").Value
        NumericUpDown_SWV_PulseSize.Value = ReadConfigFile.Elements("spestick").Elements("SWV_Default").Elements("PulseSize").Value
        NumericUpDown_SWV_Freq.Value = ReadConfigFile.Elements("spestick").Elements("SWV_Default").Elements("Frequency").Value
    End Sub

    Private Function ReadConfigFile() As XDocument
        ' A relative path, so it resolves against the current working directory.
        Return XDocument.Load("config\config.xml")
    End Function

    Private Sub SaveConfigFile(ByVal sParameter As String, ByVal sValue As String)
        Dim xmlDoc As XDocument = XDocument.Load("config\config.xml")
        ' sParameter must name a direct child of the root element; for any other name Element
        ' returns Nothing and setting Value throws.
        xmlDoc.Root.Element(sParameter).Value = sValue
        xmlDoc.Save("config\config.xml")
    End Sub

    Private Sub ToolStripButton_RefreshPorts_Click(sender As Object, e As EventArgs) Handles _
        ToolStripButton_RefreshPorts.Click
        ' Cleared first so that the list holds only the names GetSerialPortNames adds now.
        ToolStripComboBox_Ports.Items.Clear()
        GetSerialPortNames()
    End Sub

#End Region

#Region "Serial I/O"


    ''' <summary>
    ''' Received text not yet split into lines; an incomplete last line stays here between ticks.
    ''' </summary>
    Dim receiver As String
    Dim ReceivedFlag As Boolean
    Dim ReceiveCounter As Integer
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If SerialPort1.IsOpen Then
            receiver += SerialPort1.ReadExisting
        End If

        ' MessageBox.Show in EndMeasurement runs a modal loop, so ticks can fire while ParseLine
        ' is still running; such a nested tick only appends to receiver.
        If ReceivedFlag Then Exit Sub 'ParseLine is already running
        ReceivedFlag = True

        Try
            While True
                Dim curr As String = receiver
                ' InStr is 1-based, so ln is the count of characters up to and including the LF. For
                ' "CV…\nSP", the first line keeps its LF and the "SP" fragment waits in receiver for
                ' the next tick. The line leaves receiver before it is parsed, so data that a nested
                ' tick appends stays, and a line that fails to parse is not read again.
                Dim ln As Integer = InStr(curr, vbLf)
                If ln = 0 Then Exit While

                receiver = curr.Substring(ln)
                ParseLine(curr.Substring(0, ln))
            End While
        Finally
            ' Reset even when ParseLine throws, so that later ticks still parse.
            ReceivedFlag = False
        End Try
    End Sub

    ''' <summary>
    ''' rxLine still ends with its LF, so its length counts that character.
    ''' </summary>
    Private Sub ParseLine(rxLine As String)
        'Show current line in GUI terminal
        TerminalOut(rxLine)
        Print_DebugWindow_Receive(rxLine)

        ' "DONE" followed by at least the LF is longer than 4 characters, so a bare "DONE" line is
        ' still recognised.
        If Len(rxLine) > 4 Then
            If DoPlot = True And rxLine.Substring(0, 4) = "DONE" Then EndMeasurement()
        End If

        ' Lines of up to 2 characters carry no data; every longer line can be cut to 3 characters
        ' for the "SPE" test below.
        If Len(rxLine) <= 2 Then Exit Sub

        If DoPlot = True And rxLine.Substring(0, 2) = "CV" Then
            ' Mid is 1-based, so for "CV,1A2B,1A30,FF00" the three fields are 1A2B, 1A30 and FF00,
            ' each 4 hex digits after a single separator.
            Dim voltsp As Integer = V16tomV("&H0" & Mid(rxLine, 4, 4))
            Dim voltspo As Integer = V16tomV("&H0" & Mid(rxLine, 9, 4))
            Dim current As Int64 = I16tonA("&H" & Mid(rxLine, 14, 4))

            'Update GUI
            ToolStripStatusLabel_VoltageSet.Text = voltsp
            ToolStripStatusLabel_Current.Text = current
            ' ErrMax keeps the largest difference between the two voltages seen so far, read back
            ' from the label text with Val.
            If Math.Abs(voltsp - voltspo) > Math.Abs(Val(ToolStripStatusLabel_ErrMax.Text)) Then ToolStripStatusLabel_ErrMax.Text = Math.Abs(voltsp - voltspo).ToString
            ' CV lines add 0.01 s each and SW lines one period, 1 / frequency. EstimatedTime must use
            ' the same units.
            ElapsedTime += 0.01
            Update_Progressbar()

            'Graphing of Data
            ChartAddPoint(voltsp, current)

        End If

        ' SW lines hold five 4-hex-digit fields starting at characters 4, 9, 14, 19 and 24.
        If DoPlot = True And rxLine.Substring(0, 2) = "SW" Then
            Dim voltspRS As Integer = V16tomV("&H0" & Mid(rxLine, 4, 4))
            Dim voltspRE As Integer = V16tomV("&H0" & Mid(rxLine, 9, 4))
            Dim CurrentRS As Integer = I16tonA("&H0" & Mid(rxLine, 14, 4))
            Dim voltspFE As Integer = V16tomV("&H0" & Mid(rxLine, 19, 4))
            Dim CurrentFE As Integer = I16tonA("&H0" & Mid(rxLine, 24, 4))

            'Update GUI
            ToolStripStatusLabel_VoltageSet.Text = voltspRS
            ' The current shown and plotted is the difference between the two currents.
            ToolStripStatusLabel_Current.Text = CurrentRS - CurrentFE

            Dim pulsemV As Integer = Convert.ToInt32(NumericUpDown_SWV_PulseSize.Value)

            ' The first check compares voltspRE with voltspRS plus one pulse; for voltspRS 200 mV,
            ' pulse 25 mV and voltspRE 226 mV, the error is |226 - 25 - 200| = 1.
            If Math.Abs(voltspRE - pulsemV - voltspRS) >
                                      Math.Abs(Val(ToolStripStatusLabel_ErrMax.Text)) Then _
            ToolStripStatusLabel_ErrMax.Text = Math.Abs(voltspRE - pulsemV - voltspRS).ToString
            ' The second check compares voltspFE with voltspRS minus one pulse.
            If Math.Abs(voltspFE + pulsemV - voltspRS) >
                                      Math.Abs(Val(ToolStripStatusLabel_ErrMax.Text)) Then _
            ToolStripStatusLabel_ErrMax.Text = Math.Abs(voltspFE + pulsemV - voltspRS).ToString

            ' At 10 Hz each SW line adds 0.1 s.
            ElapsedTime += 1 / NumericUpDown_SWV_Freq.Value
            Update_Progressbar()

            'Graphing of Data
            ChartAddPoint(voltspRS, CurrentRS - CurrentFE)
        End If

        ' Checked whatever the value of DoPlot, so the version reply is handled during a run too;
        ' the firmware is characters 12 to 14 of the line.
        If rxLine.Substring(0, 3) = "SPE" Then
            ShowConnectionStatus("SPEStick connected, Firmware: " & rxLine.Substring(11, 3))
            FlagSPEStick_connected = True
            ToolStripButton1.Text = "Disconnect"
        End If
    End Sub

    Private Sub Update_Progressbar()
        ' With ElapsedTime 3 and EstimatedTime 12 this gives 25; assigning the Single to Value
        ' rounds it to an Integer.
        Dim percent As Single = ElapsedTime * 100 / EstimatedTime
        ToolStripProgressBar1.Value = percent
    End Sub


    Private Sub TerminalOut(s As String)
        ToolStripStatusLabel_Terminal.Text = s
    End Sub

#End Region

#Region "Buttons"

    Private Sub EndMeasurement()
        ' Cleared first, so data lines parsed while the message box below is open are no longer
        ' plotted.
        DoPlot = False
        ' Marks the new data as unsaved.
        Data_Notsaved = True
        ButtonsEnable(True)
        TextBox_MName.Text = ""
        FitChart()
        ToolStripProgressBar1.Value = 100 'in case value is 99 because no done event
        MessageBox.Show("Measurement done!", "Finished!", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Btn_cv_default_Click(sender As Object, e As EventArgs) Handles Btn_cv_default.Click
        Load_Defaults_CV()
    End Sub

    Private Sub Btn_cv_save_Click(sender As Object, e As EventArgs) Handles Btn_cv_save.Click
        ' The default file name starts with the current date and time, so each save proposes a new
        ' name.
        Dim sfd = New SaveFileDialog With {
            .Filter = "XML-File | *.cv",
            .RestoreDirectory = True,
            .InitialDirectory = My.Application.Info.DirectoryPath & "\user_settings",
            .FileName = DateTime.Now.ToString("yyyyMMdd_HHmmss") & "_userconfig"
            }

        ' The skeleton holds zeros that the With block below replaces with the values from the
        ' controls.
        Dim NewDoc As New XDocument(
            New XDeclaration("1.0", "utf-8", Nothing),
            New XElement("config",
                 New XElement("CV",
                              New XElement("E0", "0"),
                              New XElement("E1", "0"),
                              New XElement("E2", "0"),
                              New XElement("Slope", "0"),
                              New XElement("Cycles", "0")
                              )))

        With NewDoc
            .Element("config").Element("CV").Element("E0").Value = NumericUpDown_CV_E0.Value
            .Element("config").Element("CV").Element("E1").Value = NumericUpDown_CV_E1.Value
            .Element("config").Element("CV").Element("E2").Value = NumericUpDown_CV_E2.Value
            .Element("config").Element("CV").Element("Slope").Value = NumericUpDown_CV_Slope.Value
            .Element("config").Element("CV").Element("Cycles").Value = NumericUpDown_CV_Cyc.Value

        End With

        If sfd.ShowDialog() = DialogResult.OK Then
            ' Only the file name is compared, so a file named config.xml is refused in any folder.
            If IO.Path.GetFileName(sfd.FileName) = "config.xml" Then
                MsgBox("The Filename config.xml is not allowed", MsgBoxStyle.Information)
            Else
                NewDoc.Save(sfd.FileName)
            End If
        End If
    End Sub

    Private Sub Btn_cv_load_Click(sender As Object, e As EventArgs) Handles Btn_cv_load.Click
        Dim ofd = New OpenFileDialog With {
            .Filter = "XML-File | *.cv",
            .RestoreDirectory = True,
            .InitialDirectory = My.Application.Info.DirectoryPath & "\user_settings",
            .Title = "Please select a user settings file"
            }

        If ofd.ShowDialog() = DialogResult.OK Then
            ' The file must have a root "config" with a "CV" child, and each value must fall
            ' within its control's Minimum and Maximum.
            Dim LoadedConfig As XDocument = XDocument.Load(ofd.FileName)
            NumericUpDown_CV_E0.Value = LoadedConfig.Elements("config").Elements("CV").Elements("E0").Value
            NumericUpDown_CV_E1.Value = LoadedConfig.Elements("config").Elements("CV").Elements("E1").Value
            NumericUpDown_CV_E2.Value = LoadedConfig.Elements("config").Elements("CV").Elements("E2").Value
            NumericUpDown_CV_Slope.Value = LoadedConfig.Elements("config").Elements("CV").Elements("Slope").Value
            NumericUpDown_CV_Cyc.Value = LoadedConfig.Elements("config").Elements("CV").Elements("Cycles").Value
        End If
    End Sub


    Private Sub Btn_swv_default_Click(sender As Object, e As EventArgs) Handles Btn_swv_default.Click
        ' Reloads the SW defaults from config.xml, so any edits made to that file since start-up
        ' take effect.
        Load_Defaults_SWV()
    End Sub

#End Region

End Class

Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs the program's Form1 in a working folder of its own that holds a fresh copy of
''' config\config.xml, and answers Mono's modal dialogs (its own managed forms) as a user would.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Const Port As String = "/dev/ttyUSB-SPEStick"
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected Form As Form1

    Protected Sub New()
        ' Mono's file dialogs fall back to the desktop folder, and refuse any name while it is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Directory.CreateDirectory(Path.Combine(Folder, "config"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config", "config.xml"), ConfigFile)
        Environment.CurrentDirectory = Folder
    End Sub

    Protected ReadOnly Property ConfigFile As String
        Get
            Return Path.Combine(Folder, "config", "config.xml")
        End Get
    End Property

    ''' <summary>
    ''' Form1 as the program's start makes it: the default instance of My.Forms, shown. From then
    ''' on each modal dialog is answered by the next responder that Answer was given; one that
    ''' comes unasked is closed, and fails the test.
    ''' </summary>
    Protected Sub Start()
        AddHandler Watcher.Tick, AddressOf Watch
        Watcher.Start()
        Form = Global.SPEStick.My.MyProject.Forms.Form1
        Form.Show()
        Application.DoEvents()
    End Sub

    Private ReadOnly Watcher As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly Responders As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New List(Of Form)
    Private ReadOnly Unasked As New List(Of String)

    Private Sub Watch(sender As Object, e As EventArgs)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(
            Function(f) f.Modal AndAlso f.Visible AndAlso Not Answered.Contains(f))
        If dialog Is Nothing Then Return
        Answered.Add(dialog)
        If Responders.Count > 0 Then
            ' Answered from the message loop, so that a dialog that the answer opens is seen too.
            Dim respond As Action(Of Form) = Responders.Dequeue()
            dialog.BeginInvoke(respond, dialog)
        Else
            Unasked.Add(MessageOf(dialog))
            dialog.Close()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watcher.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Global.SPEStick.My.MyProject.Forms.DebugWindow = Nothing
        Application.DoEvents()
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Lets the program handle its messages, its timer reading the port among them, until the
    ''' condition holds.
    ''' </summary>
    Protected Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 15)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        While Not condition()
            Assert.Empty(Unasked)
            If Date.Now > deadline Then Throw New TimeoutException("The program did not get there in time.")
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.Empty(Unasked)
    End Sub

    ''' <summary>
    ''' Lets the program handle its messages for a while.
    ''' </summary>
    Protected Sub Pause(seconds As Double)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        WaitFor(Function() Date.Now > until)
    End Sub

    ''' <summary>
    ''' Does the action, and answers each modal dialog that it opens, in turn, with the next
    ''' responder.
    ''' </summary>
    Protected Sub Answer(action As Action, ParamArray responders As Action(Of Form)())
        Array.ForEach(responders, AddressOf Me.Responders.Enqueue)
        action()
        Assert.Empty(Unasked)
        Assert.Empty(Me.Responders)
    End Sub

    ''' <summary>
    ''' Does the action, presses the button of the message box that it opens, and returns the
    ''' message.
    ''' </summary>
    Protected Function Confirm(action As Action, button As String) As String
        Dim messages As New List(Of String)
        Answer(action, Reply(button, messages))
        Return messages.Single()
    End Function

    ''' <summary>
    ''' A message box's answer: its message is kept in messages, then the button pressed.
    ''' </summary>
    Protected Shared Function Reply(button As String, messages As List(Of String)) As Action(Of Form)
        Return Sub(box)
                   messages.Add(MessageOf(box))
                   Press(box, button)
               End Sub
    End Function

    ''' <summary>
    ''' A file dialog's answer: the file name typed in, then Save or Open pressed.
    ''' </summary>
    Protected Shared Function Choose(file As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim controls As List(Of Control) = AllControls(dialog)
                   controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   controls.OfType(Of Button)().First(Function(b) {"Save", "Open"}.Contains(b.Text.Replace("&", ""))).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' The file chosen in the file dialog that the action opens.
    ''' </summary>
    Protected Sub ChooseFile(action As Action, file As String)
        Answer(action, Choose(file))
    End Sub

    Private Shared Function MessageOf(box As Form) As String
        Dim message As PropertyInfo = box.GetType().GetProperty("UIAMessage", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(message Is Nothing, box.Text, CStr(message.GetValue(box)))
    End Function

    Private Shared Sub Press(dialog As Form, button As String)
        AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
    End Sub

    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each c As Control In parent.Controls
            list.Add(c)
            list.AddRange(AllControls(c))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Connects to the device stand-in as a user does: its port chosen, then Connect.
    ''' </summary>
    Protected Sub Connect()
        Form.ToolStripComboBox_Ports.SelectedItem = Port
        Form.ToolStripButton1.PerformClick()
        WaitFor(Function() Form.ToolStripButton1.Text = "Disconnect")
    End Sub

    ''' <summary>
    ''' A short measurement on the active tab, run to its end; returns the message shown at the end.
    ''' </summary>
    Protected Function Measure() As String
        Form.TextBox_MName.Text = "sample"
        Return Confirm(Sub()
                           Form.ToolStripButton_Start.PerformClick()
                           WaitFor(Function() Form.ToolStripButton_Start.Enabled)
                       End Sub, "OK")
    End Function

    ''' <summary>
    ''' A short CV measurement that sweeps down first: 0 to -20, then to 20 and back to -20 mV at 100 mV/s, once.
    ''' </summary>
    Protected Sub MeasureCV()
        Form.NumericUpDown_CV_E0.Value = 0
        Form.NumericUpDown_CV_E1.Value = -20
        Form.NumericUpDown_CV_E2.Value = 20
        Form.NumericUpDown_CV_Cyc.Value = 1
        Assert.Equal("Measurement done!", Measure())
    End Sub
End Class

' Form that fills a toolbar combo box with the machine's serial port names and shows a connection
' status string in the status bar, keeping fields for plotting, connection, unsaved data, line
' counts and timing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim SoftwareVersion As String = "1.0.0"

    Dim DoPlot As Boolean
    Dim FlagSPEStick_connected As Boolean = False
    Dim Data_Notsaved As Boolean
    Dim R_TIA As Long
    Dim ReceivedLines As Integer
    Dim SendLines As Integer
    Dim EstimatedTime As Single
    Dim ElapsedTime As Single

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Appends to the existing items without clearing them first, so calling this twice lists each
    ''' port twice.
    ''' </summary>
    Public Sub GetSerialPortNames()
        For Each port As String In My.Computer.Ports.SerialPortNames
            ToolStripComboBox_Ports.Items.Add(port)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the status label's whole text with the given string.
    ''' </summary>
    Private Sub ShowConnectionStatus(Status As String)
        ToolStripStatusLabel_Connection.Text = Status
    End Sub

End Class

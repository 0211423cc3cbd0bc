' Stand-in for the SPEStick device, the potentiostat that SPEStick drives over a USB serial line.
' It reads the commands that Form1 sends as lines on standard input and writes its replies, each
' ended by LF, on standard output; stubs/with-device joins it to a pseudo terminal with socat.
' The cell is a dummy: a resistor R in parallel with a capacitor C (I = E/R + C dE/dt), read
' through a transimpedance resistor R_TIA. Options: --r=<kOhm> --c=<uF> --rtia=<kOhm>.
Imports System.Collections.Concurrent
Imports System.Diagnostics
Imports System.Threading

Module Program
    Dim R As Double = 100       ' kOhm
    Dim C As Double = 1         ' uF
    Dim RTia As Double = 1000   ' kOhm, as R_TIA in config.xml
    ReadOnly Commands As New BlockingCollection(Of String)
    Dim StopRequested As Boolean

    Sub Main(args As String())
        For Each arg As String In args
            Dim parts As String() = arg.Split("="c)
            Dim value As Double = Double.Parse(parts(1), Globalization.CultureInfo.InvariantCulture)
            Select Case parts(0)
                Case "--r" : R = value
                Case "--c" : C = value
                Case "--rtia" : RTia = value
                Case Else : Throw New ArgumentException("Unknown option " & parts(0))
            End Select
        Next

        Dim reader As New Thread(AddressOf ReadCommands) With {.IsBackground = True}
        reader.Start()
        For Each command As String In Commands.GetConsumingEnumerable()
            Dim f As String() = command.Split(" "c)
            ' A CV scan rate in 0.1 mV/s is its step in uV every 10 ms; an SWV half period is in 0.1 ms.
            Select Case f(0)
                Case "V?" : Send("SPEStick FW1.0")
                Case "CV" : Sweep(Field(f, 1), Field(f, 2), Field(f, 3), Field(f, 4), 10, Field(f, 5), Nothing)
                Case "SW" : Sweep(Field(f, 1), Field(f, 2), Field(f, 3), Field(f, 4), Field(f, 6) * 0.2, Field(f, 7), Field(f, 5))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Commands end with CR LF; a bare LF, as SendStop writes it, stops a running sweep.
    ''' </summary>
    Private Sub ReadCommands()
        Dim line As String = Console.In.ReadLine()
        While line IsNot Nothing
            line = line.Trim()
            If line = "" Then
                StopRequested = True
            Else
                Commands.Add(line)
            End If
            line = Console.In.ReadLine()
        End While
        Commands.CompleteAdding()
    End Sub

    ''' <summary>
    ''' Field i of a command: 8 hex digits, a signed 32-bit number.
    ''' </summary>
    Private Function Field(f As String(), i As Integer) As Double
        Return Convert.ToInt32(f(i), 16)
    End Function

    ''' <summary>
    ''' Sweeps E0 to E1 once, then E1 to E2 and back to E1, n times, in the whole steps of the given
    ''' size (uV) that fit in each segment, one line each period (ms); the last step of a segment
    ''' ends on its limit. A CV sweep has no pulse; an SWV sweep has one (uV) around each step.
    ''' </summary>
    Private Sub Sweep(e0 As Double, e1 As Double, e2 As Double, stepSize As Double, period As Double, n As Double, pulse As Double?)
        StopRequested = False
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Dim lines As Integer = 0
        For cycle As Integer = 1 To CInt(n)
            For Each segment As Double() In {New Double() {If(cycle = 1, e0, e1), e1}, New Double() {e1, e2}, New Double() {e2, e1}}
                Dim steps As Integer = CInt(Math.Floor(Math.Abs(segment(1) - segment(0)) / stepSize))
                Dim slope As Double = (segment(1) - segment(0)) / steps / period    ' uV/ms = mV/s
                For k As Integer = 1 To steps
                    lines += 1
                    Dim wait As Double = lines * period - clock.Elapsed.TotalMilliseconds
                    If wait > 0 Then Thread.Sleep(TimeSpan.FromMilliseconds(wait))
                    If StopRequested Then Exit Sub
                    Dim e As Double = (segment(0) + (segment(1) - segment(0)) * k / steps) / 1000
                    If pulse.HasValue Then
                        Dim p As Double = pulse.Value / 1000
                        Send(String.Join(" ", "SW", Volt(e), Volt(e + p), Current(e + p, 0), Volt(e - p), Current(e - p, 0)))
                    Else
                        Send(String.Join(" ", "CV", Volt(e), Volt(e), Current(e, slope)))
                    End If
                Next
            Next
        Next
        Send("DONE")
    End Sub

    ''' <summary>
    ''' A potential in mV as the 4-digit hex code that V16tomV reads: -2500..+2500 mV on 0..65535.
    ''' </summary>
    Private Function Volt(mV As Double) As String
        Return Code((mV + 2500) * 65536 / 5000)
    End Function

    ''' <summary>
    ''' The cell current (nA) at potential mV and scan rate mV/s, as the transimpedance output
    ''' code that I16tonA reads.
    ''' </summary>
    Private Function Current(mV As Double, slope As Double) As String
        Dim nA As Double = mV / R * 1000 + C * slope
        Return Code((nA * RTia / 1000 + 2500) * 65535 / 5000)
    End Function

    Private Function Code(value As Double) As String
        Return CInt(Math.Max(0, Math.Min(65535, Math.Round(value)))).ToString("X4")
    End Function

    Private Sub Send(line As String)
        Console.Out.Write(line & vbLf)
        Console.Out.Flush()
    End Sub
End Module

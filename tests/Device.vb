' Stand-in for the charger / power-supply device on the serial line, for tests: starts
' stubs/device.sh (socat pty pair + the Modbus RTU slave stubs/ModbusSlave) on a free /dev/ttyUSB<N>
' that SerialPort.GetPortNames lists. Needs `dotnet build stubs/ModbusSlave` done beforehand, and the
' program under test run with LD_PRELOAD=<repo>/stubs/ptyshim.so so that SerialPort.Open works on a pty.
'   Using dev As New Device("0 1234" & vbLf & "1 5")   ' "address value" lines
'       ... open dev.Port with the program under test ...
'       Assert.Equal(CUShort(7), dev.Register(1))
'   End Using

Public Class Device
    Implements IDisposable

    Private Shared ReadOnly PortLock As New Object()
    Private ReadOnly Dir As String
    Private ReadOnly OutFile As String
    Private ReadOnly SeedRegs As New Dictionary(Of Integer, UShort)()
    Private Proc As Process
    Private LinkMade As Boolean

    ''' <summary>The serial port name (e.g. /dev/ttyUSB12) the stand-in answers on.</summary>
    Public ReadOnly Property Port As String

    <DllImport("libc", SetLastError:=True)>
    Private Shared Function kill(pid As Integer, sig As Integer) As Integer
    End Function
    Private Const SIGKILL As Integer = 9, SIGTERM As Integer = 15

    ''' <param name="seed">Text of "address value" lines (decimal; blank lines and # lines ignored).</param>
    ''' <param name="slave">The stand-in's Modbus slave address.</param>
    Public Sub New(seed As String, Optional slave As Byte = 1)
        Dim root As String = FindRoot()
        Dir = Path.Combine(Path.GetTempPath(), "device-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Dir)
        Dim seedFile As String = Path.Combine(Dir, "seed.txt")
        File.WriteAllText(seedFile, seed)
        For Each line As String In seed.Split(ControlChars.Lf)
            Dim kv As KeyValuePair(Of Integer, UShort)
            If Not line.TrimStart().StartsWith("#") AndAlso TryParse(line, kv) Then SeedRegs(kv.Key) = kv.Value
        Next
        OutFile = Path.Combine(Dir, "out.txt")
        Dim errFile As String = Path.Combine(Dir, "err.txt")
        Dim err As String = ""
        SyncLock PortLock   ' one device at a time picks a name and starts, within this process
            Dim n As Integer = 10 + New Random().Next(90)
            For attempt As Integer = 1 To 5
                Dim taken As New HashSet(Of String)(Directory.GetFiles("/dev", "ttyUSB*"))
                While taken.Contains("/dev/ttyUSB" & n) : n = 10 + (n - 9) Mod 90 : End While
                _Port = "/dev/ttyUSB" & n
                Dim cmd As String = "exec setsid bash " & Q(Path.Combine(root, "stubs", "device.sh")) & " " & Q(Port) & " " &
                                    Q(seedFile) & " " & slave & " </dev/null >" & Q(OutFile) & " 2>" & Q(errFile)
                Proc = Process.Start(New ProcessStartInfo("/bin/bash", "-c " & Q(cmd)) With {.UseShellExecute = False})
                Dim deadline As Date = Date.Now.AddSeconds(10)
                While Not File.Exists(Port) AndAlso Not Proc.HasExited AndAlso Date.Now < deadline
                    Thread.Sleep(20)
                End While
                If File.Exists(Port) AndAlso Not Proc.HasExited Then LinkMade = True : Exit Sub
                StopProcess()
                err = If(File.Exists(errFile), File.ReadAllText(errFile), "")
                If Not err.Contains("already exists") Then Exit For   ' only a name clash is worth another try
            Next
        End SyncLock
        Dispose()
        Throw New InvalidOperationException("stubs/device.sh did not start on " & Port & ": " & err)
    End Sub

    ''' <summary>The register's current value in the stand-in: seed plus every write it has applied
    ''' (read from its output, which it writes before it replies), without touching the serial port.</summary>
    Public Function Register(addr As Integer) As UShort
        Dim regs As New Dictionary(Of Integer, UShort)(SeedRegs)
        Dim text As String = ""
        If File.Exists(OutFile) Then
            Using fs As New FileStream(OutFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete),
                  sr As New StreamReader(fs)
                text = sr.ReadToEnd()
            End Using
        End If
        Dim lines As String() = text.Split(ControlChars.Lf)
        For i As Integer = 0 To lines.Length - 2   ' the last piece is not a complete line yet
            Dim kv As KeyValuePair(Of Integer, UShort)
            If TryParse(lines(i), kv) Then regs(kv.Key) = kv.Value
        Next
        Dim v As UShort
        Return If(regs.TryGetValue(addr, v), v, CUShort(0))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        StopProcess()
        ' After a SIGKILL device.sh could not remove its link; remove it if it was ours.
        If LinkMade AndAlso Directory.GetFiles("/dev", "ttyUSB*").Contains(Port) Then File.Delete(Port)
        LinkMade = False
        Try
            If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        Catch ex As IOException
        End Try
    End Sub

    ' TERM to the whole process group (device.sh, socat, the slave); KILL if it does not end in 5 s.
    Private Sub StopProcess()
        If Proc Is Nothing Then Return
        If Not Proc.HasExited Then
            kill(-Proc.Id, SIGTERM)
            If Not Proc.WaitForExit(5000) Then kill(-Proc.Id, SIGKILL) : Proc.WaitForExit(2000)
        End If
        Proc.Dispose()
        Proc = Nothing
    End Sub

    Private Shared Function TryParse(line As String, ByRef kv As KeyValuePair(Of Integer, UShort)) As Boolean
        Dim parts As String() = line.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)
        Dim a, v As Integer
        If parts.Length <> 2 OrElse Not Integer.TryParse(parts(0), a) OrElse Not Integer.TryParse(parts(1), v) Then Return False
        kv = New KeyValuePair(Of Integer, UShort)(a, CUShort(v And &HFFFF))
        Return True
    End Function

    Private Shared Function FindRoot() As String
        Dim d As String = Path.GetDirectoryName(GetType(Device).Assembly.Location)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d, "stubs", "device.sh"))
            d = Path.GetDirectoryName(d)
        End While
        If d Is Nothing Then Throw New InvalidOperationException("no stubs/device.sh above " & GetType(Device).Assembly.Location)
        Return d
    End Function

    Private Shared Function Q(s As String) As String
        Return "'" & s.Replace("'", "'\''") & "'"
    End Function
End Class

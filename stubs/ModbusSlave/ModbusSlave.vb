' Stand-in for the charger / power-supply device on the serial line: a small Modbus RTU slave.
' Usage: ModbusSlave.exe PTY SEEDFILE [SLAVEADDR]
'   PTY       the device path to talk on (one end of a socat pty pair; see ../device.sh)
'   SEEDFILE  text file of "address value" lines (decimal; blank lines and lines starting with # ignored)
'   SLAVEADDR this slave's address, 1..247, default 1
' Holds 65536 holding registers (0 unless seeded). Answers function 3 (read holding registers) and
' 6 (write single register); any other function gets exception reply (fn|0x80, code 1). Address 0 is
' broadcast: a write is applied, nothing is answered. Frames for other slaves and bad CRCs are ignored.
' Every write is printed to stdout as "address value" (flushed before the reply is sent).

Module ModbusSlave
    Private ReadOnly Regs(65535) As UShort
    Private SlaveAddr As Byte = 1
    Private Output As FileStream
    Private ReadOnly Incoming As New BlockingCollection(Of Byte)()
    Private Const SilenceMs As Integer = 20   ' a gap this long ends a frame of unknown length
    Private Const MaxFrame As Integer = 256   ' longest Modbus RTU frame

    Function Main(args As String()) As Integer
        If args.Length < 2 OrElse args.Length > 3 Then
            Console.Error.WriteLine("usage: ModbusSlave.exe PTY SEEDFILE [SLAVEADDR]")
            Return 2
        End If
        Try
            If args.Length = 3 Then
                SlaveAddr = Byte.Parse(args(2))
                If SlaveAddr < 1 OrElse SlaveAddr > 247 Then Throw New FormatException("slave address must be 1..247")
            End If
            LoadSeed(args(1))
        Catch ex As Exception
            Console.Error.WriteLine("ModbusSlave: " & ex.Message)
            Return 2
        End Try

        ' Separate streams for reading and writing: a FileStream is not safe to share between threads.
        Dim input As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Output = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim reader As New Thread(Sub() ReadLoop(input)) With {.IsBackground = True}
        reader.Start()
        Serve()
        Return 0
    End Function

    Private Sub LoadSeed(path As String)
        Dim lineNo As Integer = 0
        For Each raw As String In File.ReadAllLines(path)
            lineNo += 1
            Dim line As String = raw.Trim()
            If line.Length = 0 OrElse line.StartsWith("#") Then Continue For
            Dim parts As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Dim addr, value As Integer
            If parts.Length <> 2 OrElse Not Integer.TryParse(parts(0), addr) OrElse Not Integer.TryParse(parts(1), value) _
               OrElse addr < 0 OrElse addr > 65535 OrElse value < -32768 OrElse value > 65535 Then
                Throw New FormatException(path & ":" & lineNo & ": expected 'address value', got '" & raw & "'")
            End If
            Regs(addr) = CUShort(value And &HFFFF)   ' negative values are stored as 16-bit two's complement
        Next
    End Sub

    ' Moves bytes from the pty into Incoming, so the frame loop can wait with a timeout.
    Private Sub ReadLoop(input As FileStream)
        Dim buf(255) As Byte
        Try
            Do
                Dim n As Integer = input.Read(buf, 0, buf.Length)
                If n = 0 Then Thread.Sleep(10) : Continue Do
                For i As Integer = 0 To n - 1
                    Incoming.Add(buf(i))
                Next
            Loop
        Catch ex As Exception
            Console.Error.WriteLine("ModbusSlave: read failed: " & ex.Message)
            Environment.Exit(1)
        End Try
    End Sub

    ' Frame detection: functions 3 and 6 have 8-byte requests; at a head with one of them, 8 bytes with a
    ' good CRC form a frame, otherwise a byte is dropped (resynchronisation). For any other head, the bytes
    ' up to a silence gap form the frame; if their CRC is bad, a byte is dropped and the rest is rescanned.
    Private Sub Serve()
        Dim buf As New List(Of Byte)()
        Do
            Dim b As Byte
            Dim silence As Boolean = Not Incoming.TryTake(b, SilenceMs)
            If Not silence Then buf.Add(b)
            Do
                If buf.Count >= 2 AndAlso (buf(1) = 3 OrElse buf(1) = 6) Then
                    If buf.Count < 8 AndAlso Not silence Then Exit Do
                    If buf.Count >= 8 AndAlso CrcOk(buf, 8) Then
                        Handle(buf.GetRange(0, 8).ToArray())
                        buf.RemoveRange(0, 8)
                        Continue Do
                    End If
                    If buf.Count >= 8 Then buf.RemoveAt(0) : Continue Do
                End If
                If buf.Count = 0 OrElse (Not silence AndAlso buf.Count < MaxFrame) Then Exit Do
                If buf.Count >= 4 AndAlso CrcOk(buf, buf.Count) Then
                    Handle(buf.ToArray())
                    buf.Clear()
                Else
                    buf.RemoveAt(0)
                End If
            Loop
        Loop
    End Sub

    Private Sub Handle(frame As Byte())
        Dim addr As Byte = frame(0)
        If addr <> SlaveAddr AndAlso addr <> 0 Then Return
        Dim broadcast As Boolean = addr = 0
        Dim fn As Byte = frame(1)
        If (fn = 3 OrElse fn = 6) AndAlso frame.Length <> 8 Then Return   ' malformed: ignore
        If fn = 3 Then
            If broadcast Then Return
            Dim start As Integer = frame(2) * 256 + frame(3)
            Dim count As Integer = frame(4) * 256 + frame(5)
            If count < 1 OrElse count > 125 Then Reply(ExceptionReply(fn, 3)) : Return
            If start + count > 65536 Then Reply(ExceptionReply(fn, 2)) : Return
            Dim r As New List(Of Byte) From {SlaveAddr, 3, CByte(count * 2)}
            For i As Integer = start To start + count - 1
                r.Add(CByte(Regs(i) >> 8)) : r.Add(CByte(Regs(i) And &HFF))
            Next
            Reply(r)
        ElseIf fn = 6 Then
            Dim reg As Integer = frame(2) * 256 + frame(3)
            Regs(reg) = CUShort(frame(4) * 256 + frame(5))
            Console.Out.WriteLine(reg & " " & Regs(reg))
            Console.Out.Flush()
            If broadcast Then Return
            Reply(New List(Of Byte) From {SlaveAddr, 6, CByte(reg >> 8), CByte(reg And &HFF),
                                          CByte(Regs(reg) >> 8), CByte(Regs(reg) And &HFF)})
        ElseIf Not broadcast Then
            Reply(ExceptionReply(fn, 1))
        End If
    End Sub

    Private Function ExceptionReply(fn As Byte, code As Byte) As List(Of Byte)
        Return New List(Of Byte) From {SlaveAddr, CByte(fn Or &H80), code}
    End Function

    ' Appends the CRC (low byte first) and sends.
    Private Sub Reply(body As List(Of Byte))
        Dim crc As UShort = Crc16(body, body.Count)
        body.Add(CByte(crc And &HFF)) : body.Add(CByte(crc >> 8))
        Output.Write(body.ToArray(), 0, body.Count)
        Output.Flush()
    End Sub

    Private Function CrcOk(data As IList(Of Byte), length As Integer) As Boolean
        Dim crc As UShort = Crc16(data, length - 2)
        Return data(length - 2) = (crc And &HFF) AndAlso data(length - 1) = (crc >> 8)
    End Function

    ' Modbus CRC-16: poly 0xA001 (reflected 0x8005), init 0xFFFF.
    Function Crc16(data As IList(Of Byte), length As Integer) As UShort
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To length - 1
            crc = crc Xor data(i)
            For bit As Integer = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return CUShort(crc)
    End Function
End Module

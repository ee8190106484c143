Imports System.IO.Ports

''' <summary>
''' 串口通讯：Modbus RTU 主站，读保持寄存器(3)与写单个寄存器(6)
''' </summary>
Partial Public Class Common
    ''' <summary>
    ''' 设备支持的波特率，与 通信波特率_C 的顺序相同
    ''' </summary>
    Public Shared BaudRates() As Integer = {9600, 19200, 38400}
    ''' <summary>
    ''' 等待应答的时间(ms)
    ''' </summary>
    Public Shared ReplyTimeout As Integer = 300

    ''' <summary>
    ''' 打开串口。选择"USB"时串口保持关闭，通讯读作断开。
    ''' </summary>
    Public Shared Sub OpenCom()
        Try
            ' The port is closed first because SerialPort does not allow PortName to change while
            ' it is open.
            If COM.IsOpen Then COM.Close()
            ' With the port left closed, COM.Write in ReadWriteData throws, the exception is
            ' caught, and the call returns False.
            If USB_Com Or PortName = "USB" Or PortName = "" Then Exit Sub
            COM.PortName = PortName
            COM.Parity = Parity.None
            COM.DataBits = 8
            COM.StopBits = StopBits.One
            COM.ReadTimeout = ReplyTimeout
            COM.Open()
            ' Com_Err is cleared only after Open has succeeded.
            Com_Err = False
        Catch ex As Exception
            Com_Err = True
            debugPrint("OpenCom: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' 换到下一个波特率并重新打开串口，以找到设为其它波特率的设备
    ''' </summary>
    Public Shared Sub ShiftBaudRate()
        ' The baud rate cycles through the list. For example, 19200 (index 1) becomes 38400, and
        ' 38400 wraps to 9600. A rate not in the list gives -1, which leads to 9600.
        Dim i As Integer = Array.IndexOf(BaudRates, COM.BaudRate)
        Try
            '先关闭：断开的设备上改波特率会出错，串口就再也打不开
            COM.Close()
            COM.BaudRate = BaudRates((i + 1) Mod BaudRates.Length)
        Catch ex As Exception
            debugPrint("ShiftBaudRate: " & ex.Message, True)
        End Try
        ' OpenCom does not set BaudRate, so the rate chosen here is kept.
        OpenCom()
    End Sub

    ''' <summary>
    ''' 按当前语言填充下拉框
    ''' </summary>
    Public Shared Sub AddComboItem(ByVal Combo As ComboBox, ByVal Str_C() As String, ByVal Str_TW() As String, ByVal Str_E() As String)
        Combo.Items.Clear()
        ' The count comes from Str_C. A shorter Str_TW or Str_E makes GetLanString return "******"
        ' for the missing items.
        For i As Integer = 0 To Str_C.Length - 1
            Combo.Items.Add(GetLanString(i, Str_C, Str_TW, Str_E))
        Next
    End Sub

    ''' <summary>
    ''' 一次通讯。Fun = 3 读 Data 个寄存器到 InData；Fun = 6 把 Data 写入寄存器 Reg。
    ''' 地址0为广播，不等应答。Retry 为失败后再试的次数。
    ''' </summary>
    Public Shared Function ReadWriteData(ByVal Addr As Byte, ByVal Fun As Byte, ByVal Reg As UInt32, ByVal Data As UInt32, ByVal Retry As Integer) As Boolean
        ' The request is eight bytes: address, function, register high and low, data high and low,
        ' then the CRC low byte and high byte. For function 3, Data is the register count; for
        ' function 6, it is the value written.
        Dim Frame() As Byte = {Addr, Fun, (Reg >> 8) And &HFF, Reg And &HFF, (Data >> 8) And &HFF, Data And &HFF, 0, 0}
        CRCL = &HFF : CRCH = &HFF
        For i As Integer = 0 To 5
            Calc_CRC(Frame(i))
        Next
        Frame(6) = CRCL : Frame(7) = CRCH
        ' For function 3 the reply is address, function, byte count, 2 * Data bytes and 2 CRC
        ' bytes; for example, 10 registers give 25 bytes. For function 6 the reply is 8 bytes.
        Dim RxLen As Integer = IIf(Fun = 3, 5 + 2 * Data, 8)
        ' Retry 0 gives one attempt, and Retry 1 gives two.
        For attempt As Integer = 0 To Retry
            Try
                ' Bytes left over from a late reply are discarded, so they are not taken as the
                ' answer to this request.
                COM.DiscardInBuffer()
                COM.Write(Frame, 0, 8)
                If Addr = 0 Then
                    '广播：给设备留出处理的时间
                    Threading.Thread.Sleep(20)
                    Return True
                End If
                Dim Rx(RxLen - 1) As Byte
                Dim n As Integer = 0
                Dim Deadline As Date = Now.AddMilliseconds(ReplyTimeout)
                ' Partial reads add up in Rx until the full length arrives or the deadline passes.
                While n < RxLen And Now < Deadline
                    If COM.BytesToRead > 0 Then
                        n += COM.Read(Rx, n, RxLen - n)
                    Else
                        Threading.Thread.Sleep(2)
                    End If
                End While
                ' A reply that is short, has the wrong address or function, or fails the CRC falls
                ' through to the next attempt. An exception reply carries a different function
                ' byte, so it fails here as well.
                If n = RxLen AndAlso Rx(0) = Addr AndAlso Rx(1) = Fun AndAlso CheckCRC(Rx) Then
                    If Fun = 3 Then
                        ' InData gets a new array on each successful read, with each pair of bytes
                        ' from byte 3 onward taken high byte first.
                        ReDim InData(Data - 1)
                        For i As Integer = 0 To Data - 1
                            InData(i) = CUShort(Rx(3 + 2 * i)) * 256 + Rx(4 + 2 * i)
                        Next
                    End If
                    ComData_Err = False
                    Return True
                End If
            Catch ex As Exception
                debugPrint("ReadWriteData: " & ex.Message, True)
            End Try
        Next
        ' ComData_Err is set only once every attempt has failed.
        ComData_Err = True
        Return False
    End Function

    ''' <summary>
    ''' The CRC is computed over all bytes except the last two, and is then compared with them low
    ''' byte first, the order the frame stores them in.
    ''' </summary>
    Private Shared Function CheckCRC(ByVal Rx() As Byte) As Boolean
        CRCL = &HFF : CRCH = &HFF
        For i As Integer = 0 To Rx.Length - 3
            Calc_CRC(Rx(i))
        Next
        Return CRCL = Rx(Rx.Length - 2) And CRCH = Rx(Rx.Length - 1)
    End Function
End Class

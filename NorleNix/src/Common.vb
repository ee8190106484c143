' Holds the state that the tool's forms and communication code share through Shared fields: the
' serial port, device identity and version strings, pending command flags, the picture buffer and
' the current language. Next to that state are stateless helpers. They turn raw 16-bit words from
' the controller into display text, reinterpret unsigned words as signed, and build a byte-wise
' CRC in the shared CRCL and CRCH fields. getContrType maps controller model codes to model names,
' and debugPrint appends messages to a rolling log file. The Overridable members are empty bodies
' for subclasses to fill in for each controller.
Imports System.IO
Imports System.Xml
Imports System.Drawing.Imaging
Imports System.IO.Ports

Public Class Common
    ''' <summary>
    ''' Selects which array GetLanString reads from; the default is simplified Chinese.
    ''' </summary>
    Public Shared Language As _Language = _Language.简体中文
    '设备型号
    Public Shared ModName As String
    '如果是控制器 MonitorName=BACM1208_S01
    Public Shared MonitorName As String
    '软件版本
    Public Shared MonitorVersion As String
    '硬件版本
    Public Shared MonitorHardVersion As String
    '烧入日期
    Public Shared MonitorSofVersionDate As String
    Public Shared MonitorHardVersionDate As String
    Public Shared MonitorSofVersionInt As UShort
    '设置的0#机数量
    Public Shared WorkNum As Byte = 1
    '串口号，"COM1"，"COM3"
    Public Shared PortName As String
    '写0#机设置地址0
    Public Shared WriteModaddr As Byte = 0
    '是否连接成功
    Public Shared TestConnect As Boolean = False
    '是否进入烧写程序
    Public Shared StartUpdate As Boolean
    '设置时自动连接0#工作，不读空间参数
    Public Shared ReadOrNot As Boolean = False
    '主窗体应用程序 默认一个空的窗体
    Public Shared Frm_MDI As Form
    Public Shared TopLable As Label
    Public Shared WithEvents fr As New Form '控制器CONFIG的主窗体Form
    Public Shared frmMain As New Form '主窗体frmExtMDI
    Public Shared ProgressBar As ToolStripProgressBar    '用于显示数据通讯进度的进度条
    Public Shared CancelFlag As Boolean = False    '按下“取消”按钮标志
    Public Shared ModAddr As Byte    'ECU模块ID地址
    Public Shared BtnCancel As Button    '取消按钮
    Public Shared CommOk As Boolean = False    'ECU通讯正常
    Public Const picWidth As Integer = 132
    Public Const picHeight As Integer = 64
    ''' <summary>
    ''' Sized 8 by 132 bytes, which is 8 × 132 × 8 = 8448 bits, exactly 132 × 64, so the buffer
    ''' holds one bit per pixel of the drawing board.
    ''' </summary>
    Public Shared PicData(7, picWidth - 1) As Byte    '要发送的图片数据缓存，画板宽132，高64，
    Public Shared warnFrm As Form   '警告窗体
    Public Shared warnFrmShow As Boolean = False
    Public Shared userPagePic As Bitmap   '画画图片缓存
    Public Shared FrmSelectCurve As Form   '载入曲线窗体
    Public Shared selectCurve As CurveInfo
    Public Shared AlarmType As _AlarmType = _AlarmType.无报警
    ''' <summary>
    ''' Groups the request fields kept in ComCmd. Most are Boolean switches, but RemoteControl and
    ''' RData are Byte and WriteJZData is UInteger, so those carry a value rather than just on or
    ''' off.
    ''' </summary>
    Public Structure Cmd
        Public RConfig As Boolean
        Public WConfig As Boolean
        Public RemoteControl As Byte
        Public RData As Byte
        Public RModeConfig As Boolean
        Public RLCDDisPlay As Boolean
        Public ClrEventLog As Boolean
        Public ReadEventLog As Boolean
        Public ReadJZData As Boolean
        Public WriteJZData As UInteger
        Public ReadMonitorData As Boolean
        Public WritePicture As Boolean
        Public RMonitorConfig As Boolean
        Public ReadMoreEventLog_Big As Boolean
        Public ReadMoreEventLog_Small As Boolean
        Public ClrMoreEventLog As Boolean
        '清除擦除flash
        Public WriteClearFlash As Boolean
        Public WriteChars As Boolean
        Public WriteLangString As Boolean
        Public ReadUcode As Boolean
        Public ClearLabelStrWord As Boolean
        Public ReadPassword As Boolean
    End Structure
    Public Shared ComCmd As Cmd
    Public Shared WriteZKFlag As Boolean    '写ECU字库标记
    Public Shared ComStyle As _ComType
    ''' <summary>
    ''' Pairs each numeric controller model code with its display name. getContrType does the
    ''' lookup, so a new model needs both constants here and a matching Case there.
    ''' </summary>
    Public Structure ContrType
        Public Const BACM1206 As UShort = 1000
        Public Const BACM1206_Name As String = "BACM1206"
        Public Const BACM1206_S01 As UShort = 1010
        Public Const BACM1206_S01_Name As String = "BACM1206-S01"
        '加CAN通讯
        Public Const BACM2406 As UShort = 1001
        Public Const BACM2406_Name As String = "BACM2406"
        Public Const BACM2406_S01 As UShort = 1011
        Public Const BACM2406_S01_Name As String = "BACM2406-S01"
        Public Const BACM1210 As UShort = 1110
        Public Const BACM1210_Name As String = "BACM1210"
        Public Const BACM1210_SXX As UShort = 1120
        Public Const BACM1210_SXX_Name As String = "BACM1210_SXX"
        '加CAN通讯
        Public Const BACM2410 As UShort = 1101
        Public Const BACM2410_Name As String = "BACM2410"
        Public Const BACM2410_SXX As UShort = 1112
        Public Const BACM2410_SXX_Name As String = "BACM2410_SXX"
        '加CAN通讯
        Public Const BACM2420 As UShort = 1201
        Public Const BACM2420_Name As String = "BACM2420"
        '加CAN通讯
        Public Const BACM2420A As UShort = 1202
        Public Const BACM2420A_Name As String = "BACM2420A"
        Public Const BACM2420_SXX As UShort = 1211
        Public Const BACM2420_SXX_Name As String = "BACM2420_SXX"

        Public Const BAC06S As UShort = 2000 '添加新控制器型号 代码
        Public Const BAC06S_Name As String = "BAC06S" '型号名称

        '手动箱BAC150CAN
        Public Const BAC150CAN As UShort = 1040
        Public Const BAC150CAN_Name As String = "BAC150CAN"
        '支持星部的电流倍率
        Public Const PDC2420 As UShort = 1041
        Public Const PDC2420_Name As String = "PDC2420"
        '支持星部的电流倍率
        Public Const PDC2420A As UShort = 1042
        Public Const PDC2420A_Name As String = "PDC2420A"

        '用于星部的大于40A的电流
        Public Const BACM2440 As UShort = 1401
        Public Const BACM2440_Name As String = "BACM2440"

        Public Const BACM2420AP As UShort = 1212
        Public Const BACM2420AP_Name As String = "BACM2420AP"

        ''' <summary>
        ''' count is the only instance field; every other member is a constant.
        ''' </summary>
        Public count As UShort
    End Structure
    '''''''''''''''''''''''''''''''''''''''
    Public Shared debugFlag As Boolean = True
    Public Shared debugLogFile As Boolean = True
    Public Shared debugException As Boolean = True
    ''' <summary>
    ''' One serial port object is created with the class and shared by all callers.
    ''' </summary>
    Public Shared COM As SerialPort = New SerialPort    '定义一个串口的对象com，用于连接目标板
    ''' <summary>
    ''' CRCL and CRCH are the low and high bytes of the running CRC. Calc_CRC updates them in place,
    ''' so the caller must preset them before the first byte and read them after the last.
    ''' </summary>
    Public Shared CRCL As Byte
    Public Shared CRCH As Byte
    Public Shared USB_Com As Boolean    '是否USB连接，
    Public Shared Com_Hold As Boolean
    Public Shared Com_Err As Boolean
    Public Shared Com_Refresh As Boolean = False
    Public Shared Tmr_Rxd_Flag As Boolean
    Public Shared ComData_Err As Boolean = True
    Public Shared YzCode As Byte    '用保存烧屏数值，与接收到的数值进行比较
    Public Shared InData() As UShort    '与ECU通信回传数据
    Public Shared ReadContrName As Boolean = False

    ''' <summary>
    ''' 负责载入设置的方法
    ''' </summary>
    ''' <param name="TV">TreeView对象</param>
    ''' <remarks>
    ''' ExtMDI.TriggerEvent调用本方法，考虑到杯体文件是存在本地解决方案，
    ''' 因此LoadTree的文件从解决方案中获得
    ''' </remarks>
    Public Overridable Sub LoadTree(ByRef TV As TreeView)

    End Sub
    ''' <summary>
    ''' 监时，主窗体ExtMDI.TriggerEvent调用本方法。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Overridable Sub TreeViewEvents(ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub
    ''' <summary>
    '''  主要功能是完成在外层窗体Save_Btn_Click调用的Save方法，将文件保存于PC机中
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function SaveFile(ByVal FileName As String) As Boolean

    End Function
    ''' <summary>
    ''' 主要是LoadDialog调用该Load方法，完成将PC机中的文件加载到
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function LoadFile(ByVal FileName As String) As Boolean

    End Function
    ''' <summary>
    ''' 转换不同版本的配置文件
    ''' </summary>
    ''' <param name="Filename">配置文件名，包括路径</param>
    ''' <returns></returns>
    Public Overridable Function ConvertConfigFile(ByVal Filename As String, ByVal tempStr As String) As Boolean
        '由子类实现。当配置参数文件与新的控制器配置文件不一致时，通过子类函数进行转换
    End Function
    ''' <summary>
    ''' 主要函数
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub Main_Cycle()

    End Sub

    ''' <summary>
    ''' Folds one byte into the CRC using the reflected 0xA001 polynomial of the Modbus CRC-16. The
    ''' byte is XORed into the low half. Then, for each of 8 bits, the 16-bit value shifts right,
    ''' and if the bit about to leave was 1 it is XORed with 0xA001 (0xA0 into the high byte, 0x01
    ''' into the low). Because the state is shared, two CRC runs must not interleave.
    ''' </summary>
    Public Shared Sub Calc_CRC(ByVal Va As Byte)
        CRCL = (CRCL Xor Va)
        For k As Integer = 0 To 7
            If (CRCL And &H1) = 1 Then
                ShiftR(CRCH, CRCL)
                CRCH = CRCH Xor &HA0
                CRCL = CRCL Xor &H1
            Else
                ShiftR(CRCH, CRCL)
            End If
        Next k
    End Sub

    ''' <summary>
    ''' Shifts the 16-bit value VH:VL right by one, carrying bit 0 of VH into bit 7 of VL; for
    ''' example, VH=0x01, VL=0x02 becomes VH=0x00, VL=0x81. VH is halved only after its bit 0 has
    ''' been tested, or the carry would be lost.
    ''' </summary>
    Public Shared Sub ShiftR(ByRef VH As Byte, ByRef VL As Byte)
        VL = VL \ 2
        If (VH And &H1) = 1 Then
            VL = VL Or &H80
        End If
        VH = VH \ 2
    End Sub
    ''' <summary>
    ''' 通道监控功能。根据读取的数值为无效数装箱，进行特殊显示。如++++，####
    ''' </summary>
    ''' <param name="monitorValue">接收的监控数据</param>
    ''' <param name="Point">需要显示的小数点</param>
    ''' <returns>返回四个+或#或带小数点的数据</returns>
    Public Shared Function GetMonitorValue(ByVal monitorValue As UShort, Optional ByVal Point As Integer = -1) As String
        ' 32767 and 32766 are sentinel readings shown as "++++" and "####". They are checked on
        ' the raw word before any scaling.
        If monitorValue = 32767 Then
            Return "++++"
        End If
        If monitorValue = 32766 Then
            Return "####"
        End If
        ' Point 1 or 2 divides the signed value by 10 or 100, so raw 65526 (signed -10) prints as
        ' "-1.0" with Point 1. Any other Point, including the default -1, returns the signed
        ' integer as text.
        If Point = 1 Then
            Return Format(Cint16(monitorValue) / 10, "0.0")
        End If
        If Point = 2 Then
            Return Format(Cint16(monitorValue) / 100, "0.00")
        End If

        Return Cint16(monitorValue)  '有符号int
    End Function
    ''' <summary>
    ''' 显示温度
    ''' </summary>
    ''' <param name="TempValue"></param>
    ''' <param name="Point"></param>
    ''' <param name="Flag">0:代摄氏温度与华氏度，1：代表只有摄氏温度</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTempValue(ByVal TempValue As UShort, Optional ByVal Point As Integer = 0, Optional ByVal Flag As Byte = 0) As String
        ' Flag 1 gives Celsius only, scaled by Point; any other Flag appends a Fahrenheit figure.
        If Flag = 1 Then
            Return GetMonitorValue(TempValue, Point) & " °C"
        Else
            ' Sentinels are detected without Point, since Point does not affect the comparison,
            ' and are then repeated in both units instead of being converted.
            If (GetMonitorValue(TempValue) = "++++") Or (GetMonitorValue(TempValue) = "####") Then
                Return GetMonitorValue(TempValue, Point) & "°C , " & GetMonitorValue(TempValue, Point) & "°F"
            Else
                ' Fahrenheit is 32 + signed / 10^Point × 1.8, formatted with no decimals. Raw 250
                ' with Point 1 gives "25.0°C , 77°F". The default Point here is 0, unlike in
                ' GetMonitorValue.
                Return GetMonitorValue(TempValue, Point) & "°C , " & Format(32 + Cint16(TempValue) / 10 ^ Point * 1.8, "###") & "°F"
            End If

        End If
    End Function
    ''' <summary>
    ''' 显示压力
    ''' </summary>
    ''' <param name="PressValue"></param>
    ''' <param name="Flag">0:代表Kpa,bar,psi,1：代表只有Kpa</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetPressValue(ByVal PressValue As UShort, Optional ByVal Flag As Byte = 0) As String
        ' Flag 1 gives kilopascals only; the kPa figure is the signed raw value with no scaling.
        If Flag = 1 Then
            Return GetMonitorValue(PressValue) & " kPa"
        Else
            If (GetMonitorValue(PressValue) = "++++") Or (GetMonitorValue(PressValue) = "####") Then
                Return GetMonitorValue(PressValue) & "kPa , " & GetMonitorValue(PressValue) & " bar , " & GetMonitorValue(PressValue) & " psi"
            Else
                ' bar and psi are computed from the unsigned raw word, so raw 300 gives "300kPa ,
                ' 3.00 bar , 43.50 psi".
                Return GetMonitorValue(PressValue) & "kPa , " & Format(PressValue / 100, "0.00") & " bar , " & Format(PressValue * 0.145, "0.00") & " psi"
            End If

        End If
    End Function
    ''' <summary>
    ''' 显示燃油或冷却液百分比，这三种通道的第一个，块单位，后面三个通道是Bit数据
    ''' 燃油
    ''' </summary>
    Public Shared Function GetLevelValue(ByVal LevelValue As UShort) As String
        ' Shows the signed raw value as a whole percentage with sentinels passed through, so 75
        ' becomes "75 %".
        Return GetMonitorValue(LevelValue) & " %"
    End Function

    ''' <summary>
    ''' 将 UShort 型的数据 转换为  有符号Int 16
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    Public Shared Function Cint16(ByVal Data As UShort) As Short
        ' Reinterprets the word as two's complement: 65535 becomes -1, 32768 becomes -32768, and
        ' values below 32768 are unchanged.
        If Data >= 32768 Then
            Return Data - 65536
        Else
            Return Data
        End If
    End Function
    ''' <summary>
    ''' 将Int16的负数转化为UShort
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Cuint16(ByVal Data As Short) As UInt16
        ' Reverses Cint16: -1 becomes 65535 and -32768 becomes 32768.
        If Data < 0 Then
            Return 65536 + Data
        Else
            Return Data
        End If
    End Function
    ''' <summary>
    ''' 将 uint 型的数据 转换为  有符号Int32
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    Public Shared Function Cint32(ByVal Data As UInteger) As Integer
        ' Does the same reinterpretation at 32 bits. The Long literal keeps the subtraction from
        ' overflowing Integer, so 4294967295 becomes -1.
        If Data >= 2147483648L Then
            Return Data - 4294967296L
        Else
            Return Data
        End If
    End Function
    ''' <summary>
    ''' 将两个无符号16位数据合并成32位数。并将有符号定位”++++“，无符号定位”####“
    ''' </summary>
    ''' <param name="H16"></param>
    ''' <param name="L16"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CU16toInt32(ByVal H16 As UInt16, ByVal L16 As UInt16) As String
        ' Joins the words as H16 × 65536 + L16. 0x7FFF:0xFFFF sums to 2147483647 and yields
        ' "++++", one less yields "####", and H16=1, L16=2 returns "65538". A high word of 0x8000
        ' or more shifts into the sign bit and gives a negative number.
        If ((CInt(H16) << 16) + L16) = 2147483647 Then
            Return "++++"
        ElseIf ((CInt(H16) << 16) + L16) = 2147483646 Then
            Return "####"
        Else
            Return (CInt(H16) << 16) + L16
        End If
    End Function
    ''' <summary>
    ''' 根据不同语言返回具体字符
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetLanString(ByVal Index As UInt16, ByVal Str_C() As String, ByVal Str_TW() As String, ByVal Str_E() As String, Optional ByVal UserString As String = "") As String
        Try
            ' For Index 1, a non-empty UserString wins over every language array.
            If (Index = 1) And (UserString <> "") Then
                Return UserString
            End If
            ' Any language value other than the two Chinese ones falls through to the English
            ' array.
            If Language = _Language.简体中文 Then
                Return Str_C(Index)
            ElseIf Language = _Language.繁体中文 Then
                Return Str_TW(Index)
            Else
                Return Str_E(Index)
            End If
        Catch ex As Exception
            ' A Nothing array or an Index past its end lands here, so a missing translation shows
            ' as asterisks instead of throwing.
            Return "******"
        End Try
    End Function
    ''' <summary>
    ''' 检查某个字节的某个位是否为1
    ''' </summary>
    ''' <param name="D">所要检查的字节</param>
    ''' <param name="d1">所要检查的bit(0-7)</param>
    ''' <returns>
    '''   True  : 位号d1的数据为1
    '''   False : 位号d1的数据为0 或d1越界
    ''' </returns>
    Public Shared Function BitByteN(ByVal D As UInt16, ByVal d1 As UInt16) As Boolean
        ' The bit number is taken modulo 16, so the whole 16-bit value can be tested and d1=17
        ' tests bit 1. For example, D=0x0004 with d1=2 gives True.
        Return IIf((((D >> (d1 Mod 16)) And 1) = 1), True, False)
    End Function


    ''' <summary>
    ''' Prints msg to the debug output and, when logging is on, appends it to Log.txt in the
    ''' all-users application data folder.
    ''' </summary>
    Public Shared Sub debugPrint(ByVal msg As String, Optional ByVal exceptionFlag As Boolean = False)
        Dim logfile As String = ""
        Dim logfile2 As String = ""

        ' logfile2 gets a path only when one of the branches below can write to it.
        If exceptionFlag Or debugLogFile Then
            logfile2 = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Log.txt"
        End If
        ' With exceptionFlag and debugException both set, the message is printed and logged even
        ' when debugFlag is False.
        If exceptionFlag And debugException Then '异常时，强制print
            Debug.Print(msg)
            'file
            Try
                If logfile <> "" Then
                    If FileLen(logfile) > (1024 * 512) Then     '大于512K，拷贝到带时间的备份文件
                        FileCopy(logfile, (logfile + ((Format(Now, "yyyyMMddHHmmss")).ToString + ".txt")))
                        File.Create(logfile).Close()   '清空原文件
                    End If

                    File.AppendAllText(logfile, msg + (ControlChars.CrLf))
                End If

                ' The log is appended to only if it already exists; this method never creates it.
                ' Past 512 KB it is copied to its full path plus a yyyyMMddHHmmss stamp and
                ' ".txt", then emptied before the new line is added.
                If File.Exists(logfile2) Then
                    If FileLen(logfile2) > (1024 * 512) Then     '大于512K，拷贝到带时间的备份文件
                        FileCopy(logfile2, (logfile2 + ((Format(Now, "yyyyMMddHHmmss")).ToString + ".txt")))
                        File.Create(logfile2).Close()   '清空原文件
                    End If
                    File.AppendAllText(logfile2, msg + (ControlChars.CrLf))
                End If

            Catch ex As Exception
            End Try
        ElseIf debugFlag Then
            Debug.Print(msg)
            If debugLogFile Then
                'file
                Try
                    ' Uses the same rotation as the exception branch. File errors are swallowed,
                    ' so logging never interrupts the caller.
                    If File.Exists(logfile2) Then
                        If FileLen(logfile2) > (1024 * 512) Then     '大于512K，拷贝到带时间的备份文件
                            FileCopy(logfile2, (logfile2 + ((Format(Now, "yyyyMMddHHmmss")).ToString + ".txt")))
                            File.Create(logfile2).Close()   '清空原文件
                        End If
                        File.AppendAllText(logfile2, msg + (ControlChars.CrLf))
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' 将二进制数组转化换为16进制字符
    ''' </summary>
    ''' <param name="data">待转换的二进制数组</param>
    ''' <returns>
    '''   ""  : data为nothing 或 元素个数为0
    '''   xxx : 转化之后的HEX字符
    ''' </returns>
    Public Function ByteArray2HexString(ByVal data() As Byte) As String
        Dim result As String = ""
        Dim temp As String = ""

        ' This helper is an instance method, unlike the rest. Each byte becomes two uppercase hex
        ' digits after a space, so {1, 0xAB} gives " 01 AB" with a leading space, and Nothing or
        ' an empty array gives "".
        If (Not data Is Nothing) AndAlso (data.Length > 0) Then
            For Each b As Byte In data
                temp = Hex(b)
                If temp.Length = 1 Then
                    temp = "0" & temp
                End If
                result = result & " " & temp
            Next
        End If

        Return result

    End Function
    ''' <summary>
    ''' 用于异常读取文本文件时，在底部显示读取出现异常的文件
    ''' </summary>
    Public Shared Function LoadConfigsName(ByVal FileName As String) As String
        Dim CfgFileVer As String = Nothing
        Dim TempFileVer As Integer = 0
        Dim xmldoc As New XmlDocument
        ' Clearing the resolver keeps Load from fetching external DTDs or entities that the file
        ' refers to.
        xmldoc.XmlResolver = Nothing
        Try
            '把所有Node读进来，
            xmldoc.Load(FileName)
            Dim xmlNode As XmlNode
            ' Takes the first ConName element anywhere in the document. If there is none, xmlNode
            ' is Nothing and the next line throws, so the Catch shows a message box and returns
            ' Nothing.
            xmlNode = xmldoc.SelectSingleNode("//ConName")
            CfgFileVer = Trim(xmlNode.InnerText)
            Return CfgFileVer
        Catch ex As Exception
            MsgBox(Mod_Define.Info(Mod_Define.info_Text.打开文件时出错), MsgBoxStyle.Exclamation, Mod_Define.Info(Mod_Define.info_Text.提示))
            Return CfgFileVer
        Finally
            xmldoc = Nothing
        End Try
    End Function

    Public Shared Function getContrType(val As UInt16) As String


        ' Unknown codes fall through to an empty string; for example, 1202 returns "BACM2420A" and
        ' 1203 returns "".
        Select Case val
            Case Common.ContrType.BACM1206
                Return Common.ContrType.BACM1206_Name    '机型
            Case Common.ContrType.BACM1206_S01
                Return Common.ContrType.BACM1206_S01_Name    '机型
            '加入CAN
            Case Common.ContrType.BACM2406
                Return Common.ContrType.BACM2406_Name    '机型
            Case Common.ContrType.BACM2406_S01
                Return Common.ContrType.BACM2406_S01_Name    '机型
            Case Common.ContrType.BACM1210
                Return Common.ContrType.BACM1210_Name    '机型
            Case Common.ContrType.BACM1210_SXX
                Return Common.ContrType.BACM1210_SXX_Name    '机型
            '加入CAN
            Case Common.ContrType.BACM2410
                Return Common.ContrType.BACM2410_Name    '机型
            Case Common.ContrType.BACM2410_SXX
                Return Common.ContrType.BACM2410_SXX_Name  '机型


            Case Common.ContrType.BACM2440
                Return Common.ContrType.BACM2440_Name  '机型

            Case Common.ContrType.BACM2420
                Return Common.ContrType.BACM2420_Name    '机型
            Case Common.ContrType.BACM2420A
                Return Common.ContrType.BACM2420A_Name    '机型
            Case Common.ContrType.BACM2420AP
                Return Common.ContrType.BACM2420AP_Name    '机型
            Case Common.ContrType.BACM2420_SXX
                Return Common.ContrType.BACM2420_SXX_Name

            Case Common.ContrType.BAC06S
                Return Common.ContrType.BAC06S_Name

            Case Common.ContrType.BAC150CAN
                Return Common.ContrType.BAC150CAN_Name  '机型
            Case Common.ContrType.PDC2420
                Return Common.ContrType.PDC2420_Name  '机型
            Case Common.ContrType.PDC2420A
                Return Common.ContrType.PDC2420A_Name  '机型

        End Select
        Return ""

    End Function
    ''' <summary>
    ''' 点吋状态，是否显示白底
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum _AlarmType
        停机报警
        警告报警
        公共散热停机报警
        公共故障怠速报警
        指示
        无报警
    End Enum
    '接口类型
    Public Enum _ComType
        ''' <summary>
        ''' COM is pinned to 0, so USB and TCP_IP follow as 1 and 2.
        ''' </summary>
        COM = 0
        USB
        TCP_IP

    End Enum
    ''' <summary>
    ''' The values are explicit. GetLanString tests only 0 and 2 and treats anything else as
    ''' English.
    ''' </summary>
    Public Enum _Language

        简体中文 = 0
        英文 = 1
        繁体中文 = 2
    End Enum


    ''' <summary>
    ''' 定义曲线类型
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum CurveType
        温度
        压力
        液位
    End Enum

    ''' <summary>
    ''' Bundles a loaded curve's XML nodes with its type and point list; selectCurve holds the
    ''' current one.
    ''' </summary>
    Public Structure CurveInfo
        Dim CurveTypeNode As XmlNode
        Dim CurveNode As XmlNode
        Dim CurveNameNode As XmlNode
        Dim CurvePointNode As XmlNode
        Dim CurveType As CurveType
        Dim PointXY As Point()
    End Structure

End Class

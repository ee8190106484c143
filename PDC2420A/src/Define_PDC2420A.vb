''' <summary>
''' Declares the program-wide state for PDC2420A: the ZK structure groups shared strings, counters,
''' Boolean flags and four address constants. Module-level arrays sized from the Monitor and
''' CompanyJZ enums hold one UShort per entry, and BigConfig_All and BigConfig_ModelInfo hold the
''' configuration blocks. Small structures and enums describe curves, sensors, event records,
''' pressure units and battery types. Every member is a public module member, so any code in the
''' project reads and writes it directly without qualification.
''' </summary>
Module Define_PDC2420A
    ''' <summary>
    ''' Every member except the instance field Reserve is Shared or Const, so ZK acts as one global
    ''' group reached as ZK.Member, and a ZK value carries only Reserve.
    ''' </summary>
    Public Structure ZK
        Public Shared MenuString As String
        Public Shared StrWord As String
        Public Shared StrWordUcode As String
        Public Shared OtherStrWordUcode As String
        Public Shared OtherStrWord As String  '包含特殊字符想 2009/06/14
        Public Shared OtherStrAscUcode As String
        Public Shared OtherStrAsc As String
        Public Shared LabelStrWord As String              '选项 2009/06/14
        Public Shared LabelStrWordUcode As String       '选项 2009/06/14
        Public Shared ZK_Num_HZ As Integer
        Public Shared ZK_Num_OHZ As Integer
        Public Shared ZK_Num_OASC As Integer
        Public Shared ZK_Num_Label As Integer   '选项 2009/06/14
        ''' <summary>
        ''' The trailing &amp; makes each hex literal a Long before it is stored as ULong;
        ''' Other_Addr lies &amp;H2000 above Chinese_Addr, which lies &amp;H4800 above
        ''' MainotherString_Addr.
        ''' </summary>
        Public Const Chinese_Addr As ULong = &H803C800&
        Public Const Other_Addr As ULong = &H803E800&
        Public Const MainotherString_Addr As ULong = &H8038000&
        Public Const ChineseUcode_Addr As ULong = &H4E20
        Public Shared LanguagePath As String
        Public Shared LanguageNameStr As String
        Dim Reserve As Integer
        Public Shared ByteNum As String = ""
        Public Shared WStrWordUcodeFlag As Boolean
        Public Shared WriteChinese As Boolean  '初始化时不写中文
        Public Shared WriteChineseFail As Boolean
        Public Shared WriteOther As Boolean
        Public Shared WritingLang As Boolean    '  '初始化是不写语言
        Public Shared WritingZK As Boolean
        Public Shared WriteZiKuFlag As Boolean = True     '写字库
    End Structure
    Public IFWriteContrPassword As Boolean
    Public ContrPassword As UShort

    ''' <summary>
    ''' One word per Monitor entry.
    ''' </summary>
    Public RealTimeData(Monitor.总数 - 1) As UShort
    ''' <summary>
    ''' One word per CompanyJZ entry.
    ''' </summary>
    Public JZSJData(CompanyJZ.总数 - 1) As UShort
    Public ReadValueFlag As Boolean = False
    Public JZFFFFEnable As Boolean = False
    Public SoftPassword As UInt16 = 0
    Public PressureUnit As Pressure_Unit = Pressure_Unit.kPa
    Public RemoteContorlFlag As Byte = 1
    Public WorkNum As Byte    'for Send…… 
    Public ReadModdataCount As Integer 'If one param not download,don't communic
    Public JZDataBuf() As Long
    Public BigConfig_All As BigConfig   '配置
    Public BigConfig_ModelInfo As BigConfig ' 型号
    Public DisCurve As Curve
    Public CurveDefine As _CurveDefine
    Public Const EventAddr As UInteger = 10000
    Public EventRecord() As _EventRecord
    ''' <summary>
    ''' BatType starts at _12V, value 0; _BatType lists _12V, _24V and _自适应 in the same order as
    ''' 电池选择_C.
    ''' </summary>
    Public BatType As _BatType = _BatType._12V
    Public Curve_Type As Byte
    Public Curve_Caption As String
    Public Curve_CommBox As ComboBox
    Public ConfigFlowUnit As Integer
    Public FlowUnit As Integer
    ''' <summary>
    ''' Dim inside a Structure declares a Public field, so Points and every field of _CurveDefine
    ''' and _EventRecord are publicly writable; Points stays Nothing until some code allocates it.
    ''' </summary>
    Public Structure Curve
        Dim Points() As Point
    End Structure
    Public Structure _CurveDefine
        Dim Sensor_Type As _Sensor_Type
        Dim Sensor_Type_Specific As _Sensor_Type
        Dim Curve_User As Boolean
        Dim Curve_DefineName As _Curve_DefineName
        ''' <summary>
        ''' Curve_Index is a plain Byte, and its values 0 to 2 follow the same numbering as
        ''' _Curve_Type and CurveType.
        ''' </summary>
        Dim Curve_Index As Byte ' Temper=0 Oil=1 Level=2
        Dim Curve_Name As String
        Dim Curve_Caption As String
        Dim Sensor_ID As Integer
    End Structure

    Public Structure _EventRecord
        Dim EventType As String
        Dim EventItem As String
        Dim EventDate As String
        Dim EventTime As String
        Dim EventValue As String
    End Structure
    ''' <summary>
    ''' Repeats the curve numbers 0 to 2 and adds 可编程 = 3, which has no counterpart in CurveType or
    ''' _Curve_Type.
    ''' </summary>
    Public Enum _Sensor_Type
        温度 = 0
        油压 = 1
        液位 = 2
        可编程 = 3
    End Enum
    Public Enum CurveType
        温度曲线 = 0
        油压曲线 = 1
        液位曲线 = 2
    End Enum
    Public Enum Pressure_Unit As Byte
        kPa
        bar
        psi
        MPa
    End Enum
    Public Enum _Curve_Type
        温度 = 0
        油压 = 1
        液位 = 2
    End Enum
    Public Enum _BatType
        _12V
        _24V
        _自适应
    End Enum
    Public Enum _Curve_DefineName
        自定义电阻曲线 = 0
        自定义4_20mA = 1
        自定义0_5V = 2
    End Enum
    Public Structure _Config_string
        Public 维护8标签 As String
        Public 维护9标签 As String
        Public 维护10标签 As String
    End Structure
End Module

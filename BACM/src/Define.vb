'***************************************
'*
'*  功能：BACM 的全局数据
'*
'***************************************
Module Define
    ''' <summary>
    ''' 当前控制器。BACM/BAC 型号用本程序的页面，PDC 型号用各自的控制器
    ''' </summary>
    Public CurrentContr As NorleNix.Common
    ''' <summary>
    ''' 配置数据：槽 i &lt; 84 为寄存器 Addr_Parameter + i，槽 84 起为从 Addr_Load 读出的负载块
    ''' </summary>
    Public IndataConfig(84 + Config_Load.总数 - 1) As UShort
    ''' <summary>
    ''' 当前型号的缺省值，与 IndataConfig 同样大小
    ''' </summary>
    Public InitConfig(84 + Config_Load.总数 - 1) As UShort
    ''' <summary>
    ''' 上次读取（或写入）时模块里的值，部分写入只写与它不同的槽
    ''' </summary>
    Public ModConfig(84 + Config_Load.总数 - 1) As UShort
    ''' <summary>
    ''' 第0项为型号名称，即文本配置文件的第一个字段
    ''' </summary>
    Public _InitValue(0) As String
    ''' <summary>
    ''' 监控数据（Monitor 或 Monitor_BAC150CAN 块，按读到的顺序）
    ''' </summary>
    Public MonitorData(Monitor.总数 - 1) As UShort
    ''' <summary>
    ''' 校准数据，ComCmd.ReadJZData 时读取
    ''' </summary>
    Public JZSJData(CompanyJZ.总数 - 1) As UShort
    ''' <summary>
    ''' 要写的校准数据，从 ComCmd.WriteJZData 所给的地址起依次写入
    ''' </summary>
    Public JZDataBuf() As Long
    ''' <summary>
    ''' True：页面从 IndataConfig 读取显示；False：页面把修改写回 IndataConfig
    ''' </summary>
    Public ReadValueFlag As Boolean = False
    '读取写入进度条开关
    Public ReadWriteFlag As Boolean = False
    '部分写入：只写上次读取后修改过的寄存器
    Public PartialFlag As Boolean = False
    '连接后是否已提示读取配置
    Public FirstConnect As Boolean = False
    Public tempModName As String
    Public BatType As _BatType = _BatType._12V

    Public Enum _BatType
        _12V
        _24V
        _自适应
    End Enum
End Module

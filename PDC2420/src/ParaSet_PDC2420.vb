Module InitValue_PDC2420

    ''' <summary>
    ''' One slot per Config_All member in enum order. Slots not set in SetInitvalue keep 0.
    ''' </summary>
    Public InitValue_Config_All(Config_All.总数 - 1) As UShort
    Public InitValue_Config_ModelInfo(Config_ModelInfo.总数 - 1) As UShort

    ''' <summary>
    ''' Each call rewrites the Config_All defaults and replaces both BigConfig objects.
    ''' </summary>
    Public Sub SetInitvalue()
        InitValue_Config_All(Config_All.通讯地址) = 1
        InitValue_Config_All(Config_All.通讯波特率) = 0   '9600
        InitValue_Config_All(Config_All.额定输出电流) = 2000   '20.00A
        ' Protection groups: on, value, delay (x10 s).
        InitValue_Config_All(Config_All.过压保护使能) = 1
        InitValue_Config_All(Config_All.过压保护值) = 120   '%
        InitValue_Config_All(Config_All.过压保护延时) = 50
        InitValue_Config_All(Config_All.欠压保护使能) = 1
        InitValue_Config_All(Config_All.欠压保护值) = 80   '%
        InitValue_Config_All(Config_All.欠压保护延时) = 50
        InitValue_Config_All(Config_All.过流保护使能) = 1
        InitValue_Config_All(Config_All.过流保护值) = 120   '%
        InitValue_Config_All(Config_All.过流保护延时) = 50
        InitValue_Config_All(Config_All.过温保护使能) = 1
        InitValue_Config_All(Config_All.过温保护值) = 85   '℃
        InitValue_Config_All(Config_All.过温保护延时) = 50
        InitValue_Config_All(Config_All.保护重启延时) = 50

        BigConfig_All = New BigConfig(InitValue_Config_All, Addr_Config_All, Config_All.总数, "All")
        BigConfig_ModelInfo = New BigConfig(InitValue_Config_ModelInfo, Addr_ModelInfo, Config_ModelInfo.总数, "ModelInfo")
    End Sub
End Module

Module ParaSet_PDC2420

    ''' <summary>
    ''' 通讯波特率 holds the position in this list.
    ''' </summary>
    Public 通信波特率_C() As String = {"9600", "19200", "38400"}

    ''' <summary>
    ''' Member order must match info_Text_C, info_Text_TW and info_Text_E.
    ''' </summary>
    Public Enum info_Text
        读取数据失败
        写入数据失败
        提示
        警告
        读取配置完成
        模块配置写入完成
        此次操作将会使用广播地址0
        总数
    End Enum

    Public info_Text_C() As String = {"读取数据失败!", "写入数据失败!", "提示", "警告", "读取配置完成!", "模块配置写入完成!", "此次操作将会使用广播地址0,你确信这样做吗?"}
    Public info_Text_TW() As String = {"讀取數據失敗!", "寫入數據失敗!", "提示", "警告", "讀取配置完成!", "模塊配置寫入完成!", "此次操作將會使用廣播地址0,你確信這樣做嗎?"}
    Public info_Text_E() As String = {"Read data fail!", "Download data fail!", "Info", "Warn", "Reads completely!", "Writes completely!", "This operation will use broadcast address0. Are you sure to do like this?"}

    Public Function Info(ByVal Index As info_Text) As String
        Return GetLanString(Index, info_Text_C, info_Text_TW, info_Text_E)
    End Function
End Module

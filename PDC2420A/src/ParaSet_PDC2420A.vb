''' <summary>
''' Supplies the default configuration values and the display texts. SetInitvalue fills
''' InitValue_Config_All slot by slot, using Config_All members as indexes. It then wraps that array
''' and the model-info array in the BigConfig_All and BigConfig_ModelInfo globals, together with
''' their start addresses and word counts. It is what assigns those two globals, so it must run
''' before either one is read. The second module keeps per-language text tables matched by position,
''' and Info resolves an info_Text member through GetLanString.
''' </summary>
Module InitValue_PDC2420A

    ''' <summary>
    ''' One slot per Config_All member in enum order, so slot n holds the default for the member
    ''' whose value is n.
    ''' </summary>
    Public InitValue_Config_All(Config_All.总数 - 1) As UShort
    ''' <summary>
    ''' One slot per Config_ModelInfo member. Nothing below assigns them, so they keep the UShort
    ''' default of 0.
    ''' </summary>
    Public InitValue_Config_ModelInfo(Config_ModelInfo.总数 - 1) As UShort

    ''' <summary>
    ''' Writes one default per Config_All slot, then builds the two BigConfig globals. The
    ''' constructors run after the array is filled, so they receive these values and not zeros. Each
    ''' call passes the default array, the block start address, the word count and a label: for
    ''' example 2000 and 64 for "All".
    ''' </summary>
    Public Sub SetInitvalue()

        ' Indexing by enum member ties each value to its name: 额定输出电流 is 0, so slot 0 gets 200,
        ' and 保护重启延时 is 63, the last slot.
        InitValue_Config_All(Config_All.额定输出电流) = 200
        InitValue_Config_All(Config_All.充电电流) = 100
        ' 1 is the position of "24V" in 电池选择_C and of _24V in _BatType.
        InitValue_Config_All(Config_All.电池选择) = 1
        InitValue_Config_All(Config_All.充电段数) = 3
        ' The voltage defaults rise in this order: 欠压保护电压 800, 低压涓流充电电压 1100, 电池欠压报警阈值 1150 with
        ' return 1200, 自动BOOST电压 1280, 浮充电压 1350, 均充电压 1410, and 电池过压报警阈值 1500. Editing one value
        ' can break that order.
        InitValue_Config_All(Config_All.均充电压) = 1410
        InitValue_Config_All(Config_All.浮充电压) = 1350
        InitValue_Config_All(Config_All.均充时间使能) = 1
        InitValue_Config_All(Config_All.均充时间) = 10
        InitValue_Config_All(Config_All.均充完成时电流使能) = 1
        InitValue_Config_All(Config_All.均充完成时电流) = 50
        InitValue_Config_All(Config_All.自动BOOST电压) = 1280
        InitValue_Config_All(Config_All.自动BOOST电压延时) = 20
        InitValue_Config_All(Config_All.低压涓流充电使能) = 1
        InitValue_Config_All(Config_All.低压涓流充电电压) = 1100
        InitValue_Config_All(Config_All.低压涓流充电电流) = 50
        InitValue_Config_All(Config_All.欠压保护电压) = 800
        InitValue_Config_All(Config_All.保留16) = 0
        InitValue_Config_All(Config_All.电池欠压报警使能) = 0
        ' Alarm delay 120 against return delay 10, the same pair the over-voltage group uses.
        InitValue_Config_All(Config_All.电池欠压报警阈值) = 1150
        InitValue_Config_All(Config_All.电池欠压报警延时) = 120
        InitValue_Config_All(Config_All.电池欠压报警返回阈值) = 1200
        InitValue_Config_All(Config_All.电池欠压报警返回延时) = 10
        ' The reserved slots 保留22 to 保留31 still receive non-zero defaults.
        InitValue_Config_All(Config_All.保留22) = 1
        InitValue_Config_All(Config_All.保留23) = 1
        InitValue_Config_All(Config_All.保留24) = 18
        InitValue_Config_All(Config_All.保留25) = 1
        InitValue_Config_All(Config_All.保留26) = 55
        InitValue_Config_All(Config_All.保留27) = 5
        InitValue_Config_All(Config_All.保留28) = 50
        InitValue_Config_All(Config_All.保留29) = 10
        InitValue_Config_All(Config_All.保留30) = 3
        InitValue_Config_All(Config_All.保留31) = 20
        ' 10 differs from 0, the broadcast address that the 此次操作将会使用广播地址0 message refers to.
        InitValue_Config_All(Config_All.通讯地址) = 10
        ' 0 is the first position of 通信波特率_C, "9600".
        InitValue_Config_All(Config_All.通讯波特率) = 0
        ' The twenty 充电器描述 words, enum values 34 to 53, all default to 0.
        InitValue_Config_All(Config_All.充电器描述1) = 0
        InitValue_Config_All(Config_All.充电器描述2) = 0
        InitValue_Config_All(Config_All.充电器描述3) = 0
        InitValue_Config_All(Config_All.充电器描述4) = 0
        InitValue_Config_All(Config_All.充电器描述5) = 0
        InitValue_Config_All(Config_All.充电器描述6) = 0
        InitValue_Config_All(Config_All.充电器描述7) = 0
        InitValue_Config_All(Config_All.充电器描述8) = 0
        InitValue_Config_All(Config_All.充电器描述9) = 0
        InitValue_Config_All(Config_All.充电器描述10) = 0
        InitValue_Config_All(Config_All.充电器描述11) = 0
        InitValue_Config_All(Config_All.充电器描述12) = 0
        InitValue_Config_All(Config_All.充电器描述13) = 0
        InitValue_Config_All(Config_All.充电器描述14) = 0
        InitValue_Config_All(Config_All.充电器描述15) = 0
        InitValue_Config_All(Config_All.充电器描述16) = 0
        InitValue_Config_All(Config_All.充电器描述17) = 0
        InitValue_Config_All(Config_All.充电器描述18) = 0
        InitValue_Config_All(Config_All.充电器描述19) = 0
        InitValue_Config_All(Config_All.充电器描述20) = 0
        InitValue_Config_All(Config_All.电池过压报警使能) = 0
        ' In the over-voltage alarm group the return threshold of 1380 sits 120 below the alarm
        ' threshold of 1500, the reverse of the under-voltage pair.
        InitValue_Config_All(Config_All.电池过压报警阈值) = 1500
        InitValue_Config_All(Config_All.电池过压报警延时) = 120
        InitValue_Config_All(Config_All.电池过压报警返回阈值) = 1380
        InitValue_Config_All(Config_All.电池过压报警返回延时) = 10
        InitValue_Config_All(Config_All.保留59) = 0
        InitValue_Config_All(Config_All.保留60) = 1
        InitValue_Config_All(Config_All.保留61) = 0
        ' 0 is the position of "自定义" in 电池种类_C and "Custom" in 电池种类_E.
        InitValue_Config_All(Config_All.电池种类) = 0
        InitValue_Config_All(Config_All.保护重启延时) = 50

        BigConfig_All = New BigConfig(InitValue_Config_All, Addr_Config_All, Config_All.总数, "All")
        BigConfig_ModelInfo = New BigConfig(InitValue_Config_ModelInfo, Addr_ModelInfo, Config_ModelInfo.总数, "ModelInfo")

    End Sub
End Module

''' <summary>
''' Display texts are kept as parallel arrays: _C in simplified Chinese, _TW in traditional Chinese
''' and _E in English. Entries are matched by position, so each array in a set must keep the same
''' order and length.
''' </summary>
Module ParaSet_PDC2420A

    Public 通信波特率_C() As String = {"9600", "19200", "38400"}

    Public RemoteStartType_E() As String = {"Wait For", "Remote Start", "High Level Start", "Low PipePressure", "Scheduled Run"}

    Public DeadlineAction_C() As String = {"无动作", "警告", "报警停机"}
    Public DeadlineAction_TW() As String = {"無動作", "警告", "報警停機"}
    Public DeadlineAction_E() As String = {"No Action", "Warn", "Shutdown"}

    ''' <summary>
    ''' Members 0 to 13 follow the order of info_Text_C, info_Text_TW and info_Text_E, which hold 14
    ''' strings each; 提示 is 3 and maps to "提示", "提示" and "Info".
    ''' </summary>
    Public Enum info_Text
        通讯失败
        读取数据失败
        写入数据失败
        提示
        警告
        错误
        读取配置完成
        模块配置写入完成
        误差太大_不能写入
        缺少字库文件_请与厂家联系
        密码错误或无权操作
        开停机事件
        停机报警事件
        此次操作将会使用广播地址0
        总数
    End Enum


    Public info_Text_C() As String = {"通讯失败!", "读取数据失败!", "写入数据失败!", "提示", "警告", "错误", "读取配置完成!", "模块配置写入完成!", "误差太大,不能写入!", "缺少字库文件,请与厂家联系!", "密码错误或无权操作!", "开停机事件", "停机报警", "此次操作将会使用广播地址0,你确信这样做吗?"}
    Public info_Text_TW() As String = {"通訊失敗!", "讀取數據失敗!", "寫入數據失敗!", "提示", "警告", "錯誤", "讀取配置完成!", "模塊配置寫入完成!", "誤差太大,不能寫入!", "缺少字庫文件,請與廠家聯繫!", "密碼錯誤或無權操作!", "開停機事件", "停機報警", "此次操作將會使用廣播地址0,你確信這樣做嗎?"}
    Public info_Text_E() As String = {"Communication fail!", "Read data fail!", "Download data fail!", "Info", "Warn", "Error", "Reads completely!", "Writes completely!", "The data is out of range!", "The word stock document does not exist,please contact the manufacturer!", "Incorrect password or you do not have permission to operate!", "Start/Stop Event", "Shutdown Alarm", "This operation will use broadcast address0. Are you sure to do like this?"}

    ''' <summary>
    ''' Hands the member and all three arrays to GetLanString, so a new message needs a member
    ''' placed before 总数 and a string at the same position in each array.
    ''' </summary>
    Public Function Info(ByVal Index As info_Text) As String
        Return GetLanString(Index, info_Text_C, info_Text_TW, info_Text_E)
    End Function


    ''' <summary>
    ''' Eleven entries each. Positions 3 and 4 repeat the remote start text, and 7 and 8 repeat the
    ''' scheduled run text, so removing a duplicate would shift every later entry.
    ''' </summary>
    Public StartEvent_C() As String = {"手动开机", "手动停机", "自动停机", "远程开机", "远程开机", "模拟市电异常开机", "市电异常开机", "调度开机", "调度开机", "管网压力低开机", "水位高开机"}
    Public StartEvent_TW() As String = {"手動開機", "手動停機", "自動停機", "遠程開機", "遠程開機", "模擬市電异常開機", "市電异常開機", "調度開機", "調度開機", "管網壓力低開機", "水位高開機"}
    Public StartEvent_E() As String = {"Manual Start", "Manual Stop", "Auto Stop", "Remote Start ", "Remote Start ", "Aux Mains Fail Start", "Mains Fail Start", "Scheduled Run ", "Scheduled Run ", "Low PipePressure Start", "High Level Start"}

    ''' <summary>
    ''' These six arrays have no initializer and stay Nothing until assigned, so reading Length on
    ''' them throws. The Indicate arrays start empty, where Length is 0 and a For Each does nothing.
    ''' </summary>
    Public ShutDown_C_real() As String
    Public ShutDown_TW_real() As String
    Public ShutDown_E_real() As String
    Public Warn_C_real() As String
    Public Warn_TW_real() As String
    Public Warn_E_real() As String
    Public Indicate_C_real() As String = {}
    Public Indicate_TW_real() As String = {}
    Public Indicate_E_real() As String = {}

    ''' <summary>
    ''' Each language holds 96 entries, indices 0 to 95. From index 24 the sensor texts come in
    ''' groups of four: open, high, low and a 保留 slot. Engine temperature starts at 24, oil pressure
    ''' at 28, fuel level at 32, discharge pressure at 36, and programmable sensors 1 to 4 at 40,
    ''' 44, 48 and 52. Input shutdowns take 64 to 68, 授权时间到停机 is 76, and the ten maintenance texts
    ''' take 80 to 89.
    ''' </summary>
    Public ShutDown_C() As String = {"紧急停机报警", "发动机超速停机", "发动机欠速停机", "速度信号丢失报警", "保留", "保留", "保留", "保留", "起动失败报警", "保留", "保留", "ECU报警停机", "保留", "保留", "温度高输入报警停机", "油压低输入报警停机", "ECU通信失败报警停机", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "发动机温度开路停机", "发动机温度高停机", "发动机温度低停机", "保留", "发动机油压开路停机", "发动机油压高停机", "发动机油压低停机", "保留", "燃油位开路停机", "燃油位高报警停机", "燃油位低报警停机", "保留", "排气压力开路停机", "排气压力高报警停机", "排气压力低报警停机", "保留", "可编程传感器1开路停机", "可编程1高报警停机", "可编程1低报警停机", "保留", "可编程传感器2开路停机", "可编程2高报警停机", "可编程2低报警停机", "保留", "可编程传感器3开路停机", "可编程3高报警停机", "可编程3低报警停机", "保留", "可编程传感器4开路停机", "可编程4高报警停机", "可编程4低报警停机", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "输入口1停机", "输入口2停机", "输入口3停机", "输入口4停机", "输入口5停机", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "授权时间到停机", "保留", "保留", "保留", "油滤器维护时间到", "油分器维护时间到", "空滤维护时间到", "润滑油维护时间到", "发动机机滤维护时间到", "发动机油滤维护时间到", "发动机润滑油维护时间到", "维护8维护时间到", "维护9维护时间到", "维护10维护时间到", "保留", "保留", "保留", "保留", "保留", "保留"}
    Public ShutDown_TW() As String = {"緊急停機報警", "發動機超速停機", "發動機欠速停機", "速度信號丟失報警", "保留", "保留", "保留", "保留", "起動失敗報警", "保留", "保留", "ECU報警停機", "保留", "保留", "溫度高輸入報警停機", "油壓低輸入報警停機", "ECU通信失敗報警停機", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "發動機溫度開路停機", "發動機溫度高停機", "發動機溫度低停機", "保留", "發動機油壓開路停機", "發動機油壓高停機", "發動機油壓低停機", "保留", "燃油位開路停機", "燃油位高報警停機", "燃油位低報警停機", "保留", "排氣壓力開路停機", "排氣壓力高報警停機", "排氣壓力低報警停機", "保留", "可編程傳感器1開路停機", "可編程1高報警停機", "可編程1低報警停機", "保留", "可編程傳感器2開路停機", "可編程2高報警停機", "可編程2低報警停機", "保留", "可編程傳感器3開路停機", "可編程3高報警停機", "可編程3低報警停機", "保留", "可編程傳感器4開路停機", "可編程4高報警停機", "可編程4低報警停機", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "輸入口1停機", "輸入口2停機", "輸入口3停機", "輸入口4停機", "輸入口5停機", "保留", "保留", "保留", "保留", "保留", "保留", "保留", "授權時間到停機", "保留", "保留", "保留", "油濾器維護時間到", "油分器維護時間到", "空濾維護時間到", "潤滑油維護時間到", "發動機機濾維護時間到", "發動機油濾維護時間到", "發動機潤滑油維護時間到", "維護8維護時間到", "維護9維護時間到", "維護10維護時間到", "保留", "保留", "保留", "保留", "保留", "保留"}
    Public ShutDown_E() As String = {"Emergency Stop", "Engine Overspeed Shut", "Engine Underspeed Shut", "Loss of Speed Signal", "Reserved", "Reserved", "Reserved", "Reserved", "Failed to Start", "Reserved", "Reserved", "ECU Shutdown", "Reserved", "Reserved", "High Temp. Shutdown", "Low Oil Press Shutdown", "ECU COM Fail Shutdown", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Temp Sensor Open Shut ", "High Temp Shutdown", "Low Temp Shutdown", "Reserved", "OP Sensor Open Shut", "High OP Shutdown", "Low OP Shutdown", "Reserved", "Fuel Level Open Shut", "HighFuelLevel Shutdown ", "Low FuelLevel Shutdown ", "Reserved", "DischargePressure Open", "HighDischargePressShut", "LowDischargePress Shut", "Reserved", "Flexible Sensor 1 Open", "Flexible Sensor 1 High", "Flexible Sensor 1 Low", "Reserved", "Flexible Sensor 2 Open", "Flexible Sensor 2 High", "Flexible Sensor 2 Low", "Reserved", "Flexible Sensor 3 Open", "Flexible Sensor 3 High", "Flexible Sensor 3 Low", "Reserved", "Flexible Sensor 4 Open", "Flexible Sensor 4 High", "Flexible Sensor 4 Low", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Input 1 Shutdown", "Input 2 Shutdown", "Input 3 Shutdown", "Input 4 Shutdown", "Input 5 Shutdown", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "End Of Mandate Time", "Reserved", "Reserved", "Reserved", "Oil Filter Time Over", "Oil Separator TimeOver", "Air Filter Time Over", "Lubrication Time Over", "Engine Oil Filter Over", "Fuel Filter Time Over", "EngineLubrication Over", "Maintenance 8 Over", "Maintenance 9 Over", "Maintenance 10 Over", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved"}

    ''' <summary>
    ''' An upper bound of 47 gives 48 elements, each Nothing until filled.
    ''' </summary>
    Public EventAlarmStr_C(47) As String
    Public EventAlarmStr_TW(47) As String
    Public EventAlarmStr_E(47) As String

    ''' <summary>
    ''' Five states. This table and the ones below have only _C and _E versions.
    ''' </summary>
    Public 充电状态_C() As String = {"待机", "涓流", "快充", "均充", "浮充"}
    Public 充电状态_E() As String = {"At Rest", "Trickle Charge", "Fast Charge", "Absorption Charge", "Float Charge"}

    ''' <summary>
    ''' Position 0 reads "3" and position 1 reads "2", so the text is not the position.
    ''' </summary>
    Public 充电段数_C() As String = {"3", "2"}
    Public 充电段数_E() As String = {"3", "2"}

    Public 电池种类_C() As String = {"自定义", "铅酸电池", "锂电池", "钙-钙电池", "电源", "镍镉电池"}
    Public 电池种类_E() As String = {"Custom", "Lead Acid Battery", "Lithium Battery", "Calcium-Calcium Battery", "Power", "Ni-Cd Battery"}

    ''' <summary>
    ''' Same order as _BatType: _12V, _24V, _自适应.
    ''' </summary>
    Public 电池选择_C() As String = {"12V", "24V", "自适应"}
    Public 电池选择_E() As String = {"12V", "24V", "Self-adaption"}
End Module

''' <summary>
''' Defines base address constants and ordered enums whose members take the implicit Integer values
''' 0, 1, 2 and so on in declaration order, so each member's value is its position in its block.
''' Every enum ends with 总数, whose value equals the number of members before it (16 in CompanyJZ).
''' Inserting, deleting or reordering a member shifts every later value and changes 总数.
''' </summary>
Module Enums
    Public Const Addr_Monitor As UInt16 = 1000
    Public Const Addr_Parameter As UInt32 = 2000
    ''' <summary>
    ''' 2054 is Addr_Parameter plus 54, which is the value of 校验位 in Config_Parameter.
    ''' </summary>
    Public Const Addr_Load As UInt32 = 2054
    ''' <summary>
    ''' 2056 is Addr_Parameter plus Config_Parameter.总数 (56), and also Addr_Load plus 2.
    ''' </summary>
    Public Const Addr_Load10_06 As UInt32 = 2056

    Public Const Addr_CompanyJZ As UInt32 = 3000
    Public Const Addr_ChargerInfo As UInt32 = 4000
    Public Const PasswordAddr As UInt32 = 5000

    ''' <summary>
    ''' The reserved members 保留2 to 保留5 take values 6 to 9, which keeps 输入电压系数 at 10.
    ''' </summary>
    Public Enum CompanyJZ
        电池电压系数
        充电电流系数
        输出电压系数
        空载电流校准
        电池温度传感器阻系数
        公共输入端电压系数
        保留2
        保留3
        保留4
        保留5
        输入电压系数
        输入电流系数
        负载电流系数
        输入电流归零系数
        输出电流归零系数
        负载电流归零系数
        总数
    End Enum

    ''' <summary>
    ''' Shares values 0 to 5 and 电池种类 at 8 with Config_Load_2440, but value 6 differs: it is
    ''' 可编程输出口设置 here and 自身标识符 there, where 可编程输出口设置 moves to 7, so one enum cannot stand in for
    ''' the other.
    ''' </summary>
    Public Enum Config_Load_2420A
        电池过压报警使能
        电池过压报警阈值
        电池过压报警延时
        电池过压报警返回阈值
        电池过压报警返回延时
        输出控制使能
        可编程输出口设置
        保留
        电池种类
        总数
    End Enum

    Public Enum Config_Load_2440
        电池过压报警使能
        电池过压报警阈值
        电池过压报警延时
        电池过压报警返回阈值
        电池过压报警返回延时
        输出控制使能
        自身标识符
        可编程输出口设置
        电池种类
        总数
    End Enum

    ''' <summary>
    ''' 软件版本 and 硬件版本 are each followed by year, month and day members, at values 3 to 5 and 7 to 9.
    ''' </summary>
    Public Enum Config_ChargerInfo
        充电器型号
        保留1
        软件版本
        软件版本日期_年
        软件版本日期_月
        软件版本日期_日
        硬件版本
        硬件版本日期_年
        硬件版本日期_月
        硬件版本日期_日
        总数
    End Enum

    Public Enum Config_Load
        负载输出使能
        负载欠压关断使能
        负载欠压关断电压值
        负载欠压关断返回值
        负载欠压关断延时
        负载过压关断使能
        负载过压关断电压值
        负载过压关断返回值
        负载过压关断延时
        负载过流警告使能
        负载过流警告电流值
        负载过流警告返回值
        负载过流警告延时
        负载过流关断电流值
        负载过流关断延时
        负载过流关断动作
        负载过流关断恢复延时
        工作模式
        恒压恒流模式电压值
        恒压恒流模式电流值
        最低工作空载电压
        输入电压低时负载输出使能
        负载输出时输入电压
        负载输出时延时
        负载断开时输入电压
        负载断开时延时
        总数
    End Enum

    Public Enum Config_Load10_06
        充满停机使能
        充满停机值
        充满停机时间
        自动BOOST触发电压
        总数
    End Enum

    ''' <summary>
    ''' The twenty 充电器描述 members take values 34 to 53, which places 校验位 at 54, 电池种类 at 55 and 总数 at
    ''' 56.
    ''' </summary>
    Public Enum Config_Parameter
        额定输出电流
        充电电流
        电池选择
        充电段数
        均充电压
        浮充电压
        均充时间使能
        均充时间
        均充完成时电流使能
        均充完成时电流
        自动BOOST电压
        自动BOOST电压延时
        低压涓流充电使能
        低压涓流充电电压
        低压涓流充电电流
        欠压保护电压
        电池检测使能
        电池欠压报警使能
        电池欠压报警阈值
        电池欠压报警延时
        电池欠压报警返回阈值
        电池欠压报警返回延时
        温度传感器使能
        温度补偿使能
        温度补偿值
        温度过高报警使能
        温度过高报警阈值
        温度过高报警延时
        温度过高返回阈值
        温度过高返回延时
        可编程输入口设置
        可编程输入口延时
        通信地址
        通信波特率
        充电器描述1
        充电器描述2
        充电器描述3
        充电器描述4
        充电器描述5
        充电器描述6
        充电器描述7
        充电器描述8
        充电器描述9
        充电器描述10
        充电器描述11
        充电器描述12
        充电器描述13
        充电器描述14
        充电器描述15
        充电器描述16
        充电器描述17
        充电器描述18
        充电器描述19
        充电器描述20
        校验位
        电池种类
        总数
    End Enum

    ''' <summary>
    ''' Holds exactly 16 members before 总数, as JianKong2 does; the 保留 entries keep later members
    ''' such as BOOST状态 at fixed values.
    ''' </summary>
    Public Enum JianKong1
        公共报警
        保留1
        保留2
        保留3
        市电失败
        充电失败
        电池温度高警告
        电池欠压警告
        BOOST状态
        电池检测使能
        关机
        可编程输入口状态
        保留4
        保留5
        保留6
        保留7
        总数
    End Enum

    Public Enum JianKong2
        输入无电源
        输出无电池
        输入欠压
        输入过压
        负载欠压关断
        负载过流关断
        负载关断
        负载过流警告
        负载过压关断
        输入低压负载接通
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        总数
    End Enum

    ''' <summary>
    ''' Reserved entries take values 18, 19 and 22 to 29, so 空载输入电压 starts at 30. Each cumulative
    ''' energy reading is split into a 低位 member followed by its 高位 member at the next value, for
    ''' example 39 and 40 for input.
    ''' </summary>
    Public Enum Monitor
        电池电压
        充电电流
        输出电压
        电池温度
        电池温度传感器阻值
        公共输入端电压
        充电状态
        手动BOOST状态
        可编程输入口状态
        市电失败
        充电失败
        关机
        电池检测使能
        电池温度高警告
        电池欠压警告
        电池类型
        输出口状态
        电池电压高警告
        保留4
        保留5
        公共报警
        输入无电源
        保留6
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        空载输入电压
        输入电压
        输入电流
        负载电流
        输出目标电压
        输出目标电流
        输入功率
        输出功率
        负载功率
        输入累计电能低位
        输入累计电能高位
        输出累计电能低位
        输出累计电能高位
        负载累计电能低位
        负载累计电能高位
        总数
    End Enum

    ''' <summary>
    ''' The 密码, 技术员密码 and 操作员密码 members each form a run of three, at values 1 to 3, 4 to 6 and 7 to
    ''' 9.
    ''' </summary>
    Public Enum Password_Config
        通信加密
        密码1_2
        密码3_4
        密码5_6
        技术员密码1_2
        技术员密码3_4
        技术员密码5_6
        操作员密码1_2
        操作员密码3_4
        操作员密码5_6
        技术员密码使能
        操作员密码使能
        保留12
        保留13
        保留14
        总数
    End Enum

End Module

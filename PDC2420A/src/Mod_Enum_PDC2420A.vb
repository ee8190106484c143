''' <summary>
''' Fixes the start address of each register block and the enums that name the words inside each
''' block. Each enum ends with 总数, whose value equals the member count; RealTimeData, JZSJData and
''' the InitValue arrays are sized from it. Because words are indexed by enum value, inserting a
''' member shifts every later index.
''' </summary>
Module Mod_Enum_PDC2420A

    Public MonitorAddr As UInt16 = 1000

    Public Addr_Config_All As UInt16 = 2000
    Public Const Addr_ModelInfo As UInt32 = 4000
    Public CompanyJZAddr As UInt16 = 3000

    ''' <summary>
    ''' Members run 0 to 16, so 总数 is 17 and RealTimeData gets 17 words.
    ''' </summary>
    Public Enum Monitor
        保留0
        充电电流
        输出电压
        电池温度
        保留4
        保留5
        充电状态
        保留7
        保留8
        保留9
        充电失败
        保留11
        保留12
        电池温度高警告
        输出欠压警告
        电池类型
        输出过压警告
        总数
    End Enum


    Public Enum CompanyJZ
        保留0
        充电电流系数
        输出电压系数
        空载电流校准
        保留4
        保留5
        总数
    End Enum


    ''' <summary>
    ''' Each 保留N sits at value N, which shows that no member is skipped; 通讯地址 is 32, 电池种类 is 62, and
    ''' 总数 is 64.
    ''' </summary>
    Public Enum Config_All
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
        保留16
        电池欠压报警使能
        电池欠压报警阈值
        电池欠压报警延时
        电池欠压报警返回阈值
        电池欠压报警返回延时
        保留22
        保留23
        保留24
        保留25
        保留26
        保留27
        保留28
        保留29
        保留30
        保留31
        通讯地址
        通讯波特率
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
        电池过压报警使能
        电池过压报警阈值
        电池过压报警延时
        电池过压报警返回阈值
        电池过压报警返回延时
        保留59
        保留60
        保留61
        电池种类
        保护重启延时
        总数
    End Enum


    Public Enum Config_ModelInfo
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


    Public Enum DateTime_Week
        时钟年
        时钟月
        时钟日
        时钟时
        时钟分
        时钟秒
        时钟星期
        总数
    End Enum

    Public Enum BigConfig
        Config_All
        总数
    End Enum

End Module

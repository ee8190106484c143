''' <summary>
''' Holds the numbering used for the BAC150CAN charger: four address base constants, and enums whose
''' members count up from 0 in declaration order. Each enum ends with a 总数 member equal to the
''' number of entries before it. Monitor_BAC150CAN, Config_Parameter_BAC150CAN, CompanyJZ_BAC150CAN
''' and Config_ChargerInfo_BAC150CAN each have a base constant of matching name, while
''' Bac150Can_JianKong1 has none here. Inserting or removing a member shifts every later value and
''' the 总数 count.
''' </summary>
Friend Module Enums_BAC150CAN
    '通讯地址边界====================================================================================== 
    Public Const Addr_Monitor_BAC150CAN As UInt16 = 1000
    ''' <summary>
    ''' Bases sit 1000 apart. The largest count, Config_Parameter_BAC150CAN.总数 = 74, leaves no block
    ''' running into the next.
    ''' </summary>
    Public Const Addr_Parameter_BAC150CAN As UInt32 = 2000
    ''' <summary>
    ''' CompanyJZ_BAC150CAN.总数 is 6, so its entries stay far inside the 1000-wide gap before 4000.
    ''' </summary>
    Public Const Addr_CompanyJZ_BAC150CAN As UInt32 = 3000
    ''' <summary>
    ''' Config_ChargerInfo_BAC150CAN.总数 is 14; no base above this one is declared.
    ''' </summary>
    Public Const Addr_ChargerInfo_BAC150CAN As UInt32 = 4000

    ' 通讯地址边界=====================================================================================
    Public Enum Monitor_BAC150CAN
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
        当前电池类型

        输出口状态
        电池电压高警告
        保留1
        保留2

        公共报警
        总数
    End Enum

    ''' <summary>
    ''' Members run 0–15 and 总数 is 16; 电池温度高警告 here is 7, not the 13 that the same name has in
    ''' Monitor_BAC150CAN.
    ''' </summary>
    Public Enum Bac150Can_JianKong1
        输出过压警告
        输出欠压警告
        充电失败警告
        温度传感器短路警告
        市电失败警告
        无电池连接警告
        直流连接错误警告
        电池温度高警告
        ''' <summary>
        ''' Value 8, so the eight warnings above it occupy 0–7.
        ''' </summary>
        BOOST状态警告
        电池检测使能

        关机
        可编程输入口状态
        可编程输出口状态
        当前电池类型
        蓄电池接反报警
        保留
        总数

    End Enum
    ''' <summary>
    ''' Each '//0x..' marker gives the value of the member after it, for example 自动BOOST电压 = 10 and
    ''' 报警指示灯闪烁 = 70; 充电器描述1 to 充电器描述20 take 34–53.
    ''' </summary>
    Public Enum Config_Parameter_BAC150CAN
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

        '//0x0A===================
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

        '//0x14 = 20===================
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

        '//0x1E = 30===================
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

        '//0x28 = 40===================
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

        '//0x32 = 50===================
        充电器描述17
        充电器描述18
        充电器描述19
        充电器描述20
        可编程输出口设置
        可编程输出口延时
        电池过压报警使能
        电池过压报警阈值
        电池过压报警延时
        电池过压报警返回阈值


        '//0x3C = 60===================
        电池过压报警返回延时
        备用
        ''' <summary>
        ''' Value 62, because 电池过压报警返回延时 is 60 and 备用 is 61.
        ''' </summary>
        CAN通讯波特率
        电池种类
        锂电池浮充电压
        锂电池均充电压
        保留1
        保留2
        钙钙电池浮充电压
        钙钙电池均充电压

        '//0x46 = 70===================
        报警指示灯闪烁

        报警灯闪烁点亮时间
        报警灯闪烁熄灭时间
        报警指示灯长亮
        总数

    End Enum


    ''' <summary>
    ''' 保留1 keeps factors 0–2, 4 and 5 at the same numbers as the matching Monitor_BAC150CAN
    ''' readings.
    ''' </summary>
    Public Enum CompanyJZ_BAC150CAN
        电池电压系数
        充电电流系数
        输出电压系数
        保留1
        电池温度传感器阻系数
        公共输入端电压系数
        总数
    End Enum

    ''' <summary>
    ''' The '//0x..' markers hold here too: 软件版本 = 2 and 保留2 = 10. Each date is split into separate
    ''' year, month and day entries.
    ''' </summary>
    Public Enum Config_ChargerInfo_BAC150CAN

        充电器型号
        保留1

        '//0x02===================
        软件版本
        软件版本日期_年
        软件版本日期_月
        软件版本日期_日
        硬件版本
        硬件版本日期_年
        硬件版本日期_月
        硬件版本日期_日

        '//0x0A===================
        保留2
        保留3
        保留4
        保留5

        总数
    End Enum

End Module

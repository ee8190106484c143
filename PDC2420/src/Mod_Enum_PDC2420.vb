Module Mod_Enum_PDC2420

    ''' <summary>
    ''' Each block has a base address here. BigConfig_All and BigConfig_ModelInfo are built from
    ''' Addr_Config_All and Addr_ModelInfo together with their 总数 counts.
    ''' </summary>
    Public MonitorAddr As UInt16 = 1000

    Public Addr_Config_All As UInt16 = 2000
    Public Const Addr_ModelInfo As UInt32 = 4000
    Public CompanyJZAddr As UInt16 = 3000

    ''' <summary>
    ''' 22 words. Voltage and current are x100; run time (minutes) and output energy (Wh) take a
    ''' low and a high word each. 故障状态 bits: 1 over-voltage, 2 under-voltage, 4 over-current,
    ''' 8 over-temperature.
    ''' </summary>
    Public Enum Monitor
        保留0
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        输出电压
        输出电流
        故障状态
        温度
        累计运行时间_低
        累计运行时间_高
        累计输出电能_低
        累计输出电能_高
        总数
    End Enum


    Public Enum CompanyJZ
        保留0
        保留1
        保留2
        保留3
        保留4
        保留5
        总数
    End Enum


    ''' <summary>
    ''' 71 words (0..70). 额定输出电流 is x100 A, the protection values are % (over-temperature in
    ''' ℃) and the delays x10 s.
    ''' </summary>
    Public Enum Config_All
        保留0
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
        保留16
        保留17
        保留18
        保留19
        保留20
        保留21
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
        保留34
        保留35
        保留36
        保留37
        保留38
        保留39
        保留40
        保留41
        保留42
        保留43
        保留44
        保留45
        保留46
        保留47
        保留48
        保留49
        保留50
        保留51
        保留52
        保留53
        保留54
        保留55
        保留56
        额定输出电流
        过压保护使能
        过压保护值
        过压保护延时
        欠压保护使能
        欠压保护值
        欠压保护延时
        过流保护使能
        过流保护值
        过流保护延时
        过温保护使能
        过温保护值
        过温保护延时
        保护重启延时
        总数
    End Enum


    Public Enum Config_ModelInfo
        型号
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

End Module

'***************************************
'*
'*  功能：当前型号的缺省配置
'*
'***************************************
Module Initvalue
    ''' <summary>
    ''' Config_Parameter 前34项（到通信波特率）的缺省值，各型号相同；其余为0
    ''' </summary>
    Private 参数缺省() As UShort = {200, 200, 0, 0, 1410, 1350, 1, 10, 1, 50,
        1280, 20, 1, 1100, 50, 800, 0, 0, 1150, 120,
        1200, 10, 1, 1, 18, 1, 55, 5, 50, 10,
        3, 20, 10, 0}
    ''' <summary>
    ''' 电池过压报警组（使能、阈值、延时、返回阈值、返回延时）的缺省值
    ''' </summary>
    Private 过压缺省() As UShort = {0, 1500, 120, 1380, 10}

    ''' <summary>
    ''' 按 ModName 填写 InitConfig，_InitValue(0) 为型号名称
    ''' </summary>
    Public Sub IndataConfig_Init()
        ' Clearing first leaves every slot beyond the 34 defaults, and outside the model's blocks,
        ' at zero instead of holding the previous model's values.
        Array.Clear(InitConfig, 0, InitConfig.Length)
        参数缺省.CopyTo(InitConfig, 0)
        _InitValue(0) = ModName

        '24V 型号选 24V 电池
        If Mid(ModName, 5, 2) = "24" Then InitConfig(Config_Parameter.电池选择) = _BatType._24V
        '额定输出电流和充电电流按型号的电流（0.1A）
        Dim 电流 As UShort
        ' The current is in 0.1 A. For example, "BACM2440" gives Mid(…,7,2) = "40", which becomes
        ' 400. A name with no digits there gives Val = 0.
        Select Case ModName
            Case "BAC06S"
                电流 = 60
            Case "BAC150CAN"
                电流 = 150
            Case Else
                电流 = Val(Mid(ModName, 7, 2)) * 10
        End Select
        InitConfig(Config_Parameter.额定输出电流) = 电流
        InitConfig(Config_Parameter.充电电流) = 电流

        ' Slot 84 is where the load block starts, as in ReadConfig and WriteConfig. BAC150CAN
        ' keeps this group inside its parameter block instead.
        Select Case ModName
            Case "BACM2420A", "BACM2420AP", "BACM2440"
                过压缺省.CopyTo(InitConfig, 84)
                ' Index 84 + the enum member puts the value in the load-block slot.
                If ModName = "BACM2420AP" Then InitConfig(84 + Config_Load_2420A.可编程输出口设置) = 3
            Case "BAC150CAN"
                过压缺省.CopyTo(InitConfig, Config_Parameter_BAC150CAN.电池过压报警使能)
        End Select
    End Sub
End Module

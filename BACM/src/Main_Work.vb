'***************************************
'*
'*  功能：BACM/BAC 型号的通讯循环，TmrWork 每次触发运行一步
'*
'***************************************
Module Main_Work

    ''' <summary>
    ''' 开始状态
    ''' </summary>
    Public Sub Works()
        ' With WorkNum at 0, the next Main_Cycle increments it to 1 and runs the state
        ' initialisation.
        WorkNum = 0
        ComCmd = New Cmd
        ReadWriteFlag = True
        NorleNix.Common.ProgressBar.Visible = False
        BtnCancel.Visible = False
    End Sub

    ''' <summary>
    ''' 大循环中的主函数。WorkNum 先加一再选择，所以设为 N 时下一步运行 Case N+1，设为0时重新初始化
    ''' </summary>
    Public Sub Main_Cycle()
        ' While rwCode is False the cycle neither advances nor talks to the port.
        If rwCode = False Then Exit Sub
        WorkNum = WorkNum + 1
        '校准数据写入优先
        If ComCmd.WriteJZData > 0 Then WorkNum = 5
        Select Case WorkNum
            Case 1
                '************************状态初始化****************************
                ComCmd.WConfig = False
                ComCmd.ReadPassword = False
                ComCmd.WriteJZData = 0
                NorleNix.Common.ProgressBar.Visible = False
                NorleNix.Common.ProgressBar.Value = 0
                BtnCancel.Visible = False
            Case 2
                '***********************命令符扫描**************************
                '模块页面设置的广播地址
                If WriteModaddr > 0 Then
                    ' Address 0 is broadcast, so ReadWriteData returns after sending without
                    ' waiting for a reply. Every module on the line receives the new address.
                    ReadWriteData(0, 6, Addr_Parameter + Config_Parameter.通信地址, WriteModaddr, 0)
                    WriteModaddr = 0
                End If

                Dim n As Integer = IIf(ModName = "BAC150CAN", Monitor_BAC150CAN.总数, Monitor.总数)
                ' A failed read sets WorkNum to 0, so the next tick runs case 1. That clears
                ' WConfig, ReadPassword and WriteJZData, but not RConfig.
                If ReadWriteData(ModAddr, 3, Addr_Monitor, n, 0) = False Then
                    WorkNum = 0
                    Exit Sub
                End If
                ' InData is replaced on each read, so it is copied out before the next call.
                Array.Copy(InData, MonitorData, n)

                If ComCmd.ReadJZData Then
                    n = IIf(ModName = "BAC150CAN", CompanyJZ_BAC150CAN.总数, CompanyJZ.总数)
                    If ReadWriteData(ModAddr, 3, Addr_CompanyJZ, n, 0) = False Then
                        WorkNum = 0
                        Exit Sub
                    End If
                    Array.Copy(InData, JZSJData, n)
                End If

                ' Each value is the step before the wanted case: 2 leads to case 3 and 3 to case
                ' 4. The value 1 makes the next tick scan again without re-initialising.
                If ComCmd.RConfig Then
                    WorkNum = 2
                ElseIf ComCmd.WConfig Then
                    WorkNum = 3
                ElseIf ComCmd.ReadPassword Then
                    WorkNum = FrmBusyWork.WorkDone.ReadPassword
                Else
                    WorkNum = 1
                End If
            Case 3
                '***********************读取配置**************************
                If ComCmd.RConfig = False Then Exit Sub
                NorleNix.Common.ProgressBar.Visible = ReadWriteFlag
                NorleNix.Common.ProgressBar.Value = 30
                If ReadConfig() = False Then
                    WorkNum = 0
                    ComCmd.RConfig = False
                    NorleNix.Common.ProgressBar.Visible = False
                    MsgBox(Info(info_Text.读取数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                    Exit Sub
                End If
                NorleNix.Common.ProgressBar.Value = 100
                NorleNix.Common.ProgressBar.Visible = False
                NorleNix.Common.ProgressBar.Value = 0
                ComCmd.RConfig = False
                ' ModConfig now mirrors the module, and WriteConfig compares against it in partial
                ' mode.
                IndataConfig.CopyTo(ModConfig, 0)
                读密码()
                '读取后刷新页面
                Set_fr_From()
                MsgBox(Info(info_Text.读取配置完成), MsgBoxStyle.Information, Info(info_Text.提示))
            Case 4
                '***********************写入配置**************************
                If ComCmd.WConfig = False Then Exit Sub
                '先取页面上的修改
                ReadValueFlag = False
                ' This comes before WriteConfig, so the page's edits are taken before IndataConfig
                ' is sent.
                fr.Enabled = False
                fr.Enabled = True
                NorleNix.Common.ProgressBar.Visible = ReadWriteFlag
                NorleNix.Common.ProgressBar.Value = 0
                BtnCancel.Visible = True
                ' Clearing the flag first keeps an earlier Cancel press from stopping this write
                ' at once.
                CancelFlag = False
                Dim 完成 As Boolean = WriteConfig()
                ComCmd.WConfig = False
                NorleNix.Common.ProgressBar.Visible = False
                BtnCancel.Visible = False
                If 完成 Then
                    MsgBox(Info(info_Text.模块配置写入完成), MsgBoxStyle.Information, Info(info_Text.提示))
                ElseIf CancelFlag = False Then
                    WorkNum = 0
                    MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                End If
                CancelFlag = False
            Case 5
                '******************写校准数据：JZDataBuf 从 WriteJZData 地址起**********************
                If ComCmd.WriteJZData = 0 Then Exit Sub
                ' Registers are written consecutively from the address in WriteJZData. Each write
                ' may try twice (Retry 1), and the first failure ends the loop.
                For i As Integer = 0 To JZDataBuf.Length - 1
                    If ReadWriteData(ModAddr, 6, ComCmd.WriteJZData + i, JZDataBuf(i), 1) = False Then
                        WorkNum = 0
                        Exit For
                    End If
                Next
                ' The request is cleared even after a failure, so it is not retried automatically.
                ComCmd.WriteJZData = 0
            Case 6
                '******************读取密码（FrmBusyWork.WorkDone.ReadPassword）**********************
                If ComCmd.ReadPassword = False Then Exit Sub
                ' The flag is cleared before the modal dialog, so the request is handled only
                ' once.
                ComCmd.ReadPassword = False
                读密码()
                ' InPW2 checks against the CS* passwords that 读密码 has just refreshed.
                Dim IP2 As New InPW2
                IP2.ShowDialog()
            Case Else
                WorkNum = 1
        End Select
    End Sub

    ''' <summary>
    ''' 参数块（从 Addr_Parameter 起，槽0起）与负载块（从 Addr_Load 起，槽84起）的寄存器数
    ''' </summary>
    Private Sub 配置块(ByRef 参数数 As Integer, ByRef 负载数 As Integer)
        负载数 = 0
        ' Slots 0 to 参数数-1 map to Addr_Parameter + i, and slots 84 onward map to Addr_Load + i -
        ' 84. Models without a separate load block return 负载数 = 0. The Else case reads parameters
        ' and Config_Load10_06 as one block starting at Addr_Parameter.
        Select Case ModName
            Case "BACM2420", "BACM2420_SXX"
                参数数 = Config_Parameter.总数
            Case "BACM2420A", "BACM2420AP"
                参数数 = Addr_Load - Addr_Parameter
                负载数 = Config_Load_2420A.总数
            Case "BACM2440"
                参数数 = Addr_Load - Addr_Parameter
                负载数 = Config_Load_2440.总数
            Case "BAC06S"
                参数数 = Addr_Load - Addr_Parameter
                负载数 = Config_Load.总数
            Case "BAC150CAN"
                参数数 = Config_Parameter_BAC150CAN.总数
            Case Else
                参数数 = Config_Parameter.总数 + Config_Load10_06.总数
        End Select
    End Sub

    Private Function ReadConfig() As Boolean
        Dim 参数数, 负载数 As Integer
        配置块(参数数, 负载数)
        If ReadWriteData(ModAddr, 3, Addr_Parameter, 参数数, 1) = False Then Return False
        Array.Copy(InData, IndataConfig, 参数数)
        If 负载数 > 0 Then
            NorleNix.Common.ProgressBar.Value = 60
            If ReadWriteData(ModAddr, 3, Addr_Load, 负载数, 1) = False Then Return False
            ' The load block lands at slot 84, whatever the size of the parameter block.
            Array.Copy(InData, 0, IndataConfig, 84, 负载数)
        End If
        Return True
    End Function

    ''' <summary>
    ''' 写入型号的各块；PartialFlag 时只写与 ModConfig 不同的槽。按下取消（CancelFlag）即停止
    ''' </summary>
    Private Function WriteConfig() As Boolean
        Dim 参数数, 负载数 As Integer
        配置块(参数数, 负载数)
        For i As Integer = 0 To 83 + 负载数
            If i >= 参数数 And i < 84 Then Continue For
            If PartialFlag And IndataConfig(i) = ModConfig(i) Then Continue For
            ' For example, slot 86 goes to Addr_Load + 2.
            Dim 地址 As UInteger = IIf(i < 84, Addr_Parameter + i, Addr_Load + i - 84)
            If ReadWriteData(ModAddr, 6, 地址, IndataConfig(i), 1) = False Then Return False
            ' Each slot is recorded as soon as it is written. After a cancel or a failure, a
            ' partial write then resends only the slots that remain.
            ModConfig(i) = IndataConfig(i)
            ' Progress is the share of the full slot range. For example, with no load block, slot
            ' 42 gives 42 * 100 \ 84 = 50.
            NorleNix.Common.ProgressBar.Value = i * 100 \ (84 + 负载数)
            ' DoEvents lets a click on BtnCancel set CancelFlag while the loop is still running.
            Application.DoEvents()
            If CancelFlag Then Return False
        Next
        '操作权限页面允许时写入密码
        If IFWriteEngineerPassword AndAlso 写密码(Password_Config.密码1_2, ModPassword) = False Then Return False
        If IFWriteTechnicianPassword AndAlso 写密码(Password_Config.技术员密码1_2, TechnicianPwd) = False Then Return False
        If IFWriteOperatorPassword AndAlso 写密码(Password_Config.操作员密码1_2, OperatorPwd) = False Then Return False
        ' The flags are reset only after every password write succeeds. A failure leaves them set,
        ' so the next config write tries again.
        IFWriteEngineerPassword = False
        IFWriteTechnicianPassword = False
        IFWriteOperatorPassword = False
        Return True
    End Function

    '六位密码，每个寄存器两位
    Private Function 写密码(ByVal i As Integer, ByVal Pwd As String) As Boolean
        ' Each register holds two digits. For example, "123456" writes 12, 34 and 56 to
        ' PasswordAddr + i, + i + 1 and + i + 2.
        For k As Integer = 0 To 2
            If ReadWriteData(ModAddr, 6, PasswordAddr + i + k, Val(Mid(Pwd, 2 * k + 1, 2)), 1) = False Then Return False
        Next
        Return True
    End Function

    Private Sub 读密码()
        ' On any result other than Succeed, the cached passwords keep their old values.
        If ReadModulePassword() = ReadPWResult.Succeed Then
            ModPassword = CSModPassword
            OperatorPwd = CSOperator
            TechnicianPwd = CSTechnician
        End If
    End Sub
End Module

' Main_BigCycle runs one step of a communication state machine on each call, using the shared
' counter WorkNum and the ComCmd command flags. State 1 resets the commands and the UI. State 2
' polls real-time data and model values, then chooses the next state. States 3 and 4 read or write
' the full configuration, and state 5 writes a calibration block. Any failed exchange sets WorkNum
' to 0, so the next call starts again from the reset.
Imports NorleNix.Common
Imports NorleNix

Module WorkMain_PDC2420A
    Dim Vnum As Integer = 0
    ''' <summary>
    ''' 大循环中的主函数
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Main_BigCycle()
        ' Every call adds one before dispatch, so a case that wants state N next sets WorkNum to
        ' N-1.
        WorkNum = WorkNum + 1
        ' A pending calibration write overrides the counter, so case 5 runs on every call until
        ' WriteJZData returns to 0.
        If (ComCmd.WriteJZData > 0) Then
            WorkNum = 5
        End If
        Select Case WorkNum
            Case 1
                '************************状态初始化****************************

                Vnum = 0

                '按钮命令初始化
                ComCmd.WConfig = False
                ComCmd.RData = 0
                ComCmd.WriteClearFlash = False
                ComCmd.WriteChars = False
                ' After a reset, these three read requests start True while the write and action
                ' commands start cleared.
                ComCmd.RLCDDisPlay = True
                ComCmd.RModeConfig = True
                ComCmd.ReadUcode = True

                ComCmd.ClearLabelStrWord = False
                ComCmd.WriteJZData = 0
                ComCmd.RemoteControl = 0
                ComCmd.ReadEventLog = False
                ComCmd.ClrEventLog = False
                ComCmd.WritePicture = False

                '报警标志状态初始化
                AlarmType = _AlarmType.无报警

                '读取/写入条状标志关闭
                ProgressBar.Visible = False
                ProgressBar.Value = 0

                ' A refresh is requested only when no communication error is flagged.
                If Com_Err = False Then
                    Com_Refresh = True '重新刷新界面
                End If
            Case 2
                '***********************命令符扫描**************************
                If (WriteModaddr > 0) Then
                    TestConnect = True
                    ' On success, WorkNum 0 forces a reset on the next call and the request is
                    ' cleared. On failure, WriteModaddr stays set, so the write is tried again on
                    ' the next pass through case 2.
                    If (ReadWriteData(0, 6, Addr_Config_All + Config_All.通讯地址, WriteModaddr, 0)) Then
                        NorleNix.Common.WorkNum = 0
                        WriteModaddr = 0
                        TestConnect = False
                    End If
                    ' The 50 ms pause follows each attempt, whether or not it succeeded.
                    Threading.Thread.Sleep(50)
                End If

                If (ReadWriteData(ModAddr, 3, MonitorAddr, RealTimeData.Length, 0) = False) Then
                    WorkNum = 0
                    Exit Sub
                End If

                Dim i As Integer
                ' InData is read as the buffer filled by the preceding ReadWriteData call, and
                ' RealTimeData.Length words are copied from it.
                For i = 0 To RealTimeData.Length - 1
                    RealTimeData(i) = InData(i)
                Next

                If (Not BigConfig_ModelInfo.ReadModValue) Then
                    WorkNum = 0
                    Exit Sub
                End If

                If (ComCmd.ReadJZData) Then
                    If (ReadWriteData(ModAddr, 3, CompanyJZAddr, JZSJData.Length, 0) = False) Then
                        WorkNum = 0
                        Exit Sub
                    End If

                    For i = 0 To JZSJData.Length - 1
                        JZSJData(i) = InData(i)
                    Next
                End If
                ' With ReadMonitorData off, WorkNum stays 2, so the following calls step through
                ' 3, 4, 5 and Case Else, each exiting when its command is unset, and then back to
                ' 2.
                If (Not ComCmd.ReadMonitorData) Then
                    Exit Sub
                End If
                ' Priority is read config, then write config, then the ULong.MaxValue calibration
                ' marker; otherwise the value 1 makes the next call poll again.
                If (ComCmd.RConfig) Then
                    WorkNum = 2
                ElseIf (ComCmd.WConfig) Then
                    WorkNum = 3
                ElseIf (ComCmd.WriteJZData = ULong.MaxValue) Then
                    WorkNum = 4
                Else
                    WorkNum = 1
                End If

            Case 3

                If (ComCmd.RConfig = False) Then Exit Sub '没有发生读取命令不执行
                ' While Com_Hold is set, the case exits with RConfig still True, and case 2 routes
                ' back here on a later cycle.
                If (Com_Hold = True) Then Exit Sub

                ProgressBar.Value = 30
                ' A failed read clears the request and the password flag and restarts from case 1,
                ' without retrying.
                If BigConfig_All.ReadConfig = False Then
                    WorkNum = 0
                    ComCmd.RConfig = False
                    ProgressBar.Visible = False
                    RestoreInitPassword()
                    MsgBox(Info(info_Text.读取数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                    Exit Sub
                Else
                    ProgressBar.Value = 80
                    ProgressBar.Value = 100

                    ProgressBar.Visible = False
                    ProgressBar.Value = 0
                    ComCmd.RConfig = False
                    '读取后直接进行参数设置操作。
                    ReadValueFlag = True
                    fr.Enabled = False
                    fr.Enabled = True
                    ReadValueFlag = False
                    frmMain.Text = ModName & "  V" & Application.ProductVersion
                    ReadOrNot = True
                    MsgBox(Info(info_Text.读取配置完成), MsgBoxStyle.Information, Info(info_Text.提示))
                End If
            Case 4
                If (ComCmd.WConfig = False) Then
                    Exit Sub
                Else
                    ReadValueFlag = False
                    fr.Enabled = False
                    fr.Enabled = True

                    ' The fr.Enabled toggle comes before the Com_Hold check, so it repeats each
                    ' time case 4 is reached while waiting.
                    If (Com_Hold = True) Then Exit Sub '若互斥则等待
                    ProgressBar.Visible = True
                    ProgressBar.Value = 5
                    ProgressBar.Visible = True
                    ProgressBar.Value = 5
                    ' If reading the module values fails, nothing is written and the same failure
                    ' path as a failed write runs.
                    If BigConfig_All.ReadModValue = False Then
                        WorkNum = 0
                        ComCmd.WConfig = False
                        ProgressBar.Visible = False
                        BtnCancel.Visible = False
                        RestoreInitPassword()
                        MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                        Exit Sub

                    End If

                    ProgressBar.Value = 30
                    ' On success, WorkNum stays 4, so the next call moves to case 5.
                    If BigConfig_All.WriteConfig(30, 100) = False Then
                        WorkNum = 0
                        ComCmd.WConfig = False
                        ProgressBar.Visible = False
                        BtnCancel.Visible = False
                        RestoreInitPassword()
                        MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                    Else
                        ComCmd.WConfig = False
                        ProgressBar.Visible = False
                        BtnCancel.Visible = False
                        MsgBox(Info(info_Text.模块配置写入完成), MsgBoxStyle.Information, Info(info_Text.提示))
                    End If
                End If
            Case 5
                '-----------------------------------------------------------------------------------------------------------
                ' 功能:  准备写公司校准信息命令。
                '-----------------------------------------------------------------------------------------------------------
                If (ComCmd.WriteJZData = 0) Then
                    Exit Sub
                Else
                    Dim iconterlen As Integer
                    For iconterlen = 0 To JZDataBuf.Length - 1
                        ' Words equal to 65535 are skipped unless JZFFFFEnable is set; the empty
                        ' If branch is the skip.
                        If ((JZDataBuf(iconterlen) = 65535) And Not JZFFFFEnable) Then
                        Else
                            ' Each word goes to the low 16 bits of WriteJZData plus its index, so
                            ' &H12345 with index 3 writes to &H2345 + 3 = &H2348. A failure
                            ' abandons the remaining words and clears the request.
                            If (ReadWriteData(0, 6, (ComCmd.WriteJZData And &HFFFF) + iconterlen, JZDataBuf(iconterlen), 0) = False) Then
                                WorkNum = 0
                                ComCmd.WriteJZData = 0
                                Exit Sub
                            End If
                        End If
                    Next
                    ' JZFFFFEnable lasts for only one completed block. WorkNum stays 5, so the
                    ' next call takes Case Else and resets to 1.
                    JZFFFFEnable = False
                    ComCmd.WriteJZData = 0
                End If

            Case Else
                ' Counter values outside 1 to 5 end up here, and the call after this one polls in
                ' case 2.
                WorkNum = 1
        End Select
    End Sub


    ''' <summary>
    ''' Called on every failure path in cases 3 and 4 to clear IFWriteContrPassword.
    ''' </summary>
    Public Sub RestoreInitPassword()
        IFWriteContrPassword = False
    End Sub

End Module

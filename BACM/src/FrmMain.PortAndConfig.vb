Imports System
Imports System.Threading
Imports System.IO.Ports
Imports System.Drawing
Imports Microsoft.Win32
Imports NorleNix
Imports NorleNix.Common
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "same"

    Public Sub ComCheck()
        On Error Resume Next

        Dim j As Byte
        PortToolStripMenuItem.DropDownItems.Clear()
        PortToolStripComboBox.Items.Clear()
        ' The combo box and the menu get the same items in the same order, "USB" first and then
        ' the port names. The selection handler relies on this, using a combo index as a menu
        ' index.
        PortToolStripComboBox.Items.Add("USB")
        PortToolStripComboBox.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        PortToolStripMenuItem.DropDownItems.Add("USB")
        For j = 0 To SerialPort.GetPortNames.GetLength(0) - 1
            PortToolStripMenuItem.DropDownItems.Add(SerialPort.GetPortNames(j))
        Next
        Dim CurrentItem As ToolStripMenuItem
        If PortName = "" Then
            ' Selecting an item raises SelectedIndexChanged, which sets PortName, USB_Com and the
            ' module address controls.
            PortToolStripComboBox.SelectedIndex = 0
            CurrentItem = PortToolStripMenuItem.DropDownItems(0)
        Else
            ' If the saved port is gone from the list, SelectedItem stays Nothing and the USB
            ' entry is chosen instead.
            PortToolStripComboBox.SelectedItem = PortName
            '20170804 修复未检测到端口时会自动选择不存在的端口（端口号变大）问题
            If PortToolStripComboBox.SelectedItem = Nothing Then
                PortToolStripComboBox.SelectedIndex = 0
            End If
            CurrentItem = PortToolStripMenuItem.DropDownItems(PortToolStripComboBox.SelectedIndex)
        End If
        For Each MItem As ToolStripMenuItem In PortToolStripMenuItem.DropDownItems
            MItem.Checked = False
        Next

        CurrentItem.Checked = True
        Call OpenCom()
    End Sub

    Private Sub RefreshToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripButton.Click, StateToolStripStatusLabel.Click
        ' The link error flag is cleared before the ports are rescanned and reopened.
        NorleNix.Common.Com_Err = False
        ComCheck()
    End Sub

#End Region


#Region "不同"

    Private Sub PortToolStripComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortToolStripComboBox.SelectedIndexChanged
        Dim CurrntItem As ToolStripMenuItem
        For Each MItem As ToolStripMenuItem In PortToolStripMenuItem.DropDownItems
            MItem.Checked = False
        Next
        CurrntItem = PortToolStripMenuItem.DropDownItems(PortToolStripComboBox.SelectedIndex)
        CurrntItem.Checked = True

        PortName = PortToolStripComboBox.Text
        ' The module address selector is shown only for serial ports and is hidden for USB.
        If PortName = "USB" Then
            USB_Com = True
            ModAddrToolStripLabel.Visible = False
            ModAddrToolStripComboBox.Visible = False
        Else
            USB_Com = False
            ModAddrToolStripLabel.Visible = True
            ModAddrToolStripComboBox.Visible = True
        End If

        OpenCom()
    End Sub

    Private Sub PortToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles PortToolStripMenuItem.DropDownItemClicked

        For Each MItem As ToolStripMenuItem In PortToolStripMenuItem.DropDownItems
            MItem.Checked = False
        Next

        Dim CurrentItem As ToolStripMenuItem = e.ClickedItem
        CurrentItem.Checked = True
        ' Setting SelectedItem goes through SelectedIndexChanged, which opens the port. Clicking
        ' the item that is already selected raises no change event.
        PortToolStripComboBox.SelectedItem = e.ClickedItem.Text
    End Sub


#End Region


#Region "同名"


    Private Sub TmrWork_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrWork.Tick
        Try
            ' The timer stays off while a tick runs, so a modal prompt or a slow read inside the
            ' tick cannot start another tick. It is switched back on near the end, and also in the
            ' Catch.
            TmrWork.Enabled = False

            ' The model is read only when the countdown reaches zero. With tempInterval = 10, the
            ' read runs on one tick and then the next nine ticks only count down (9 to 0), so a
            ' read happens every 10 ticks.
            If times <= 0 Then
                '获取型号名称
                times = tempInterval

                debugPrint("主程序读取型号", False)
                If ReadMoudleInfo() = False Then
                    '获取控制器型号名称错误
                    MonitorSofVersionInt = 65535
                    TmrWork.Enabled = True
                Else
                    '获取型号名称成功
                End If
            End If

            times = IIf(times <= 0, tempInterval, times - 1)

            ' The listed BACM/BAC models, or no controller object, use the shared Main_Work cycle.
            ' Any other model runs its own controller's cycle. Plain Or evaluates every comparison
            ' even when CurrentContr is Nothing.
            If CurrentContr Is Nothing Or _
            MonitorName = "BACM1206" Or MonitorName = "BACM1206-S01" Or _
            MonitorName = "BACM2406" Or MonitorName = "BACM2406-S01" Or _
            MonitorName = "BACM1210" Or MonitorName = "BACM1210_SXX" Or _
            MonitorName = "BACM2410" Or MonitorName = "BACM2410_SXX" Or _
            MonitorName = "BACM2440" Or _
            MonitorName = "BACM2420" Or MonitorName = "BACM2420A" Or _
            MonitorName = "BACM2420AP" Or MonitorName = "BACM2420_SXX" Or _
            MonitorName = "BAC06S" Or MonitorName = "BAC150CAN" Then
                Main_Work.Main_Cycle()
            Else
                CurrentContr.Main_Cycle()
            End If


            Frm_BACM_Module.Button1.Visible = IIf(Com_Err Or ComData_Err, False, True)


            If NorleNix.Common.ComData_Err Or NorleNix.Common.Com_Err Then
                TmrWork.Interval = 500

                ' Zeroing the countdown makes the next tick read the model again while the link is
                ' down.
                times = 0

                TestConnect = True

                PicConnToolStripStatusLabel.Text = Info(info_Text.未连接)
                ' Tag flips the icon between two images on each 500 ms tick, so the status blinks
                ' while the link is down.
                If PicConnToolStripStatusLabel.Tag = 1 Then
                    PicConnToolStripStatusLabel.Image = My.Resources.通信连接
                    PicConnToolStripStatusLabel.Tag = 0
                Else
                    PicConnToolStripStatusLabel.Image = My.Resources.通信故障
                    PicConnToolStripStatusLabel.Tag = 1
                End If
                ReadToolStripButton.Enabled = False
                ReadToolStripMenuItem.Enabled = False

                WriteToolStripMenuItem.Enabled = False
                WriteToolStripButton.Enabled = False
                Warn1.Visible = False
                ' This runs on every failed tick, which means every 500 ms until the link returns.
                ShiftBaudRate()
            Else
                TmrWork.Interval = 100
                TestConnect = False
                PicConnToolStripStatusLabel.Text = Info(info_Text.已连接) + " - " + MonitorName
                PicConnToolStripStatusLabel.Image = My.Resources.通信正常

                ReadToolStripButton.Enabled = True
                ReadToolStripMenuItem.Enabled = True

                WriteToolStripButton.Enabled = True
                WriteToolStripMenuItem.Enabled = True

                ' FirstConnect is set whichever button is pressed, so the read prompt appears only
                ' once. The timer is still off while the box is open, so no tick runs under it.
                If FirstConnect = False Then
                    If MsgBox(Info(info_Text.通信已连接是否读取配置), MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                        ReadToolStripButton_Click(Nothing, Nothing)
                    End If
                    FirstConnect = True
                End If
            End If

            TmrWork.Enabled = True

            If Language = _Language.英文 Then
                ' Each role keeps only its own password write flag; the engineer keeps all of
                ' them. A value other than 4, 2, 1 or 0 leaves the label and the flags unchanged.
                Select Case OperatePower
                    Case 4
                        ToolStripStatusLabel1.Text = "Current Identity is: Engineer"
                    Case 2
                        ToolStripStatusLabel1.Text = "Current Identity is: Technician"
                        IFWriteEngineerPassword = False
                        IFWriteOperatorPassword = False
                    Case 1
                        ToolStripStatusLabel1.Text = "Current Identity is: Operator"
                        IFWriteEngineerPassword = False
                        IFWriteTechnicianPassword = False
                    Case 0
                        ToolStripStatusLabel1.Text = "Current Identity is: None"
                        IFWriteEngineerPassword = False
                        IFWriteTechnicianPassword = False
                        IFWriteOperatorPassword = False
                End Select
            Else
                Select Case OperatePower
                    Case 4
                        ToolStripStatusLabel1.Text = "当前身份为：工程师"
                    Case 2
                        ToolStripStatusLabel1.Text = "当前身份为：技术员"
                        IFWriteEngineerPassword = False
                        IFWriteOperatorPassword = False
                    Case 1
                        ToolStripStatusLabel1.Text = "当前身份为：操作员"
                        IFWriteEngineerPassword = False
                        IFWriteTechnicianPassword = False
                    Case 0
                        ToolStripStatusLabel1.Text = "当前身份为：无"
                        IFWriteEngineerPassword = False
                        IFWriteTechnicianPassword = False
                        IFWriteOperatorPassword = False
                End Select
            End If


        Catch ex As Exception
            ' The timer is turned back on so one exception does not stop polling. The rest of that
            ' tick's status update is skipped.
            TmrWork.Enabled = True
        End Try

    End Sub

    Private Sub ReadToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadToolStripButton.Click
        ConfigToolStripLabel.Visible = False
        ConfigToolStripTextBox.Visible = False
        ConfigToolStripTextBox.Text = ""
        ' The UI is rebuilt only when the detected model differs from the loaded one. Otherwise
        ' this only requests a read.
        If ModName <> MonitorName Then
            Select Case MonitorName
                ' BACM/BAC models share the built-in forms, and their page data is reset to the
                ' defaults in InitConfig.
                Case "BACM1206", "BACM1206-S01", "BACM2406", "BACM2406-S01", _
                "BACM1210", "BACM1210_SXX", "BACM2410", "BACM2410_SXX", "BACM2420", "BACM2440", "BACM2420A", "BACM2420AP", "BACM2420_SXX", _
                "BAC06S", "BAC150CAN"
                    fr.Close()
                    ModName = MonitorName
                    Me.Text = ModName + " V" + Application.ProductVersion
                    Label2.Text = ModName
                    ConfigToolStripTextBox.Text = ""
                    ConfigToolStripTextBox.Visible = False
                    ConfigToolStripLabel.Visible = False
                    Call ChangeLanguage() '重新读取配置后切换语言触发
                    Me.TreeView1.Nodes(0).Expand()
                    Me.TreeView1.SelectedNode = Me.TreeView1.Nodes("模块监控")
                    ReadWriteFlag = True
                    Form_Init()
                    Set_fr_From()
                    FreshMenuSelect(ModName, False)
                    '将页面数据初始化为缺省值
                    Initvalue.IndataConfig_Init()
                    InitConfig.CopyTo(IndataConfig, 0)
                Case "PDC2420"
                    fr.Close()
                    ModName = "PDC2420"
                    Me.Text = ModName + " V" + Application.ProductVersion
                    Label2.Text = ModName
                    ConfigToolStripTextBox.Text = ""
                    ConfigToolStripTextBox.Visible = False
                    ConfigToolStripLabel.Visible = False
                    ' PDC models get their own controller object, which loads its own tree.
                    CurrentContr = New PDC2420.PDC2420("PDC2420")
                    CurrentContr.LoadTree(Me.TreeView1)
                    Call ChangeLanguage() '重新读取配置后切换语言触发
                    ReadWriteFlag = True
                    Set_fr_From()
                    FreshMenuSelect(ModName, False)
                Case "PDC2420A"
                    fr.Close()
                    ModName = "PDC2420A"
                    Me.Text = ModName + " V" + Application.ProductVersion
                    Label2.Text = ModName
                    ConfigToolStripTextBox.Text = ""
                    ConfigToolStripTextBox.Visible = False
                    ConfigToolStripLabel.Visible = False
                    CurrentContr = New PDC2420A.PDC2420A("PDC2420A")
                    CurrentContr.LoadTree(Me.TreeView1)
                    Call ChangeLanguage() '重新读取配置后切换语言触发
                    ReadWriteFlag = True
                    Set_fr_From()
                    FreshMenuSelect(ModName, False)
                ' An unknown model exits without setting RConfig, so no read is requested.
                Case Else
                    MsgBox(Info(info_Text.请选择正确的控制器型号), MsgBoxStyle.Information, Info(info_Text.提示))
                    Exit Sub
            End Select
        End If
        ' This only sets a request flag; the read itself happens in a later cycle of the work
        ' timer.
        ComCmd.RConfig = True
    End Sub

    Private Sub ReadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadToolStripMenuItem.Click
        ' Unlike the toolbar button, this makes no model check or UI switch before requesting the
        ' read.
        ComCmd.RConfig = True
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        CancelFlag = True
    End Sub

    Private Sub WriteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteToolStripMenuItem.Click, WriteToolStripButton.Click
        ' These names also begin other model names: "PDC2420" begins "PDC2420A", and "BACM2420"
        ' begins "BACM2420A" and "BACM2420AP". An exact match is required here, on either side, so
        ' the prefix check below cannot accept the wrong model.
        If ModName = "PDC2420" Or ModName = "PDC2420A" Or ModName = "BACM2420AP" Or ModName = "BACM2420A" Or MonitorName = "BACM2420AP" Or MonitorName = "BACM2420A" Then
            If ModName <> MonitorName Then
                MsgBox(Info(info_Text.请选择正确的控制器型号), MsgBoxStyle.Information, Info(info_Text.提示))
                Return
            End If
        End If

        ' For other models a detected name that starts with the loaded one is accepted, e.g.
        ' ModName "BACM1206" with MonitorName "BACM1206-S01".
        If MonitorName.StartsWith(ModName) Then
            If MsgBox(Info(info_Text.确认将配置写入模块_非专业人员请勿操作), MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, Info(info_Text.警告)) = MsgBoxResult.Ok Then
                ComCmd.WConfig = True
                If WorkNum <> 3 Then WorkNum = 3
            End If
        Else
            If ModName <> MonitorName Then
                MsgBox(Info(info_Text.请选择正确的控制器型号), MsgBoxStyle.Information, Info(info_Text.提示))
                Return
            Else

            End If
        End If
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        Select Case ModName
            Case "BACM1206", "BACM1206-S01", "BACM2406", "BACM2406-S01", _
                  "BACM1210", "BACM1210_SXX", "BACM2410", "BACM2410_SXX", "BACM2440", "BACM2420", "BACM2420A", "BACM2420AP", "BACM2420_SXX", _
                  "BAC06S", "BAC150CAN"
                ' A failed save falls back to Save As so the user can choose a path.
                If SaveFile(ConfigToolStripTextBox.Text) = False Then SaveAsToolStripMenuItem_Click(sender, e)
            Case Else
                If CurrentContr.SaveFile(ConfigToolStripTextBox.Text) = False Then SaveAsToolStripMenuItem_Click(sender, e)
        End Select
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim Filename As String
        Dim Fdid As Integer


        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "Config Files (*.hgm)|*.hgm"
        Try
            If SaveFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Filename = SaveFileDialog1.FileName
                ' The path is shown in the toolbar before saving. It is cleared again on failure
                ' so a later Save does not reuse it.
                ConfigToolStripTextBox.Text = Filename
                ConfigToolStripLabel.Visible = True
                ConfigToolStripTextBox.Visible = True
                Select Case ModName
                    Case "BACM1206", "BACM1206-S01", "BACM2406", "BACM2406-S01", _
                         "BACM1210", "BACM1210_SXX", "BACM2410", "BACM2410_SXX", "BACM2440", "BACM2420", "BACM2420A", "BACM2420AP", "BACM2420_SXX", _
                         "BAC06S", "BAC150CAN"
                        If SaveFile(ConfigToolStripTextBox.Text) Then
                            MsgBox(Info(info_Text.文件保存成功), MsgBoxStyle.Information, Info(info_Text.保存))
                        Else
                            ConfigToolStripTextBox.Text = ""
                            ConfigToolStripLabel.Visible = False
                            ConfigToolStripTextBox.Visible = False
                            MsgBox(Info(info_Text.文件保存失败), MsgBoxStyle.Exclamation, Info(info_Text.警告))
                        End If
                    Case Else
                        If Define.CurrentContr.SaveFile(ConfigToolStripTextBox.Text) Then
                            MsgBox(Info(info_Text.文件保存成功), MsgBoxStyle.Information, Info(info_Text.保存))
                        Else
                            ConfigToolStripTextBox.Text = ""
                            ConfigToolStripLabel.Visible = False
                            ConfigToolStripTextBox.Visible = False
                            MsgBox(Info(info_Text.文件保存失败), MsgBoxStyle.Exclamation, Info(info_Text.警告))
                        End If
                End Select

            End If
        Catch
            FileClose(Fdid)
            ConfigToolStripTextBox.Text = ""
            ConfigToolStripLabel.Visible = False
            ConfigToolStripTextBox.Visible = False
            MsgBox(Info(info_Text.文件保存失败), MsgBoxStyle.Exclamation, Info(info_Text.警告))
        End Try

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveToolStripButton_Click(sender, e)
    End Sub

#End Region
End Class

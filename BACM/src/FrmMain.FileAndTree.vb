' Handles file opening, startup, shutdown, tree navigation and module-address entry for the main
' MDI window. Opening a file goes one of two ways. If NorleNix.Common.LoadConfigsName returns
' Nothing, the file is read as a text config whose first field names a BACM/BAC model, and its
' values fill Define.IndataConfig. Otherwise a PDC controller object or Common.LoadFile does the
' loading. State is shared through NorleNix.Common: ModName drives the menus, title and which
' child form a tree click opens, and fr holds the single current child form, which is closed
' before another takes its place.
Imports BACM.Define
'***************************************
'*
'*  功能：主界面
'*
'***************************************

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Shared tempInterval As Integer = 100

    ''*******************************************
    ''*  函数：工具栏和菜单条的
    ''*  功能：打开
    ''*******************************************
    Private Sub OpenFile(sender As Object, e As EventArgs) Handles OpenToolStripButton.Click, OpenToolStripMenuItem.Click
        ' Shared by the toolbar button and the menu item. Any exception anywhere in the flow,
        ' including an unknown model header or a failed controller load, ends in the Catch, which
        ' closes FileNum and shows the open-error message.
        Dim datafile, readstr As String
        Dim FileNum, i As Integer
        readstr = ""
        Dim OpenFileDialog1 As New OpenFileDialog()

        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Config Files (*.hgm)|*.hgm"
            If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                datafile = OpenFileDialog1.FileName
                ' A Nothing result selects the text path below, read with VB numbered file I/O. A
                ' non-Nothing name selects a PDC controller or Common.LoadFile.
                Dim ConfigName As String = NorleNix.Common.LoadConfigsName(datafile)
                If ConfigName Is Nothing Then
                    FileNum = FreeFile()
                    FileOpen(FileNum, datafile, OpenMode.Input)
                    ' Input reads the first comma-delimited field, which must be one of the
                    ' fifteen listed model names. Anything else throws and reaches the Catch
                    ' before ModName or the menus change.
                    Input(FileNum, readstr)
                    If (readstr <> "BACM1206") And (readstr <> "BACM1206-S01") And (readstr <> "BACM2406") And
                        (readstr <> "BACM2406-S01") And (readstr <> "BACM1210") And (readstr <> "BACM1210_SXX") And
                        (readstr <> "BACM2410") And (readstr <> "BACM2410_SXX") And (readstr <> "BACM2420") And
                        (readstr <> "BACM2420A") And (readstr <> "BACM2420AP") And (readstr <> "BACM2420_SXX") And
                        (readstr <> "BACM2440") And (readstr <> "BAC06S") And (readstr <> "BAC150CAN") Then
                        Throw (New Exception())
                    End If
                    ' ModName is set before FreshMenuSelect and ChangeLanguage so the menu refresh
                    ' is made for the model just read.
                    NorleNix.Common.ModName = readstr
                    FreshMenuSelect(NorleNix.Common.ModName, False)
                    ChangeLanguage()
                    ' Remaining fields are read in order into IndataConfig until end of file or
                    ' the array's upper bound. A short file leaves later entries with their
                    ' earlier values, and extra fields beyond UBound are never read. For example,
                    ' with UBound 99 at most 100 values are taken.
                    i = 0
                    While (Not EOF(FileNum) And i <= UBound(Define.IndataConfig))
                        Input(FileNum, Define.IndataConfig(i))
                        i += 1
                    End While
                    'BACM2420A和BACM2420AP的一些默认值
                    If (readstr = "BACM2420A") Then
                        Define.IndataConfig(85) = 1500
                        Define.IndataConfig(86) = 120
                        Define.IndataConfig(87) = 1380
                        Define.IndataConfig(88) = 10
                        Define.IndataConfig(89) = 0
                        Define.IndataConfig(90) = 0
                    ElseIf (readstr = "BACM2420AP") Then
                        Define.IndataConfig(85) = 1500
                        Define.IndataConfig(86) = 120
                        Define.IndataConfig(87) = 1380
                        Define.IndataConfig(88) = 10
                        Define.IndataConfig(89) = 0
                        Define.IndataConfig(90) = 3
                    ElseIf (readstr = "BACM2406") Or (readstr = "BACM2406-S01") Then
                        Define.IndataConfig(84) = 0
                    ElseIf (readstr = "BACM1206") Or (readstr = "BACM1206-S01") Then
                        Define.IndataConfig(84) = 0
                    End If
                    ConfigToolStripTextBox.Text = datafile
                    ConfigToolStripTextBox.Visible = True
                    ConfigToolStripLabel.Visible = True


                    Me.Text = NorleNix.Common.ModName & " V" & Application.ProductVersion
                    Label2.Text = NorleNix.Common.ModName

                    ' The file stays open during the UI updates above; if any of them throws, the
                    ' Catch closes it instead.
                    FileClose(FileNum)
                    ' Each text-config load resets the battery type to 12V, replacing any earlier
                    ' selection.
                    BatType = _BatType._12V '默认是12V的电池
                    ReadWriteFlag = True '读取写入进度条开关


                    '刷新表格
                    NorleNix.Common.fr.Visible = False
                    NorleNix.Common.fr.Visible = True
                Else
                    ' The PDC branches close the current child form and build a new controller
                    ' that fills TreeView1. Only then do they call LoadFile. The config path box
                    ' stays hidden unless LoadFile returns True, and a False result throws to the
                    ' shared error message.
                    If ConfigName = "PDC2420" Then
                        NorleNix.Common.fr.Close()
                        NorleNix.Common.ModName = "PDC2420"
                        Me.Text = NorleNix.Common.ModName & " V" & Application.ProductVersion
                        Label2.Text = NorleNix.Common.ModName
                        ConfigToolStripTextBox.Text = ""
                        ConfigToolStripTextBox.Visible = False
                        ConfigToolStripLabel.Visible = False
                        CurrentContr = New PDC2420.PDC2420("PDC2420")
                        CurrentContr.LoadTree(TreeView1)
                        ChangeLanguage()
                        ReadWriteFlag = True '读取写入进度条开关
                        Common.Set_fr_From()
                        FreshMenuSelect(NorleNix.Common.ModName, False)
                        If (CurrentContr.LoadFile(datafile) = True) Then
                            ConfigToolStripTextBox.Text = datafile
                            ConfigToolStripTextBox.Visible = True
                            ConfigToolStripLabel.Visible = True
                        Else
                            Throw (New Exception())
                        End If
                    ElseIf ConfigName = "PDC2420A" Then
                        NorleNix.Common.fr.Close()
                        NorleNix.Common.ModName = "PDC2420A"
                        Me.Text = NorleNix.Common.ModName & " V" & Application.ProductVersion
                        Label2.Text = NorleNix.Common.ModName
                        ConfigToolStripTextBox.Text = ""
                        ConfigToolStripTextBox.Visible = False
                        ConfigToolStripLabel.Visible = False
                        CurrentContr = New PDC2420A.PDC2420A("PDC2420A")
                        CurrentContr.LoadTree(TreeView1)
                        ChangeLanguage()
                        ReadWriteFlag = True '读取写入进度条开关
                        Common.Set_fr_From()
                        FreshMenuSelect(NorleNix.Common.ModName, False)
                        If (CurrentContr.LoadFile(datafile) = True) Then
                            ConfigToolStripTextBox.Text = datafile
                            ConfigToolStripTextBox.Visible = True
                            ConfigToolStripLabel.Visible = True
                        Else
                            Throw (New Exception())
                        End If
                    Else
                        ' Any other recognised name is loaded by Common.LoadFile. On False it
                        ' shows a file-type error and returns before the title or config box
                        ' change.
                        If Common.LoadFile(OpenFileDialog1.FileName) = False Then
                            MsgBox(Common.Info(Parameter.info_Text.文件类型错误), vbExclamation + vbOKOnly, Common.Info(Parameter.info_Text.提示))
                            Exit Sub
                        End If

                        ConfigToolStripTextBox.Text = datafile
                        ConfigToolStripTextBox.Visible = True
                        ConfigToolStripLabel.Visible = True
                        Me.Text = NorleNix.Common.ModName & " V" & Application.ProductVersion
                        Label2.Text = NorleNix.Common.ModName

                        FileClose(FileNum)
                        BatType = _BatType._12V '默认是12V的电池
                        ReadWriteFlag = True '读取写入进度条开关
                        '刷新表格
                        NorleNix.Common.fr.Visible = False
                        NorleNix.Common.fr.Visible = True
                    End If
                End If
            End If
        Catch ex As Exception
            FileClose(FileNum)

            MsgBox(Common.Info(Parameter.info_Text.打开文件时出错), vbExclamation + vbOKOnly, Common.Info(Parameter.info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' Closing goes through FrmMain_FormClosing, so the exit confirmation still applies.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes each MDI child in turn.
    ''' </summary>
    Private Sub CloseAllToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim ChildForm As Form

        '关闭所有子窗口
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub


    ''' <summary>
    ''' Settings are saved before the question is asked, so they are saved even if the user then
    ''' cancels.
    ''' </summary>
    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Common.SaveConfig()
        Dim value As MsgBoxResult = MsgBox(Common.Info(Parameter.info_Text.退出), vbInformation + vbOKCancel, Common.Info(Parameter.info_Text.警告)) '是否要退出

        ' OK ends the program at once with End instead of letting the close finish normally;
        ' Cancel keeps the window open.
        If value = vbOK Then '为True,就将FORM卸载,让程序退出

            e.Cancel = False
            End
        ElseIf value = vbCancel Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 reuses the help index menu handler.
        If e.KeyCode = Keys.F1 Then
            IndexToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' SysInit runs first. The form, top label, progress bar and cancel button are then
        ' published in NorleNix.Common so shared code can update the status area.
        Common.SysInit()
        NorleNix.Common.Frm_MDI = Me
        NorleNix.Common.TopLable = Label1
        NorleNix.Common.ProgressBar = StateToolStripProgressBar
        NorleNix.Common.BtnCancel = BtnCancel
        Me.Text = NorleNix.Common.ModName & " V" & Application.ProductVersion
        Label2.Text = NorleNix.Common.ModName
        ModAddrToolStripComboBox.Text = NorleNix.Common.ModAddr
        ComCheck()
        Main_Work.Works()

        ' The work timer ticks every 10 ms once enabled.
        TmrWork.Interval = 10

        TmrWork.Enabled = True

        ' BACM/BAC models need no extra setup here. BACM2440 shows the extra status label, and PDC
        ' models build their controller and tree. ChangeLanguage runs again below for every model.
        If (NorleNix.Common.ModName = "BACM1206") Or (NorleNix.Common.ModName = "BACM1206-S01") Or (NorleNix.Common.ModName = "BACM2406") Or
            (NorleNix.Common.ModName = "BACM2406-S01") Or (NorleNix.Common.ModName = "BACM1210") Or (NorleNix.Common.ModName = "BACM1210_SXX") Or
            (NorleNix.Common.ModName = "BACM2410") Or (NorleNix.Common.ModName = "BACM2410_SXX") Or (NorleNix.Common.ModName = "BACM2420") Or
            (NorleNix.Common.ModName = "BACM2420A") Or (NorleNix.Common.ModName = "BACM2420AP") Or (NorleNix.Common.ModName = "BACM2420_SXX") Or
            (NorleNix.Common.ModName = "BAC06S") Or (NorleNix.Common.ModName = "BAC150CAN") Then

        ElseIf NorleNix.Common.ModName = "BACM2440" Then
            ToolStripStatusLabel1.Visible = True
        ElseIf (NorleNix.Common.ModName = "PDC2420") Then
            ConfigToolStripTextBox.Text = ""
            ConfigToolStripTextBox.Visible = False
            ConfigToolStripLabel.Visible = False
            CurrentContr = New PDC2420.PDC2420("PDC2420")
            CurrentContr.LoadTree(TreeView1)
            ChangeLanguage()
        ElseIf (NorleNix.Common.ModName = "PDC2420A") Then
            ConfigToolStripTextBox.Text = ""
            ConfigToolStripTextBox.Visible = False
            ConfigToolStripLabel.Visible = False
            CurrentContr = New PDC2420A.PDC2420A("PDC2420A")
            CurrentContr.LoadTree(TreeView1)
            ChangeLanguage()

        End If

        ChangeLanguage()

        FreshMenuSelect(NorleNix.Common.ModName, False)

        '//刚开始添加一些普通控件
        '模块校准
        AdjustNode = New TreeNode("模块校准")
        AdjustNode.Name = "模块校准"

    End Sub

    ''' <summary>
    ''' The current child form is closed before anything else. An unlisted node name then exits with
    ''' no child form open.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect ',树当前被选择的节点
        Dim v_Name As String
        If NorleNix.Common.fr IsNot Nothing Then
            NorleNix.Common.fr.Close()
        End If

        ' With no controller, or with a BACM/BAC model, the node Name picks a form from the list.
        ' PDC models pass the event to their controller.
        If (CurrentContr Is Nothing Or (NorleNix.Common.ModName = "BACM1206") Or (NorleNix.Common.ModName = "BACM1206-S01") Or (NorleNix.Common.ModName = "BACM2406") Or
            (NorleNix.Common.ModName = "BACM2406-S01") Or (NorleNix.Common.ModName = "BACM1210") Or (NorleNix.Common.ModName = "BACM1210_SXX") Or
            (NorleNix.Common.ModName = "BACM2410") Or (NorleNix.Common.ModName = "BACM2410_SXX") Or (NorleNix.Common.ModName = "BACM2440") Or (NorleNix.Common.ModName = "BACM2420") Or
            (NorleNix.Common.ModName = "BACM2420A") Or (NorleNix.Common.ModName = "BACM2420AP") Or (NorleNix.Common.ModName = "BACM2420_SXX") Or (NorleNix.Common.ModName = "BAC06S") Or (NorleNix.Common.ModName = "BAC150CAN")) Then
            v_Name = e.Node.Name
            Select Case v_Name
                Case "模块配置"
                    NorleNix.Common.fr = Frm_BACM_Module
                Case "模块设置"
                    NorleNix.Common.fr = Frm_BACM_Module
                Case "电池设置"
                    NorleNix.Common.fr = Frm_BACM_Battery
                Case "温度设置"
                    NorleNix.Common.fr = Frm_BACM_Temperature
                Case "输入口"
                    NorleNix.Common.fr = Frm_Input
                Case "输出口"
                    NorleNix.Common.fr = Frm_Output
                Case "2420输出口"
                    NorleNix.Common.fr = Frm_Output2420A
                Case "2440输出口"
                    NorleNix.Common.fr = Frm_Output2440
                Case "模块校准"
                    NorleNix.Common.fr = Frm_BACM_Adjust
                Case "模块监控"
                    NorleNix.Common.fr = Frm_BACM_Watch
                Case "负载"
                    NorleNix.Common.fr = Frm_Load
                Case "累计电能校准"
                    NorleNix.Common.fr = Frm_Elec_Adjust
                Case "报警指示灯"
                    NorleNix.Common.fr = Frm_Light
                Case Else
                    Exit Sub
            End Select
            ' Each chosen form is shown as a maximised MDI child with no control box, sized to its
            ' content, captioned with the node text, and mirrored in Label1.
            NorleNix.Common.fr.Text = e.Node.Text
            Label1.Text = e.Node.Text
            NorleNix.Common.fr.AutoScroll = True
            NorleNix.Common.fr.AutoSize = True
            NorleNix.Common.fr.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink

            NorleNix.Common.fr.MdiParent = Me
            NorleNix.Common.fr.ControlBox = False
            NorleNix.Common.fr.WindowState = FormWindowState.Maximized
            NorleNix.Common.fr.BackColor = System.Drawing.Color.White

            NorleNix.Common.fr.Show()
        Else
            CurrentContr.TreeViewEvents(e)
        End If


    End Sub

    ''' <summary>
    ''' Takes the address without a range check; the TextChanged handler below does the clamping.
    ''' </summary>
    Private Sub ModAddrToolStripComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ModAddrToolStripComboBox.SelectedIndexChanged
        NorleNix.Common.ModAddr = Val(ModAddrToolStripComboBox.Text)
    End Sub

    Private Sub ModAddrToolStripComboBox_TextChanged(sender As Object, e As System.EventArgs) Handles ModAddrToolStripComboBox.TextChanged
        ' Values outside 1–254 become 1. For example, typing "300" sets ModAddr to 1 and rewrites
        ' the box as " 1", because Str adds a leading space. That rewrite fires TextChanged again,
        ' but Val(" 1") equals 1, so there is no further rewrite. Empty text gives Val 0, which
        ' also becomes 1.
        NorleNix.Common.ModAddr = IIf((Val(ModAddrToolStripComboBox.Text) > 254 Or Val(ModAddrToolStripComboBox.Text) < 1), 1, Val(ModAddrToolStripComboBox.Text))
        If Val(ModAddrToolStripComboBox.Text) <> NorleNix.Common.ModAddr Then
            ModAddrToolStripComboBox.Text = Str(NorleNix.Common.ModAddr)
        End If
    End Sub
End Class

' Handles the main form's menu-driven state: interface language, the navigation tree, the choice
' of module model, operator-password entry and a key sequence that shows or hides a data
' adjustment node. Language changes go through ChangeLanguage, which relabels menus and toolbar,
' refills ToolStripComboBox1 from Partial_C or Partial_E and then calls LoadTree, so every
' language or model switch rebuilds the tree. Tree nodes are keyed by fixed Chinese strings while
' their texts follow the language, so handlers can select a node such as 模块监控 by key in either
' language. A model switch closes the current child form, rebuilds the tree, selects the
' monitoring node and only then calls Form_Init, because the new child form takes its title from
' the selected node. ModName, Language, fr, AdjustNode and KeyName are shared between these
' handlers, and several of them both read and write these members.
Imports System.IO
Imports NorleNix
Imports NorleNix.Common
Imports System.Runtime.InteropServices
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For BACM2440 the path depends on the communication error flags. With ComData_Err or Com_Err
    ''' set, the password is read here and InPW2 is shown at once. With both clear, the read is only
    ''' requested by setting ComCmd.ReadPassword and WorkNum, and no dialog opens in this method.
    ''' Every other model shows InPW, then shows OperateSet when OperatePower is above zero.
    ''' </summary>
    Private Sub PermissionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PermissionToolStripMenuItem.Click
        If ModName = "BACM2440" Then
            If ComData_Err Or Com_Err Then
                ' rwCode stays False while the password is read and the dialog is open, and
                ' becomes True after the dialog closes, whatever its result.
                rwCode = False
                Select Case ReadModulePassword()
                    ' Only a successful read replaces the stored module, operator and technician
                    ' passwords with the CS values; on Fail, Error or any other result the
                    ' previous values stay and the dialog still opens.
                    Case Common.ReadPWResult.Succeed
                        ModPassword = CSModPassword
                        OperatorPwd = CSOperator
                        TechnicianPwd = CSTechnician
                    Case Common.ReadPWResult.Fail, Common.ReadPWResult.Error
                    Case Else
                End Select
                Dim IP2 As InPW2 = New InPW2
                Dim Rs As DialogResult = IP2.ShowDialog
                rwCode = True
            Else
                ComCmd.ReadPassword = True
                WorkNum = FrmBusyWork.WorkDone.ReadPassword
            End If
            ' Set_fr_From runs for BACM2440 on both paths: after the dialog closes, or right after
            ' the request flags are set.
            Set_fr_From()
        Else
            Dim Rs As DialogResult = InPW.ShowDialog()
            ' Cancel leaves without showing OperateSet; any other result goes on to the
            ' OperatePower check.
            If Rs = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If OperatePower > 0 Then
                OperateSet.ShowDialog()
            End If
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IndexToolStripMenuItem.Click
        Dim chmStr As String = ""
        ' The same help file opens whichever language is chosen. Its path is built from the
        ' startup folder, so the file must sit beside the executable.
        chmStr = Application.StartupPath + "\Help_CN.chm"
        Help.ShowHelp(Me, chmStr)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintToolStripMenuItem.Click

    End Sub

    Private Sub 英文EnglishToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 英文EnglishToolStripMenuItem.Click
        Language = _Language.英文
        ChangeLanguage()
        ' LoadTree, called through ChangeLanguage, has just selected the first child of the root.
        ' These two lines then move the selection up to the root and expand its whole subtree.
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.Nodes(0).ExpandAll()
    End Sub

    Private Sub 简体中文CHSToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 简体中文CHSToolStripMenuItem.Click
        Language = _Language.简体中文
        ChangeLanguage()
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.Nodes(0).ExpandAll()
    End Sub

    ''' <summary>
    ''' Relabels every menu, toolbar and status item for the current Language, refills
    ''' ToolStripComboBox1 and then rebuilds the tree. Any Language value other than 简体中文 gets the
    ''' English texts. tempModName keeps the ModName that is in effect at the time of the call.
    ''' </summary>
    Public Sub ChangeLanguage()
        ' The combo box is cleared first so that AddRange below replaces the list instead of
        ' appending the other language's entries after the old ones.
        ToolStripComboBox1.Items.Clear()
        tempModName = ModName
        If Language = _Language.简体中文 Then
            FileMenu.Text = "文件(&F)"
            NewToolStripMenuItem.Text = "新建配置(&N)"
            OpenToolStripMenuItem.Text = "打开配置(&O)"
            SaveToolStripMenuItem.Text = "保存配置(&S)"
            SaveAsToolStripMenuItem.Text = "配置另存为(&A)"
            PrintToolStripMenuItem.Text = "打印配置(&P)"
            ExitToolStripMenuItem.Text = "退出(&X)"
            ConnectMenu.Text = "连接(&E)"
            PortToolStripMenuItem.Text = "端口(&U)"
            ReadToolStripMenuItem.Text = "读取配置(&R)"
            WriteToolStripMenuItem.Text = "写入配置(&W)"
            OptionToolStripMenuItem.Text = "选项(&O)"
            ModToolStripMenuItem.Text = "模块(&M)"
            PermissionToolStripMenuItem.Text = "操作权限"
            LanguageMenu.Text = "语言/Language(&L)"
            简体中文CHSToolStripMenuItem.Text = "简体中文"
            HelpMenu.Text = "帮助(&H)"
            IndexToolStripMenuItem.Text = "目录"
            AboutToolStripMenuItem.Text = "关于(&A) ..."
            NewToolStripButton.ToolTipText = "新建配置"
            OpenToolStripButton.ToolTipText = "打开配置"
            SaveToolStripButton.ToolTipText = "保存配置"
            ReadToolStripButton.ToolTipText = "读取配置"
            WriteToolStripButton.ToolTipText = "写入配置"
            RefreshToolStripButton.Text = "刷新端口"
            RefreshToolStripButton.ToolTipText = "刷新端口"

            ConfigToolStripLabel.Text = "配置文件:"
            ModAddrToolStripLabel.Text = "模块地址:"
            PortToolStripLabel.Text = "端口:"
            StateToolStripStatusLabel.Text = "通信状态"
            BtnCancel.Text = "取消"
            ToolStripComboBox1.Items.AddRange(Partial_C)
            是否加密通讯ToolStripMenuItem.Text = "是否加密通讯"
            加密ToolStripMenuItem.Text = "加密"
            不加密ToolStripMenuItem.Text = "不加密"
        Else
            FileMenu.Text = "&File"
            NewToolStripMenuItem.Text = "&New"
            OpenToolStripMenuItem.Text = "&Open"
            SaveToolStripMenuItem.Text = "&Save"
            SaveAsToolStripMenuItem.Text = "Save As(&A)"
            PrintToolStripMenuItem.Text = "&Print"
            ExitToolStripMenuItem.Text = "&Exit"
            ConnectMenu.Text = "&Connection"
            PortToolStripMenuItem.Text = "&COM"
            ReadToolStripMenuItem.Text = "&Read Config"
            WriteToolStripMenuItem.Text = "&Write Config"
            OptionToolStripMenuItem.Text = "&Option"
            ModToolStripMenuItem.Text = "&Module"
            PermissionToolStripMenuItem.Text = "&Operate Password"
            LanguageMenu.Text = "Language/语言(&L)"
            简体中文CHSToolStripMenuItem.Text = "简体中文"
            HelpMenu.Text = "&Help"
            IndexToolStripMenuItem.Text = "&Content"
            AboutToolStripMenuItem.Text = "&About ..."
            NewToolStripButton.ToolTipText = "New"
            OpenToolStripButton.ToolTipText = "Open"
            SaveToolStripButton.ToolTipText = "Save"
            ReadToolStripButton.ToolTipText = "Read Config"
            WriteToolStripButton.ToolTipText = "Write Config"
            RefreshToolStripButton.Text = "Refurbish COM"
            RefreshToolStripButton.ToolTipText = "Refurbish COM"

            ConfigToolStripLabel.Text = "Config File:"
            ModAddrToolStripLabel.Text = "Module Addr:"
            PortToolStripLabel.Text = "COM:"
            StateToolStripStatusLabel.Text = "COM State "
            BtnCancel.Text = "Cancel"
            ToolStripComboBox1.Items.AddRange(Partial_E)
            是否加密通讯ToolStripMenuItem.Text = "Encrypted Communication"
            加密ToolStripMenuItem.Text = "Encrypted"
            不加密ToolStripMenuItem.Text = "Not Encrypted"
        End If
        ' This needs Partial_C or Partial_E to hold at least one item; with an empty array the
        ' combo box stays empty and setting index 0 throws ArgumentOutOfRangeException.
        ToolStripComboBox1.SelectedIndex = 0
        ' LoadTree rebuilds the node texts in the new language, so every language switch also
        ' resets the tree selection.
        LoadTree()
    End Sub

    ''' <summary>
    ''' Builds the navigation tree. The listed models, and any model when CurrentContr is Nothing,
    ''' get the built-in layout; otherwise CurrentContr builds the tree. The built-in node keys are
    ''' always Chinese; only their texts depend on the language.
    ''' </summary>
    Public Sub LoadTree()
        ' Nodes.Clear below also removes AdjustNode, so whether it is shown is recorded first. The
        ' same node object is then added back at the end, which keeps the adjust entry visible
        ' across rebuilds.
        Dim IfAdjust As Boolean = False
        If TreeView1.Nodes.Contains(AdjustNode) Then
            IfAdjust = True
        End If
        ' A model outside this list, such as PDC2420, takes the Else branch whenever CurrentContr
        ' is set.
        If CurrentContr Is Nothing Or ModName = "BACM1206" Or ModName = "BACM1206-S01" Or ModName = "BACM2406" Or _
        ModName = "BACM2406-S01" Or ModName = "BACM1210" Or ModName = "BACM1210_SXX" Or ModName = "BACM2410" Or _
        ModName = "BACM2410_SXX" Or ModName = "BACM2440" Or ModName = "BACM2420" Or ModName = "BACM2420A" Or _
        ModName = "BACM2420AP" Or ModName = "BACM2420_SXX" Or ModName = "BAC06S" Or ModName = "BAC150CAN" Then
            If Language = _Language.简体中文 Then
                TreeView1.Nodes.Clear()
                TreeView1.Nodes.Add("模块配置", "模块配置")
                With TreeView1.Nodes(0)
                    .Nodes.Add("模块设置", "模块设置")
                    .Nodes.Add("电池设置", "电池设置")
                    ' Worked example: BAC06S gets Module, Battery and Load. BAC150CAN gets Module,
                    ' Battery, Temperature, Inputs, Output and Warn Light. The other listed models
                    ' get the first four, plus one output node for BACM2420A or BACM2440.
                    If ModName = "BAC06S" Then
                        .Nodes.Add("负载", "负载")
                    Else
                        .Nodes.Add("温度设置", "温度设置")
                        .Nodes.Add("输入口", "输入口")
                    End If
                    If ModName = "BAC150CAN" Then
                        .Nodes.Add("输出口", "输出口")
                        .Nodes.Add("报警指示灯", "报警指示灯")
                    End If
                    ' These two models use different keys, 2420输出口 and 2440输出口, for the same shown
                    ' text, so code that looks nodes up by key can tell their output pages apart.
                    If ModName = "BACM2420A" Then .Nodes.Add("2420输出口", "输出口")
                    If ModName = "BACM2440" Then .Nodes.Add("2440输出口", "输出口")
                End With
                ' The model handlers select this node by its key 模块监控, which is the same in both
                ' languages.
                TreeView1.Nodes.Add("模块监控", "模块监控")
                If ModName = "BAC06S" Then TreeView1.Nodes.Add("累计电能校准", "累计电能校准")
            Else
                TreeView1.Nodes.Clear()
                TreeView1.Nodes.Add("模块配置", "Edit Config")
                With TreeView1.Nodes(0)
                    .Nodes.Add("模块设置", "Module")
                    .Nodes.Add("电池设置", "Battery")
                    If ModName = "BAC06S" Then
                        .Nodes.Add("负载", "Load")
                    Else
                        .Nodes.Add("温度设置", "Temperature")
                        .Nodes.Add("输入口", "Inputs")
                    End If
                    If ModName = "BAC150CAN" Then
                        .Nodes.Add("输出口", "Output")
                        .Nodes.Add("报警指示灯", "Warn Light")
                    End If
                    If ModName = "BACM2420A" Then .Nodes.Add("2420输出口", "Output")
                    If ModName = "BACM2440" Then .Nodes.Add("2440输出口", "Output")
                End With
                TreeView1.Nodes.Add("模块监控", "Module Monitoring")
                If ModName = "BAC06S" Then TreeView1.Nodes.Add("累计电能校准", "Total Energy Adjust")
            End If
            ' AdjustNode's text is set again for the current language, because the node object
            ' outlives the rebuild and would otherwise keep the wording from before the switch.
            If IfAdjust Then
                If Language = _Language.简体中文 Then
                    AdjustNode.Text = "数据校准"
                Else
                    AdjustNode.Text = "Module Adjust"
                End If
                TreeView1.Nodes.Add(AdjustNode)
            End If
            TreeView1.ExpandAll()
            ' This selects 模块设置, the first child of the root. It needs the config node to have a
            ' child, which holds for every built-in layout above.
            TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(0)
        Else
            ' The delegated builder must leave a root node with at least one child, or the next
            ' line fails with an index error. This branch does not add AdjustNode back, even when
            ' it was shown.
            CurrentContr.LoadTree(TreeView1)
            TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(0)
        End If
    End Sub

    ''' <summary>
    ''' Watches for Ctrl+J followed by Ctrl+Z, which arrive as characters 10 and 26, and toggles
    ''' AdjustNode. KeyName collects the keys typed so far, and any other key clears it.
    ''' </summary>
    Private Sub FrmMain_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(10) Then
            KeyName = KeyName + "J"
        ElseIf e.KeyChar = Chr(26) Then
            KeyName = KeyName + "Z"
        Else
            KeyName = ""
        End If
        ' Trace: starting from an empty buffer, Ctrl+J gives "J" and Ctrl+Z gives "JZ", which
        ' toggles the node and clears the buffer. Ctrl+Z then Ctrl+J gives "ZJ", which does not
        ' match; a further Ctrl+Z makes "ZJZ", which the length check clears. The sequence
        ' therefore only works when it starts from an empty buffer.
        If KeyName = "JZ" Then
            ' A shown node is removed. A hidden one is labelled for the current language, appended
            ' as the last root node and selected.
            If TreeView1.Nodes.Contains(AdjustNode) Then
                AdjustNode.Remove()
            Else
                If Language = _Language.简体中文 Then
                    AdjustNode.Text = "数据校准"
                Else
                    AdjustNode.Text = "Module Adjust"
                End If
                TreeView1.Nodes.Add(AdjustNode)
                TreeView1.SelectedNode = AdjustNode
            End If
            KeyName = ""
        End If
        If KeyName.Length > 2 Then KeyName = ""
    End Sub

    ''' <summary>
    ''' Uses Frm_BACM_Watch as fr and shows it as a maximized MDI child without a control box. The
    ''' title comes from TreeView1.SelectedNode, so a node must be selected before this call. The
    ''' model handlers select 模块监控 first, which gives a title such as "Module Monitoring" in
    ''' English.
    ''' </summary>
    Public Sub Form_Init()
        fr = Frm_BACM_Watch
        fr.AutoScroll = True
        fr.AutoSize = True
        fr.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        fr.MdiParent = Me
        fr.ControlBox = False
        fr.WindowState = FormWindowState.Maximized
        fr.BackColor = Color.White
        fr.Text = TreeView1.SelectedNode.Text
        fr.Show()
    End Sub

    ''' <summary>
    ''' Clears the check marks, then checks the items for selModName. Some variant names fold onto a
    ''' base model, so "BACM2420_SXX" sets ModName to "BACM2420". For BACM1210, BAC06S, BAC150CAN
    ''' and the PDC models, ModName is left unchanged. An unknown name only clears the marks. With
    ''' ifClick set, the model's Click handler runs as if the user had chosen the item.
    ''' </summary>
    Public Sub FreshMenuSelect(ByVal selModName As String, Optional ByVal ifClick As Boolean = False)
        ' All three menu trees are cleared because each model appears in more than one of them;
        ' otherwise the previous model would stay checked beside the new one.
        ClearFlgMenu(NewToolStripMenuItem)
        ClearFlgMenu(NewToolStripButton)
        ClearFlgMenu(ModToolStripMenuItem)
        With Me
            Select Case selModName
                Case "BACM2406", "BACM2406-S01"
                    ModName = "BACM2406"
                    .BACM2406ToolStripMenuItem.Checked = True
                    .BACM2406ToolStripMenuItem2.Checked = True
                    .BACM2406ToolStripMenuItem1.Checked = True
                    ' For BACM2406, the Click handler below asks for confirmation and then calls
                    ' this method again without ifClick, so the call does not loop.
                    If ifClick Then .BACM2406ToolStripMenuItem.PerformClick()
                Case "BACM1206", "BACM1206-S01"
                    ModName = "BACM1206"
                    .BACM1206ToolStripMenuItem.Checked = True
                    .BACM1206ToolStripMenuItem2.Checked = True
                    .BACM1206ToolStripMenuItem1.Checked = True
                    If ifClick Then .BACM1206ToolStripMenuItem.PerformClick()
                Case "BACM1210", "BACM1210_SXX"
                    .BACM1210ToolStripMenuItem.Checked = True
                    .BACM1210ToolStripMenuItem2.Checked = True
                    .BACM1210ToolStripMenuItem1.Checked = True
                    If ifClick Then .BACM1210ToolStripMenuItem.PerformClick()
                Case "BACM2410", "BACM2410_SXX"
                    ModName = "BACM2410"
                    .BACM2410ToolStripMenuItem.Checked = True
                    .BACM2410ToolStripMenuItem2.Checked = True
                    .BACM2410ToolStripMenuItem1.Checked = True
                    If ifClick Then .BACM2410ToolStripMenuItem.PerformClick()
                Case "BACM2440"
                    ModName = "BACM2440"
                    .BACM2440ToolStripMenuItem.Checked = True
                    .BACM2440ToolStripMenuItem2.Checked = True
                    .BACM2440ToolStripMenuItem1.Checked = True
                    If ifClick Then .BACM2440ToolStripMenuItem.PerformClick()
                Case "BACM2420", "BACM2420_SXX"
                    ModName = "BACM2420"
                    .BACM2420ToolStripMenuItem.Checked = True
                    .BACM2420ToolStripMenuItem2.Checked = True
                    .BACM2420ToolStripMenuItem1.Checked = True
                    If ifClick Then .BACM2420ToolStripMenuItem.PerformClick()
                Case "BACM2420A"
                    ModName = "BACM2420A"
                    .BACM2420AToolStripMenuItem.Checked = True
                    .BACM2420AToolStripMenuItem2.Checked = True
                    .BACM2420AToolStripMenuItem1.Checked = True
                    If ifClick Then .BACM2420AToolStripMenuItem.PerformClick()
                Case "BACM2420AP"
                    ModName = "BACM2420AP"
                    .BACM2420APToolStripMenuItem.Checked = True
                    .BACM2420APToolStripMenuItem2.Checked = True
                    .BACM2420APToolStripMenuItem1.Checked = True
                    If ifClick Then .BACM2420APToolStripMenuItem.PerformClick()
                Case "BAC06S"
                    .BAC06SToolStripMenuItem.Checked = True
                    .BAC06SToolStripMenuItem1.Checked = True
                    .BAC06SToolStripMenuItem2.Checked = True
                    If ifClick Then .BAC06SToolStripMenuItem.PerformClick()
                Case "BAC150CAN"
                    .BAC150CANToolStripMenuItem.Checked = True
                    .BAC150CANToolStripMenuItem1.Checked = True
                    .BAC150CANToolStripMenuItem2.Checked = True
                    If ifClick Then .BAC150CANToolStripMenuItem.PerformClick()
                Case "PDC2420"
                    .PDC2420ToolStripMenuItem.Checked = True
                    .PDC2420ToolStripMenuItem1.Checked = True
                    If ifClick Then .PDC2420ToolStripMenuItem.PerformClick()
                Case "PDC2420A"
                    .PDC2420AToolStripMenuItem.Checked = True
                    .PDC2420AToolStripMenuItem1.Checked = True
                    If ifClick Then .PDC2420AToolStripMenuItem.PerformClick()
            End Select
        End With
        ' Every model switch (New, Read, Open) passes here: the role label belongs to BACM2440 only.
        ToolStripStatusLabel1.Visible = (ModName = "BACM2440")
    End Sub

    ''' <summary>
    ''' Walks a menu tree recursively and unchecks each ToolStripMenuItem. Because the parameter is
    ''' Object, its members are reached by late binding, so any item with a DropDownItems collection
    ''' can be passed. A root that is not a ToolStripMenuItem keeps its own Checked state, and only
    ''' its children are visited.
    ''' </summary>
    Private Sub ClearFlgMenu(ByVal TSMenu As Object)
        If TypeOf (TSMenu) Is ToolStripMenuItem Then
            TSMenu.Checked = False
        End If
        For Each TSMenuItem As ToolStripMenuItem In TSMenu.DropDownItems
            ClearFlgMenu(TSMenuItem)
        Next
    End Sub

    ''' <summary>
    ''' Acts only while the BACM1206 or BACM2406 top-level item is disabled. It resets the
    ''' configuration and the view. Then, in all three menus, whichever of the two models is checked
    ''' becomes enabled and checked, and the other becomes disabled and unchecked.
    ''' </summary>
    Private Sub BACM1206ToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BACM1206ToolStripMenuItem.CheckedChanged
        If BACM1206ToolStripMenuItem.Enabled = False Or BACM2406ToolStripMenuItem.Enabled = False Then
            Initvalue.IndataConfig_Init()
            InitConfig.CopyTo(IndataConfig, 0)
            ' Here the title comes from _InitValue(0), not from ModName as in the Click handlers.
            Text = _InitValue(0)
            Label2.Text = ModName
            ConfigToolStripTextBox.Text = ""
            ConfigToolStripTextBox.Visible = False
            ConfigToolStripLabel.Visible = False
            ChangeLanguage()
            TreeView1.Nodes(0).Expand()
            TreeView1.SelectedNode = TreeView1.Nodes.Item("模块监控")
            Set_fr_From()
            If BACM1206ToolStripMenuItem.Checked Then
                BACM1206ToolStripMenuItem.Enabled = True
                BACM2406ToolStripMenuItem.Enabled = False
                BACM1206ToolStripMenuItem2.Enabled = True
                BACM2406ToolStripMenuItem2.Enabled = False
                BACM1206ToolStripMenuItem1.Enabled = True
                BACM2406ToolStripMenuItem1.Enabled = False

                BACM2406ToolStripMenuItem.Checked = False
                BACM2406ToolStripMenuItem2.Checked = False
                BACM2406ToolStripMenuItem1.Checked = False

                ' Each branch sets BACM1206ToolStripMenuItem.Checked to the value it already has.
                ' CheckedChanged is raised only when the value changes, so these assignments do
                ' not re-enter this handler.
                BACM1206ToolStripMenuItem.Checked = True
                BACM1206ToolStripMenuItem2.Checked = True
                BACM1206ToolStripMenuItem1.Checked = True
            ElseIf Not BACM1206ToolStripMenuItem.Checked Then
                BACM1206ToolStripMenuItem.Enabled = False
                BACM2406ToolStripMenuItem.Enabled = True
                BACM1206ToolStripMenuItem2.Enabled = False
                BACM2406ToolStripMenuItem2.Enabled = True
                BACM1206ToolStripMenuItem1.Enabled = False
                BACM2406ToolStripMenuItem1.Enabled = True

                BACM2406ToolStripMenuItem.Checked = True
                BACM2406ToolStripMenuItem2.Checked = True
                BACM2406ToolStripMenuItem1.Checked = True

                BACM1206ToolStripMenuItem.Checked = False
                BACM1206ToolStripMenuItem2.Checked = False
                BACM1206ToolStripMenuItem1.Checked = False
            Else
                BACM1206ToolStripMenuItem.Enabled = False
                BACM2406ToolStripMenuItem.Enabled = True
                BACM1206ToolStripMenuItem2.Enabled = False
                BACM2406ToolStripMenuItem2.Enabled = True
                BACM1206ToolStripMenuItem1.Enabled = False
                BACM2406ToolStripMenuItem1.Enabled = True

                BACM2406ToolStripMenuItem.Checked = True
                BACM2406ToolStripMenuItem2.Checked = True
                BACM2406ToolStripMenuItem1.Checked = True

                BACM1206ToolStripMenuItem.Checked = False
                BACM1206ToolStripMenuItem2.Checked = False
                BACM1206ToolStripMenuItem1.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the same model entry in all three menus. Once the warning is confirmed, the current
    ''' child form is closed and the screen is rebuilt for BACM2406; Cancel changes nothing.
    ''' </summary>
    Private Sub BACM2406ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
    BACM2406ToolStripMenuItem.Click, BACM2406ToolStripMenuItem1.Click, BACM2406ToolStripMenuItem2.Click
        If MsgBox(Info(info_Text.新建), _
                  MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, _
                  Info(info_Text.警告)) = vbOK Then
            fr.Close()
            ModName = "BACM2406"
            ' For example, the title is "BACM2406", then " V", then Application.ProductVersion.
            Text = ModName + " V" + Application.ProductVersion
            Label2.Text = ModName
            ' The config file box is emptied and hidden, so the new configuration is not shown as
            ' belonging to a previously opened file.
            ConfigToolStripTextBox.Text = ""
            ConfigToolStripTextBox.Visible = False
            ConfigToolStripLabel.Visible = False
            ' The order matters. ChangeLanguage rebuilds the tree, the monitoring node is
            ' selected, and only then does Form_Init open the new child form, which takes its
            ' title from that selected node.
            ChangeLanguage()
            TreeView1.Nodes(0).Expand()
            TreeView1.SelectedNode = TreeView1.Nodes.Item("模块监控")
            ReadWriteFlag = True
            Form_Init()
            Set_fr_From()
            ' ifClick is left False, so FreshMenuSelect only updates the check marks and does not
            ' click this item again.
            FreshMenuSelect(ModName)
            ' The default configuration is copied into IndataConfig from index 0 only after the
            ' new view is shown.
            Initvalue.IndataConfig_Init()
            InitConfig.CopyTo(IndataConfig, 0)
            ToolStripStatusLabel1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the BACM2406 handler, with ModName set to "BACM1206".
    ''' </summary>
    Private Sub BACM1206ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
    BACM1206ToolStripMenuItem.Click, BACM1206ToolStripMenuItem1.Click, BACM1206ToolStripMenuItem2.Click
        If MsgBox(Info(info_Text.新建), _
                  MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, _
                  Info(info_Text.警告)) = vbOK Then
            fr.Close()
            ModName = "BACM1206"
            Text = ModName + " V" + Application.ProductVersion
            Label2.Text = ModName
            ConfigToolStripTextBox.Text = ""
            ConfigToolStripTextBox.Visible = False
            ConfigToolStripLabel.Visible = False
            ChangeLanguage()
            TreeView1.Nodes(0).Expand()
            TreeView1.SelectedNode = TreeView1.Nodes.Item("模块监控")
            ReadWriteFlag = True
            Form_Init()
            Set_fr_From()
            FreshMenuSelect(ModName)
            Initvalue.IndataConfig_Init()
            InitConfig.CopyTo(IndataConfig, 0)
            ToolStripStatusLabel1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the BACM2406 sequence for BACM1210, except that the default configuration is
    ''' restored before the tree is rebuilt and the child form opened. ModName stays "BACM1210"
    ''' after FreshMenuSelect, because that method's BACM1210 case does not assign it.
    ''' </summary>
    Private Sub BACM1210ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
    BACM1210ToolStripMenuItem.Click, BACM1210ToolStripMenuItem1.Click, BACM1210ToolStripMenuItem2.Click
        If MsgBox(Info(info_Text.新建), _
                  MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, _
                  Info(info_Text.警告)) = vbOK Then
            fr.Close()
            ModName = "BACM1210"
            Text = ModName + " V" + Application.ProductVersion
            Label2.Text = ModName
            ConfigToolStripTextBox.Text = ""
            ConfigToolStripTextBox.Visible = False
            ConfigToolStripLabel.Visible = False
            Initvalue.IndataConfig_Init()
            InitConfig.CopyTo(IndataConfig, 0)
            ChangeLanguage()
            TreeView1.Nodes(0).Expand()
            TreeView1.SelectedNode = TreeView1.Nodes.Item("模块监控")
            ReadWriteFlag = True
            Form_Init()
            Set_fr_From()
            FreshMenuSelect(ModName)
            ToolStripStatusLabel1.Visible = False
        End If
    End Sub

End Class

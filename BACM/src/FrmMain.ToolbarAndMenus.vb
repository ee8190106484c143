'***************************************
'*
'*  功能：主界面中其余菜单与工具栏的事件
'*
'***************************************
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mono 下最大化的 MDI 子窗体若 AutoSize，会在首选大小与最大化之间不停重新布局（窗口不再绘制），
    ''' 或缩成首选大小。子窗体最大化时 AutoSize 本不起作用，所以激活时以及之后再设为 True 时都关掉
    ''' </summary>
    Private Sub FrmMain_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MdiChildActivate
        ' When no MDI child is active, for example after the last one has closed, there is nothing
        ' to adjust.
        If ActiveMdiChild Is Nothing Then Exit Sub
        ActiveMdiChild.AutoSize = False
        ' The handler is removed before it is added, so a child that is activated many times still
        ' has exactly one subscription. RemoveHandler on a handler that is not attached does
        ' nothing.
        RemoveHandler ActiveMdiChild.AutoSizeChanged, AddressOf MdiChild_AutoSizeChanged
        AddHandler ActiveMdiChild.AutoSizeChanged, AddressOf MdiChild_AutoSizeChanged
    End Sub

    Private Sub MdiChild_AutoSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Any later switch of the child to AutoSize True is undone at once. Setting it back to
        ' False raises AutoSizeChanged one more time, but the value no longer changes, so the
        ' events stop there.
        CType(sender, Form).AutoSize = False
    End Sub

    ''' <summary>
    ''' 新建配置：其余型号的菜单项（文件→新建、工具栏、选项→模块），菜单文字即型号。
    ''' BACM/BAC 型号与 BACM1206 的新建相同，PDC 型号与读取到该型号时相同，换成其控制器
    ''' </summary>
    Private Sub 新建ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
    BAC06SToolStripMenuItem.Click, BAC06SToolStripMenuItem1.Click, BAC06SToolStripMenuItem2.Click, _
    BAC150CANToolStripMenuItem.Click, BAC150CANToolStripMenuItem1.Click, BAC150CANToolStripMenuItem2.Click, _
    BACM2410ToolStripMenuItem.Click, BACM2410ToolStripMenuItem1.Click, BACM2410ToolStripMenuItem2.Click, _
    BACM2420ToolStripMenuItem.Click, BACM2420ToolStripMenuItem1.Click, BACM2420ToolStripMenuItem2.Click, _
    BACM2420AToolStripMenuItem.Click, BACM2420AToolStripMenuItem1.Click, BACM2420AToolStripMenuItem2.Click, _
    BACM2420APToolStripMenuItem.Click, BACM2420APToolStripMenuItem1.Click, BACM2420APToolStripMenuItem2.Click, _
    BACM2440ToolStripMenuItem.Click, BACM2440ToolStripMenuItem1.Click, BACM2440ToolStripMenuItem2.Click, _
    PDC2420ToolStripMenuItem.Click, PDC2420ToolStripMenuItem1.Click, PDC2420AToolStripMenuItem.Click, PDC2420AToolStripMenuItem1.Click
        ' Any answer other than OK leaves the current configuration untouched.
        If MsgBox(Info(info_Text.新建), _
                  MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, _
                  Info(info_Text.警告)) <> vbOK Then Exit Sub
        fr.Close()
        ' The model name is taken from the clicked item's text. The menu text must therefore match
        ' exactly the model strings compared here and in the parameter pages, such as "PDC2420" or
        ' "BAC150CAN".
        ModName = CType(sender, ToolStripMenuItem).Text
        ' For example, the title becomes "BAC06S V" followed by the application's product version.
        Text = ModName + " V" + Application.ProductVersion
        Label2.Text = ModName
        ConfigToolStripTextBox.Text = ""
        ConfigToolStripTextBox.Visible = False
        ConfigToolStripLabel.Visible = False
        ' The PDC models get a new controller object that loads its own tree into TreeView1. Every
        ' other model keeps the existing tree and resets IndataConfig to defaults.
        If ModName = "PDC2420" Or ModName = "PDC2420A" Then
            If ModName = "PDC2420" Then
                CurrentContr = New PDC2420.PDC2420("PDC2420")
            Else
                CurrentContr = New PDC2420A.PDC2420A("PDC2420A")
            End If
            CurrentContr.LoadTree(Me.TreeView1)
            ChangeLanguage()
            ReadWriteFlag = True
            Set_fr_From()
            FreshMenuSelect(ModName, False)
        Else
            ChangeLanguage()
            TreeView1.Nodes(0).Expand()
            ' The node is looked up by its key "模块监控", so the tree must contain a node with that
            ' key.
            TreeView1.SelectedNode = TreeView1.Nodes.Item("模块监控")
            ReadWriteFlag = True
            Form_Init()
            Set_fr_From()
            FreshMenuSelect(ModName)
            Initvalue.IndataConfig_Init()
            ' InitConfig is copied over IndataConfig from index 0, so the pages, which read
            ' IndataConfig, show the defaults. This needs IndataConfig to be at least as long as
            ' InitConfig.
            InitConfig.CopyTo(IndataConfig, 0)
        End If
    End Sub

    ''' <summary>
    ''' 第0项写入全部寄存器，第1项只写上次读取后修改过的
    ''' </summary>
    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' Any index other than 1, including -1 for no selection, turns PartialFlag off.
        PartialFlag = (ToolStripComboBox1.SelectedIndex = 1)
    End Sub

    ''' <summary>
    ''' 是否加密通讯：勾选所选的一项，并把 通信加密（1 加密，0 不加密）写入模块
    ''' </summary>
    Private Sub 加密ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 加密ToolStripMenuItem.Click, 不加密ToolStripMenuItem.Click
        加密ToolStripMenuItem.Checked = sender Is 加密ToolStripMenuItem
        不加密ToolStripMenuItem.Checked = Not 加密ToolStripMenuItem.Checked
        ' When rwCode is False, only the check marks change and nothing is sent to the module.
        If rwCode = False Then Exit Sub
        ' The value goes to PasswordAddr offset by the 通信加密 member: 1 when 加密 is checked,
        ' otherwise 0. If the write fails, a message is shown but the check marks keep the new
        ' choice.
        If ReadWriteData(ModAddr, 6, PasswordAddr + Password_Config.通信加密, IIf(加密ToolStripMenuItem.Checked, 1, 0), 1) = False Then
            MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
        End If
    End Sub
End Class

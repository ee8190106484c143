Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("模块设置")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电池设置")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("温度设置")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("输入口")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("模块配置", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("模块监控")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("模块校准")
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM12XXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM1210ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM1206ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM24XXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2406ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2410ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420APToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2440ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BAC06SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BAC150CANToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PDC2420ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PDC2420AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.PortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.是否加密通讯ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.加密ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.不加密ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM12XXToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM1210ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM1206ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM1206S01ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM24XXToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2406ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2406S01ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2410ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420AToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420APToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2440ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BAC06SToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BAC150CANToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.PermissionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LanguageMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.简体中文CHSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.英文EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripSplitButton
        Me.BACM12XXToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM1210ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM1206ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM24XXToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2406ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2410ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420AToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2420APToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BACM2440ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BAC06SToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BAC150CANToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PDC2420ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PDC2420AToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ReadToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.WriteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ModAddrToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.ModAddrToolStripComboBox = New System.Windows.Forms.ToolStripComboBox
        Me.PortToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.PortToolStripComboBox = New System.Windows.Forms.ToolStripComboBox
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.ConfigToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.ConfigToolStripTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.StateToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.PicConnToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.StateToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Warn1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Warn2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.TmrWork = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ConnectMenu, Me.OptionToolStripMenuItem, Me.LanguageMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(68, 20)
        Me.FileMenu.Text = "文件(&F)"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM12XXToolStripMenuItem, Me.BACM24XXToolStripMenuItem, Me.BAC06SToolStripMenuItem, Me.BAC150CANToolStripMenuItem1, Me.PDC2420ToolStripMenuItem, Me.PDC2420AToolStripMenuItem})
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NewToolStripMenuItem.Text = "新建配置(&N)"
        '
        'BACM12XXToolStripMenuItem
        '
        Me.BACM12XXToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM1210ToolStripMenuItem, Me.BACM1206ToolStripMenuItem})
        Me.BACM12XXToolStripMenuItem.Name = "BACM12XXToolStripMenuItem"
        Me.BACM12XXToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.BACM12XXToolStripMenuItem.Text = "BACM12XX"
        '
        'BACM1210ToolStripMenuItem
        '
        Me.BACM1210ToolStripMenuItem.Name = "BACM1210ToolStripMenuItem"
        Me.BACM1210ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.BACM1210ToolStripMenuItem.Text = "BACM1210"
        '
        'BACM1206ToolStripMenuItem
        '
        Me.BACM1206ToolStripMenuItem.Name = "BACM1206ToolStripMenuItem"
        Me.BACM1206ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.BACM1206ToolStripMenuItem.Text = "BACM1206"
        '
        'BACM24XXToolStripMenuItem
        '
        Me.BACM24XXToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM2406ToolStripMenuItem, Me.BACM2410ToolStripMenuItem, Me.BACM2420ToolStripMenuItem, Me.BACM2420AToolStripMenuItem, Me.BACM2420APToolStripMenuItem, Me.BACM2440ToolStripMenuItem})
        Me.BACM24XXToolStripMenuItem.Name = "BACM24XXToolStripMenuItem"
        Me.BACM24XXToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.BACM24XXToolStripMenuItem.Text = "BACM24XX"
        '
        'BACM2406ToolStripMenuItem
        '
        Me.BACM2406ToolStripMenuItem.Name = "BACM2406ToolStripMenuItem"
        Me.BACM2406ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.BACM2406ToolStripMenuItem.Text = "BACM2406"
        '
        'BACM2410ToolStripMenuItem
        '
        Me.BACM2410ToolStripMenuItem.Name = "BACM2410ToolStripMenuItem"
        Me.BACM2410ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.BACM2410ToolStripMenuItem.Text = "BACM2410"
        '
        'BACM2420ToolStripMenuItem
        '
        Me.BACM2420ToolStripMenuItem.Name = "BACM2420ToolStripMenuItem"
        Me.BACM2420ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.BACM2420ToolStripMenuItem.Text = "BACM2420"
        '
        'BACM2420AToolStripMenuItem
        '
        Me.BACM2420AToolStripMenuItem.Name = "BACM2420AToolStripMenuItem"
        Me.BACM2420AToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.BACM2420AToolStripMenuItem.Text = "BACM2420A"
        '
        'BACM2420APToolStripMenuItem
        '
        Me.BACM2420APToolStripMenuItem.Name = "BACM2420APToolStripMenuItem"
        Me.BACM2420APToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.BACM2420APToolStripMenuItem.Text = "BACM2420AP"
        '
        'BACM2440ToolStripMenuItem
        '
        Me.BACM2440ToolStripMenuItem.Name = "BACM2440ToolStripMenuItem"
        Me.BACM2440ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.BACM2440ToolStripMenuItem.Text = "BACM2440"
        '
        'BAC06SToolStripMenuItem
        '
        Me.BAC06SToolStripMenuItem.Name = "BAC06SToolStripMenuItem"
        Me.BAC06SToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.BAC06SToolStripMenuItem.Text = "BAC06S"
        '
        'BAC150CANToolStripMenuItem1
        '
        Me.BAC150CANToolStripMenuItem1.Name = "BAC150CANToolStripMenuItem1"
        Me.BAC150CANToolStripMenuItem1.Size = New System.Drawing.Size(137, 22)
        Me.BAC150CANToolStripMenuItem1.Text = "BAC150CAN"
        '
        'PDC2420ToolStripMenuItem
        '
        Me.PDC2420ToolStripMenuItem.Name = "PDC2420ToolStripMenuItem"
        Me.PDC2420ToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.PDC2420ToolStripMenuItem.Text = "PDC2420"
        '
        'PDC2420AToolStripMenuItem
        '
        Me.PDC2420AToolStripMenuItem.Name = "PDC2420AToolStripMenuItem"
        Me.PDC2420AToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.PDC2420AToolStripMenuItem.Text = "PDC2420A"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.OpenToolStripMenuItem.Text = "打开配置(&O)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(197, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaveToolStripMenuItem.Text = "保存配置(&S)"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaveAsToolStripMenuItem.Text = "配置另存为(&A)"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PrintToolStripMenuItem.Text = "打印配置(&P)"
        Me.PrintToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(197, 6)
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "打印预览(&V)"
        Me.PrintPreviewToolStripMenuItem.Visible = False
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PrintSetupToolStripMenuItem.Text = "打印设置"
        Me.PrintSetupToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(197, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ExitToolStripMenuItem.Text = "退出(&X)"
        '
        'ConnectMenu
        '
        Me.ConnectMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PortToolStripMenuItem, Me.ToolStripSeparator6, Me.ReadToolStripMenuItem, Me.WriteToolStripMenuItem, Me.ToolStripSeparator7, Me.是否加密通讯ToolStripMenuItem})
        Me.ConnectMenu.Name = "ConnectMenu"
        Me.ConnectMenu.Size = New System.Drawing.Size(68, 20)
        Me.ConnectMenu.Text = "连接(&E)"
        '
        'PortToolStripMenuItem
        '
        Me.PortToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PortToolStripMenuItem.Name = "PortToolStripMenuItem"
        Me.PortToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.PortToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PortToolStripMenuItem.Text = "端口(&U)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(197, 6)
        '
        'ReadToolStripMenuItem
        '
        Me.ReadToolStripMenuItem.Enabled = False
        Me.ReadToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ReadToolStripMenuItem.Image = CType(resources.GetObject("ReadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReadToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.ReadToolStripMenuItem.Name = "ReadToolStripMenuItem"
        Me.ReadToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ReadToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ReadToolStripMenuItem.Text = "读取配置(&R)"
        '
        'WriteToolStripMenuItem
        '
        Me.WriteToolStripMenuItem.Enabled = False
        Me.WriteToolStripMenuItem.Image = CType(resources.GetObject("WriteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WriteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.WriteToolStripMenuItem.Name = "WriteToolStripMenuItem"
        Me.WriteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.WriteToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.WriteToolStripMenuItem.Text = "写入配置(&W)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(197, 6)
        '
        '是否加密通讯ToolStripMenuItem
        '
        Me.是否加密通讯ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.加密ToolStripMenuItem, Me.不加密ToolStripMenuItem})
        Me.是否加密通讯ToolStripMenuItem.Name = "是否加密通讯ToolStripMenuItem"
        Me.是否加密通讯ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.是否加密通讯ToolStripMenuItem.Text = "是否加密通讯"
        '
        '加密ToolStripMenuItem
        '
        Me.加密ToolStripMenuItem.Name = "加密ToolStripMenuItem"
        Me.加密ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.加密ToolStripMenuItem.Text = "加密"
        '
        '不加密ToolStripMenuItem
        '
        Me.不加密ToolStripMenuItem.Checked = True
        Me.不加密ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.不加密ToolStripMenuItem.Name = "不加密ToolStripMenuItem"
        Me.不加密ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.不加密ToolStripMenuItem.Text = "不加密"
        '
        'OptionToolStripMenuItem
        '
        Me.OptionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModToolStripMenuItem, Me.PermissionToolStripMenuItem})
        Me.OptionToolStripMenuItem.Name = "OptionToolStripMenuItem"
        Me.OptionToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.OptionToolStripMenuItem.Text = "选项(&O)"
        '
        'ModToolStripMenuItem
        '
        Me.ModToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM12XXToolStripMenuItem2, Me.BACM24XXToolStripMenuItem2, Me.BAC06SToolStripMenuItem2, Me.BAC150CANToolStripMenuItem2})
        Me.ModToolStripMenuItem.Image = CType(resources.GetObject("ModToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.ModToolStripMenuItem.Name = "ModToolStripMenuItem"
        Me.ModToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.ModToolStripMenuItem.Text = "模块(&M)"
        Me.ModToolStripMenuItem.Visible = False
        '
        'BACM12XXToolStripMenuItem2
        '
        Me.BACM12XXToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM1210ToolStripMenuItem2, Me.BACM1206ToolStripMenuItem2, Me.BACM1206S01ToolStripMenuItem2})
        Me.BACM12XXToolStripMenuItem2.Name = "BACM12XXToolStripMenuItem2"
        Me.BACM12XXToolStripMenuItem2.Size = New System.Drawing.Size(137, 22)
        Me.BACM12XXToolStripMenuItem2.Text = "BACM12XX"
        '
        'BACM1210ToolStripMenuItem2
        '
        Me.BACM1210ToolStripMenuItem2.Name = "BACM1210ToolStripMenuItem2"
        Me.BACM1210ToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM1210ToolStripMenuItem2.Text = "BACM1210"
        '
        'BACM1206ToolStripMenuItem2
        '
        Me.BACM1206ToolStripMenuItem2.Name = "BACM1206ToolStripMenuItem2"
        Me.BACM1206ToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM1206ToolStripMenuItem2.Text = "BACM1206"
        '
        'BACM1206S01ToolStripMenuItem2
        '
        Me.BACM1206S01ToolStripMenuItem2.Name = "BACM1206S01ToolStripMenuItem2"
        Me.BACM1206S01ToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM1206S01ToolStripMenuItem2.Text = "BACM1206-S01"
        '
        'BACM24XXToolStripMenuItem2
        '
        Me.BACM24XXToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM2406ToolStripMenuItem2, Me.BACM2406S01ToolStripMenuItem2, Me.BACM2410ToolStripMenuItem2, Me.BACM2420ToolStripMenuItem2, Me.BACM2420AToolStripMenuItem2, Me.BACM2420APToolStripMenuItem2, Me.BACM2440ToolStripMenuItem2})
        Me.BACM24XXToolStripMenuItem2.Name = "BACM24XXToolStripMenuItem2"
        Me.BACM24XXToolStripMenuItem2.Size = New System.Drawing.Size(137, 22)
        Me.BACM24XXToolStripMenuItem2.Text = "BACM24XX"
        '
        'BACM2406ToolStripMenuItem2
        '
        Me.BACM2406ToolStripMenuItem2.Name = "BACM2406ToolStripMenuItem2"
        Me.BACM2406ToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM2406ToolStripMenuItem2.Text = "BACM2406"
        '
        'BACM2406S01ToolStripMenuItem2
        '
        Me.BACM2406S01ToolStripMenuItem2.Name = "BACM2406S01ToolStripMenuItem2"
        Me.BACM2406S01ToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM2406S01ToolStripMenuItem2.Text = "BACM2406-S01"
        '
        'BACM2410ToolStripMenuItem2
        '
        Me.BACM2410ToolStripMenuItem2.Name = "BACM2410ToolStripMenuItem2"
        Me.BACM2410ToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM2410ToolStripMenuItem2.Text = "BACM2410"
        '
        'BACM2420ToolStripMenuItem2
        '
        Me.BACM2420ToolStripMenuItem2.Name = "BACM2420ToolStripMenuItem2"
        Me.BACM2420ToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM2420ToolStripMenuItem2.Text = "BACM2420"
        '
        'BACM2420AToolStripMenuItem2
        '
        Me.BACM2420AToolStripMenuItem2.Name = "BACM2420AToolStripMenuItem2"
        Me.BACM2420AToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM2420AToolStripMenuItem2.Text = "BACM2420A"
        '
        'BACM2420APToolStripMenuItem2
        '
        Me.BACM2420APToolStripMenuItem2.Name = "BACM2420APToolStripMenuItem2"
        Me.BACM2420APToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM2420APToolStripMenuItem2.Text = "BACM2420AP"
        '
        'BACM2440ToolStripMenuItem2
        '
        Me.BACM2440ToolStripMenuItem2.Name = "BACM2440ToolStripMenuItem2"
        Me.BACM2440ToolStripMenuItem2.Size = New System.Drawing.Size(158, 22)
        Me.BACM2440ToolStripMenuItem2.Text = "BACM2440"
        '
        'BAC06SToolStripMenuItem2
        '
        Me.BAC06SToolStripMenuItem2.Name = "BAC06SToolStripMenuItem2"
        Me.BAC06SToolStripMenuItem2.Size = New System.Drawing.Size(137, 22)
        Me.BAC06SToolStripMenuItem2.Text = "BAC06S"
        '
        'BAC150CANToolStripMenuItem2
        '
        Me.BAC150CANToolStripMenuItem2.Name = "BAC150CANToolStripMenuItem2"
        Me.BAC150CANToolStripMenuItem2.Size = New System.Drawing.Size(137, 22)
        Me.BAC150CANToolStripMenuItem2.Text = "BAC150CAN"
        '
        'PermissionToolStripMenuItem
        '
        Me.PermissionToolStripMenuItem.Name = "PermissionToolStripMenuItem"
        Me.PermissionToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.PermissionToolStripMenuItem.Text = "操作权限"
        '
        'LanguageMenu
        '
        Me.LanguageMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.简体中文CHSToolStripMenuItem, Me.英文EnglishToolStripMenuItem})
        Me.LanguageMenu.Name = "LanguageMenu"
        Me.LanguageMenu.Size = New System.Drawing.Size(96, 20)
        Me.LanguageMenu.Text = "Language(&L)"
        '
        '简体中文CHSToolStripMenuItem
        '
        Me.简体中文CHSToolStripMenuItem.Name = "简体中文CHSToolStripMenuItem"
        Me.简体中文CHSToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.简体中文CHSToolStripMenuItem.Text = "Simplified Chinese"
        '
        '英文EnglishToolStripMenuItem
        '
        Me.英文EnglishToolStripMenuItem.Name = "英文EnglishToolStripMenuItem"
        Me.英文EnglishToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.英文EnglishToolStripMenuItem.Text = "English"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IndexToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(68, 20)
        Me.HelpMenu.Text = "帮助(&H)"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.IndexToolStripMenuItem.Text = "目录"
        Me.IndexToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(148, 6)
        Me.ToolStripSeparator8.Visible = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.AboutToolStripMenuItem.Text = "关于(&A) ..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.ReadToolStripButton, Me.WriteToolStripButton, Me.ToolStripSeparator2, Me.ModAddrToolStripLabel, Me.ModAddrToolStripComboBox, Me.PortToolStripLabel, Me.PortToolStripComboBox, Me.RefreshToolStripButton, Me.ToolStripComboBox1, Me.ConfigToolStripLabel, Me.ConfigToolStripTextBox})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1016, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM12XXToolStripMenuItem1, Me.BACM24XXToolStripMenuItem1, Me.BAC06SToolStripMenuItem1, Me.BAC150CANToolStripMenuItem, Me.PDC2420ToolStripMenuItem1, Me.PDC2420AToolStripMenuItem1})
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(32, 22)
        Me.NewToolStripButton.Text = "新建"
        Me.NewToolStripButton.ToolTipText = "新建配置"
        '
        'BACM12XXToolStripMenuItem1
        '
        Me.BACM12XXToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM1210ToolStripMenuItem1, Me.BACM1206ToolStripMenuItem1})
        Me.BACM12XXToolStripMenuItem1.Name = "BACM12XXToolStripMenuItem1"
        Me.BACM12XXToolStripMenuItem1.Size = New System.Drawing.Size(137, 22)
        Me.BACM12XXToolStripMenuItem1.Text = "BACM12XX"
        '
        'BACM1210ToolStripMenuItem1
        '
        Me.BACM1210ToolStripMenuItem1.Name = "BACM1210ToolStripMenuItem1"
        Me.BACM1210ToolStripMenuItem1.Size = New System.Drawing.Size(130, 22)
        Me.BACM1210ToolStripMenuItem1.Text = "BACM1210"
        '
        'BACM1206ToolStripMenuItem1
        '
        Me.BACM1206ToolStripMenuItem1.Name = "BACM1206ToolStripMenuItem1"
        Me.BACM1206ToolStripMenuItem1.Size = New System.Drawing.Size(130, 22)
        Me.BACM1206ToolStripMenuItem1.Text = "BACM1206"
        '
        'BACM24XXToolStripMenuItem1
        '
        Me.BACM24XXToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BACM2406ToolStripMenuItem1, Me.BACM2410ToolStripMenuItem1, Me.BACM2420ToolStripMenuItem1, Me.BACM2420AToolStripMenuItem1, Me.BACM2420APToolStripMenuItem1, Me.BACM2440ToolStripMenuItem1})
        Me.BACM24XXToolStripMenuItem1.Name = "BACM24XXToolStripMenuItem1"
        Me.BACM24XXToolStripMenuItem1.Size = New System.Drawing.Size(137, 22)
        Me.BACM24XXToolStripMenuItem1.Text = "BACM24XX"
        '
        'BACM2406ToolStripMenuItem1
        '
        Me.BACM2406ToolStripMenuItem1.Name = "BACM2406ToolStripMenuItem1"
        Me.BACM2406ToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.BACM2406ToolStripMenuItem1.Text = "BACM2406"
        '
        'BACM2410ToolStripMenuItem1
        '
        Me.BACM2410ToolStripMenuItem1.Name = "BACM2410ToolStripMenuItem1"
        Me.BACM2410ToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.BACM2410ToolStripMenuItem1.Text = "BACM2410"
        '
        'BACM2420ToolStripMenuItem1
        '
        Me.BACM2420ToolStripMenuItem1.Name = "BACM2420ToolStripMenuItem1"
        Me.BACM2420ToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.BACM2420ToolStripMenuItem1.Text = "BACM2420"
        '
        'BACM2420AToolStripMenuItem1
        '
        Me.BACM2420AToolStripMenuItem1.Name = "BACM2420AToolStripMenuItem1"
        Me.BACM2420AToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.BACM2420AToolStripMenuItem1.Text = "BACM2420A"
        '
        'BACM2420APToolStripMenuItem1
        '
        Me.BACM2420APToolStripMenuItem1.Name = "BACM2420APToolStripMenuItem1"
        Me.BACM2420APToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.BACM2420APToolStripMenuItem1.Text = "BACM2420AP"
        '
        'BACM2440ToolStripMenuItem1
        '
        Me.BACM2440ToolStripMenuItem1.Name = "BACM2440ToolStripMenuItem1"
        Me.BACM2440ToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.BACM2440ToolStripMenuItem1.Text = "BACM2440"
        '
        'BAC06SToolStripMenuItem1
        '
        Me.BAC06SToolStripMenuItem1.Name = "BAC06SToolStripMenuItem1"
        Me.BAC06SToolStripMenuItem1.Size = New System.Drawing.Size(137, 22)
        Me.BAC06SToolStripMenuItem1.Text = "BAC06S"
        '
        'BAC150CANToolStripMenuItem
        '
        Me.BAC150CANToolStripMenuItem.Name = "BAC150CANToolStripMenuItem"
        Me.BAC150CANToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.BAC150CANToolStripMenuItem.Text = "BAC150CAN"
        '
        'PDC2420ToolStripMenuItem1
        '
        Me.PDC2420ToolStripMenuItem1.Name = "PDC2420ToolStripMenuItem1"
        Me.PDC2420ToolStripMenuItem1.Size = New System.Drawing.Size(137, 22)
        Me.PDC2420ToolStripMenuItem1.Text = "PDC2420"
        '
        'PDC2420AToolStripMenuItem1
        '
        Me.PDC2420AToolStripMenuItem1.Name = "PDC2420AToolStripMenuItem1"
        Me.PDC2420AToolStripMenuItem1.Size = New System.Drawing.Size(137, 22)
        Me.PDC2420AToolStripMenuItem1.Text = "PDC2420A"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "打开"
        Me.OpenToolStripButton.ToolTipText = "打开配置"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "保存"
        Me.SaveToolStripButton.ToolTipText = "保存配置"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ReadToolStripButton
        '
        Me.ReadToolStripButton.BackColor = System.Drawing.Color.Transparent
        Me.ReadToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ReadToolStripButton.Enabled = False
        Me.ReadToolStripButton.Image = CType(resources.GetObject("ReadToolStripButton.Image"), System.Drawing.Image)
        Me.ReadToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.ReadToolStripButton.Name = "ReadToolStripButton"
        Me.ReadToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ReadToolStripButton.Text = "读配置(&R)"
        Me.ReadToolStripButton.ToolTipText = "读配置"
        '
        'WriteToolStripButton
        '
        Me.WriteToolStripButton.BackColor = System.Drawing.Color.Transparent
        Me.WriteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.WriteToolStripButton.Enabled = False
        Me.WriteToolStripButton.Image = CType(resources.GetObject("WriteToolStripButton.Image"), System.Drawing.Image)
        Me.WriteToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.WriteToolStripButton.Name = "WriteToolStripButton"
        Me.WriteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.WriteToolStripButton.Text = "写配置(&W)"
        Me.WriteToolStripButton.ToolTipText = "写配置"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ModAddrToolStripLabel
        '
        Me.ModAddrToolStripLabel.BackColor = System.Drawing.Color.Transparent
        Me.ModAddrToolStripLabel.Name = "ModAddrToolStripLabel"
        Me.ModAddrToolStripLabel.Size = New System.Drawing.Size(70, 22)
        Me.ModAddrToolStripLabel.Text = "模块地址:"
        '
        'ModAddrToolStripComboBox
        '
        Me.ModAddrToolStripComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ModAddrToolStripComboBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ModAddrToolStripComboBox.ForeColor = System.Drawing.Color.Red
        Me.ModAddrToolStripComboBox.Name = "ModAddrToolStripComboBox"
        Me.ModAddrToolStripComboBox.Size = New System.Drawing.Size(75, 25)
        '
        'PortToolStripLabel
        '
        Me.PortToolStripLabel.Name = "PortToolStripLabel"
        Me.PortToolStripLabel.Size = New System.Drawing.Size(42, 22)
        Me.PortToolStripLabel.Text = "端口:"
        '
        'PortToolStripComboBox
        '
        Me.PortToolStripComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortToolStripComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.PortToolStripComboBox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PortToolStripComboBox.Name = "PortToolStripComboBox"
        Me.PortToolStripComboBox.Size = New System.Drawing.Size(75, 25)
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshToolStripButton.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(67, 22)
        Me.RefreshToolStripButton.Text = "刷新端口"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(100, 25)
        '
        'ConfigToolStripLabel
        '
        Me.ConfigToolStripLabel.Name = "ConfigToolStripLabel"
        Me.ConfigToolStripLabel.Size = New System.Drawing.Size(70, 22)
        Me.ConfigToolStripLabel.Text = "配置文件:"
        Me.ConfigToolStripLabel.Visible = False
        '
        'ConfigToolStripTextBox
        '
        Me.ConfigToolStripTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.ConfigToolStripTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConfigToolStripTextBox.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.ConfigToolStripTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ConfigToolStripTextBox.Name = "ConfigToolStripTextBox"
        Me.ConfigToolStripTextBox.ReadOnly = True
        Me.ConfigToolStripTextBox.Size = New System.Drawing.Size(310, 25)
        Me.ConfigToolStripTextBox.Visible = False
        '
        'StatusStrip
        '
        Me.StatusStrip.AutoSize = False
        Me.StatusStrip.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StateToolStripStatusLabel, Me.PicConnToolStripStatusLabel, Me.StateToolStripProgressBar, Me.ToolStripStatusLabel2, Me.Warn1, Me.ToolStripStatusLabel4, Me.Warn2, Me.ToolStripStatusLabel1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 708)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1016, 26)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'StateToolStripStatusLabel
        '
        Me.StateToolStripStatusLabel.Margin = New System.Windows.Forms.Padding(6, 3, 0, 2)
        Me.StateToolStripStatusLabel.Name = "StateToolStripStatusLabel"
        Me.StateToolStripStatusLabel.Size = New System.Drawing.Size(56, 21)
        Me.StateToolStripStatusLabel.Text = "通信状态"
        '
        'PicConnToolStripStatusLabel
        '
        Me.PicConnToolStripStatusLabel.AutoSize = False
        Me.PicConnToolStripStatusLabel.Image = My.Resources.Resources.通信故障
        Me.PicConnToolStripStatusLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PicConnToolStripStatusLabel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PicConnToolStripStatusLabel.Name = "PicConnToolStripStatusLabel"
        Me.PicConnToolStripStatusLabel.Size = New System.Drawing.Size(260, 21)
        Me.PicConnToolStripStatusLabel.Text = "已连接"
        '
        'StateToolStripProgressBar
        '
        Me.StateToolStripProgressBar.Name = "StateToolStripProgressBar"
        Me.StateToolStripProgressBar.Size = New System.Drawing.Size(160, 20)
        Me.StateToolStripProgressBar.Visible = False
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(90, 21)
        '
        'Warn1
        '
        Me.Warn1.ActiveLinkColor = System.Drawing.Color.WhiteSmoke
        Me.Warn1.BackColor = System.Drawing.Color.Red
        Me.Warn1.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold)
        Me.Warn1.ForeColor = System.Drawing.Color.White
        Me.Warn1.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Warn1.Name = "Warn1"
        Me.Warn1.Size = New System.Drawing.Size(96, 21)
        Me.Warn1.Text = "  严 重 故 障  "
        Me.Warn1.Visible = False
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(12, 21)
        Me.ToolStripStatusLabel4.Text = " "
        '
        'Warn2
        '
        Me.Warn2.BackColor = System.Drawing.Color.Yellow
        Me.Warn2.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Warn2.ForeColor = System.Drawing.Color.Black
        Me.Warn2.Name = "Warn2"
        Me.Warn2.Size = New System.Drawing.Size(88, 21)
        Me.Warn2.Text = " 一 般 告 警 "
        Me.Warn2.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(80, 21)
        Me.ToolStripStatusLabel1.Text = "当前权限为："
        Me.ToolStripStatusLabel1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel1.Controls.Add(Me.TreeView1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(185, 659)
        Me.Panel1.TabIndex = 15
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TreeView1.Indent = 30
        Me.TreeView1.ItemHeight = 21
        Me.TreeView1.Location = New System.Drawing.Point(0, 32)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "模块设置"
        TreeNode1.Text = "模块设置"
        TreeNode2.Name = "电池设置"
        TreeNode2.Text = "电池设置"
        TreeNode3.Name = "温度设置"
        TreeNode3.Text = "温度设置"
        TreeNode4.Name = "输入口"
        TreeNode4.Text = "输入口"
        TreeNode5.Name = "模块配置"
        TreeNode5.Text = "模块配置"
        TreeNode6.Name = "模块监控"
        TreeNode6.Text = "模块监控"
        TreeNode7.Name = "模块校准"
        TreeNode7.Text = "模块校准"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7})
        Me.TreeView1.Size = New System.Drawing.Size(185, 627)
        Me.TreeView1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 32)
        Me.Panel2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 32)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "BACM"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(185, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(831, 32)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Splitter1.Location = New System.Drawing.Point(185, 81)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(10, 627)
        Me.Splitter1.TabIndex = 17
        Me.Splitter1.TabStop = False
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.AutoSize = True
        Me.BtnCancel.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(496, 708)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(49, 24)
        Me.BtnCancel.TabIndex = 19
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.Visible = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmMain"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

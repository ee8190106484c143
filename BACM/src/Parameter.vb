''' <summary>
''' Holds every user message and page option list, each as a Chinese table and an English table that
''' share indexes. Messages are picked by an info_Text member, so each array must hold one string
''' per member before 总数, in the same order. Option lists are indexed by the value stored in the
''' configuration. Their position therefore carries the meaning, and the order must not change.
''' Adding a message means adding an enum member before 总数 and a string at the same position in both
''' arrays.
''' </summary>
Module Parameter

    ''' <summary>
    ''' 成员的顺序与 info_Text_C、info_Text_E 相同
    ''' </summary>
    Public Enum info_Text
        文件类型错误
        提示
        打开文件时出错
        退出
        警告
        新建
        请选择正确的控制器型号
        文件保存成功
        文件保存失败
        保存
        确认将配置写入模块_非专业人员请勿操作
        通信已连接是否读取配置
        未连接
        已连接
        读取配置完成
        读取数据失败
        写入数据失败
        模块配置写入完成
        此次操作将会使用广播地址0
        密码错误或无权操作
        密码须为六位数字
        总数
    End Enum

    ''' <summary>
    ''' There are 21 entries, one for each info_Text member from 文件类型错误 to 密码须为六位数字, so 总数 equals
    ''' the array length.
    ''' </summary>
    Public info_Text_C() As String = {"文件类型错误!", "提示", "打开文件时出错!", "是否要退出?", "警告", "新建配置将覆盖当前配置，是否继续?",
        "请选择正确的控制器型号!", "文件保存成功!", "文件保存失败!", "保存", "确认将配置写入模块? 非专业人员请勿操作!", "通信已连接，是否读取配置?",
        "未连接", "已连接", "读取配置完成!", "读取数据失败!", "写入数据失败!", "模块配置写入完成!",
        "此次操作将会使用广播地址0,你确信这样做吗?", "密码错误或无权操作!", "密码须为六位数字!"}
    ''' <summary>
    ''' This must match info_Text_C entry for entry, because both are read with the same index.
    ''' </summary>
    Public info_Text_E() As String = {"Wrong file type!", "Info", "Error opening file!", "Exit?", "Warn", "A new config replaces the current one. Continue?",
        "Please select the correct controller model!", "File saved!", "File save failed!", "Save", "Write the config into the module? Not for non-professionals!", "Connected. Read the config?",
        "Disconnected", "Connected", "Reads completely!", "Read data fail!", "Download data fail!", "Writes completely!",
        "This operation will use broadcast address0. Are you sure to do like this?", "Incorrect password or you do not have permission to operate!", "The password must be six digits!"}

    ''' <summary>
    ''' ToolStripComboBox1：第0项写入全部寄存器，第1项只写上次读取后修改过的
    ''' </summary>
    Public Partial_C() As String = {"全部写入", "部分写入"}
    ''' <summary>
    ''' The index chosen in the combo box is the meaning, so the two tables must keep this order.
    ''' </summary>
    Public Partial_E() As String = {"Write All", "Write Changed"}

    '页面的选项表，存储值为选项的序号
    Public 使能_C() As String = {"禁止", "使能"}
    ''' <summary>
    ''' A stored 0 shows as disabled and a stored 1 as enabled.
    ''' </summary>
    Public 使能_E() As String = {"Disable", "Enable"}
    ''' <summary>
    ''' The order matches Common.BaudRates, so a stored index 1 means 19200.
    ''' </summary>
    Public 通信波特率_C() As String = {"9600", "19200", "38400"}
    Public 电池选择_C() As String = {"12V", "24V", "自适应"}
    Public 电池选择_E() As String = {"12V", "24V", "Self-adaption"}
    ''' <summary>
    ''' Index 0 shows "3" and index 1 shows "2", so the stored value is an option number, not the
    ''' stage count.
    ''' </summary>
    Public 充电段数_C() As String = {"3", "2"}
    Public 充电段数_E() As String = {"3", "2"}
    Public 电池种类_C() As String = {"自定义", "铅酸电池", "锂电池", "钙-钙电池", "电源", "镍镉电池"}
    Public 电池种类_E() As String = {"Custom", "Lead Acid Battery", "Lithium Battery", "Calcium-Calcium Battery", "Power", "Ni-Cd Battery"}
End Module

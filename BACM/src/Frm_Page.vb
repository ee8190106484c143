'***************************************
'*
'*  功能：参数页的基类：按枚举成员逐行显示和修改 IndataConfig 的槽
'*
'***************************************
Public Class Frm_Page
    Inherits Form

    ''' <summary>
    ''' 槽号 → 编辑行（数值为 EditConfig_，有选项表的为 ComboBox）
    ''' </summary>
    Protected Rows As New Dictionary(Of Integer, Control)
    ''' <summary>
    ''' Holds the y position of the next row; each added row advances it by 32 px.
    ''' </summary>
    Protected 下一行 As Integer = 10

    ''' <summary>
    ''' 页面数据所在的数组
    ''' </summary>
    Protected Overridable Function 数据() As UShort()
        ' Subclasses override this to point reading and writing at another array, as the
        ' calibration page does.
        Return IndataConfig
    End Function

    ''' <summary>
    ''' 各页在这里用 AddRows 加入自己的行
    ''' </summary>
    Protected Overridable Sub Build()
    End Sub

    ''' <summary>
    ''' 加入枚举 T 中值在 First..Last 的成员（跳过保留、备用、校验位、总数），槽号为成员值 + Offset
    ''' </summary>
    Protected Sub AddRows(ByVal T As Type, ByVal First As Integer, ByVal Last As Integer, Optional ByVal Offset As Integer = 0)
        For Each v As Integer In [Enum].GetValues(T)
            Dim n As String = [Enum].GetName(T, v)
            ' Members outside First..Last, and names that 跳过 rejects, are passed over.
            If v < First Or v > Last Or 跳过(n) Then Continue For
            ' A member with an option table becomes a drop-down list; any other member becomes a
            ' numeric row.
            Dim 表()() As String = 选项(n)
            If 表 Is Nothing Then
                Dim 比, 位, 大 As Integer, 单位 As String = ""
                比例(n, 比, 位, 大, 单位)
                ' The display limit is the stored maximum divided by the scale. For a voltage,
                ' Scale 100 gives a step of 0.01 and a limit of 65535 / 100 = 655.35 V, while 通信地址
                ' is capped at 254.
                Rows(v + Offset) = New EditConfig_ With {.Location = New Point(10, 下一行), .CName = 名称(n), .CNTScale = 比,
                    .CNumPoint = 位, .CNumIncrement = 1 / 比, .CUnit = 单位, .CTrackMax = 大, .CNumMax = 大 / 比}
            Else
                Controls.Add(New Label With {.Text = 名称(n), .Location = New Point(10, 下一行 + 8), .AutoSize = True})
                ' The label sits at x 10 and the combo box at x 350, offset slightly down to line
                ' up with the numeric rows.
                Rows(v + Offset) = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(350, 下一行 + 4), .Width = 150}
                AddComboItem(Rows(v + Offset), 表(0), 表(0), 表(1))
            End If
            Controls.Add(Rows(v + Offset))
            下一行 += 32
        Next
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Build must run before ReadValue so the rows exist. The base OnLoad runs last, so Load
        ' handlers already see filled rows.
        Build()
        ReadValue()
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' 重新启用时按 ReadValueFlag 决定方向：从数据重新显示，或把页面的修改写回数据
    ''' </summary>
    Private Sub Frm_Page_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.EnabledChanged
        ' Only re-enabling acts; disabling the page changes nothing.
        If Me.Enabled Then
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 再次显示时（FrmMain 打开配置后的“刷新表格”）从数据重新显示
    ''' </summary>
    Private Sub Frm_Page_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then ReadValue()
    End Sub

    Private Sub Frm_Page_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the page writes its edits back to 数据().
        WriteValue()
    End Sub

    ''' <summary>
    ''' 不在选项表中的值不选任何项
    ''' </summary>
    Protected Overridable Sub ReadValue()
        For Each kv As KeyValuePair(Of Integer, Control) In Rows
            If TypeOf kv.Value Is ComboBox Then
                Dim cb As ComboBox = kv.Value
                ' A stored value with no matching item shows no selection. For example, 5 with
                ' three items gives -1.
                cb.SelectedIndex = IIf(数据()(kv.Key) < cb.Items.Count, 数据()(kv.Key), -1)
            Else
                CType(kv.Value, EditConfig_).CValue = 数据()(kv.Key)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 没有选择的下拉框保留原值
    ''' </summary>
    Protected Sub WriteValue()
        For Each kv As KeyValuePair(Of Integer, Control) In Rows
            If TypeOf kv.Value Is ComboBox Then
                ' A drop-down with no selection (-1) leaves its slot unchanged.
                If CType(kv.Value, ComboBox).SelectedIndex >= 0 Then 数据()(kv.Key) = CType(kv.Value, ComboBox).SelectedIndex
            Else
                数据()(kv.Key) = CType(kv.Value, EditConfig_).CValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' 有选项表的成员：名称以“使能”结尾的为 禁止/使能
    ''' </summary>
    Private Shared Function 选项(ByVal n As String) As String()()
        ' This check runs before the Select, so every name ending in 使能 gets the 禁止/使能 lists.
        If n.EndsWith("使能") Then Return {使能_C, 使能_E}
        Select Case n
            ' The Chinese list is used for both languages, so baud rates show the same text either
            ' way.
            Case "通信波特率" : Return {通信波特率_C, 通信波特率_C}
            Case "电池选择" : Return {电池选择_C, 电池选择_E}
            Case "充电段数" : Return {充电段数_C, 充电段数_E}
            Case "电池种类" : Return {电池种类_C, 电池种类_E}
        End Select
        ' Nothing makes AddRows build a numeric row.
        Return Nothing
    End Function

    ''' <summary>
    ''' 数值行按名称取比例（存储值/显示值）、小数位、最大存储值和单位：电压 0.01V，电流 0.1A，温度 1°C
    ''' </summary>
    Private Shared Sub 比例(ByVal n As String, ByRef Scale As Integer, ByRef Point As Integer, ByRef Max As Integer, ByRef Unit As String)
        ' Defaults are scale 1, no decimals and no unit.
        Scale = 1 : Point = 0 : Max = IIf(n = "通信地址", 254, 65535)
        ' The first matching pattern wins. Names ending in 系数 or 校准 keep the defaults even when
        ' they contain 电压 or 电流.
        If n Like "*系数" Or n Like "*校准" Then
        ElseIf n Like "*延时" Or n Like "*时间" Then
            ' Only 均充时间 is in hours; every other delay or time is in seconds.
            Unit = IIf(n = "均充时间", "h", "s")
        ElseIf n Like "*补偿*" Then
            ' This test comes before the temperature test, so a name containing both 温度 and 补偿
            ' gets mV.
            Unit = "mV"
        ElseIf n Like "*温度*" Then
            Unit = "°C"
        ElseIf n Like "*电流*" Or n Like "*过流*值" Then
            ' Current is stored in tenths: a stored 125 shows as 12.5 A.
            Scale = 10 : Point = 1 : Unit = "A"
        ElseIf n Like "*电压*" Or n Like "*阈值" Or n Like "*返回值" Then
            ' Voltages, thresholds and return values are stored in hundredths: a stored 1350 shows
            ' as 13.50 V.
            Scale = 100 : Point = 2 : Unit = "V"
        End If
    End Sub
End Class

''' <summary>
''' 页面上的文字
''' </summary>
Module PageText
    ''' <summary>
    ''' 英文名称由下表逐词替换成员名得到（长词在前）；中文显示成员名
    ''' </summary>
    Private 词表() As String = Split("充电器=Charger,描述=Description,额定=Rated,报警指示灯=Alarm Lamp,报警灯=Alarm Lamp,可编程=Programmable," &
        "输入口=Input,输出口=Output,恒压恒流=CV/CC,均充=Boost,浮充=Float,充满停机=Full Stop,锂=Lithium,钙钙=Ca-Ca,电池=Battery,选择=Select," &
        "种类=Type,类型=Type,段数=Stages,涓流=Trickle,低压=Low-volt,欠压=Under-volt,过压=Over-volt,过流=Over-current,过高=High," &
        "电压=Voltage,电流=Current,充电=Charge,温度=Temperature,传感器=Sensor,补偿=Compensation,阻=Resistance,系数=Coefficient,归零=Zero," &
        "校准=Calibration,时间=Time,完成时=End,延时=Delay,使能=Enable,自动=Auto,触发=Trigger,最低=Min,高=High,低=Low,保护=Protect," &
        "检测=Detect,报警=Alarm,警告=Warning,阈值=Threshold,返回=Return,设置=Setting,通信=Comm,通讯=Comm,地址=Address,波特率=Baud Rate," &
        "控制=Control,自身标识符=Own ID,负载=Load,关断=Shutdown,动作=Action,恢复=Recovery,工作=Work,模式=Mode,空载=No-load,断开=Disconnect," &
        "时=When,闪烁=Flash,点亮=On,熄灭=Off,长亮=Steady,状态=State,手动=Manual,市电=Mains,失败=Fail,关机=Shutdown,无电源=No Power," &
        "公共=Common,端=,目标=Target,功率=Power,累计电能=Energy,当前=Present,输入=Input,输出=Output,值=Value", ",")

    Public Function 名称(ByVal n As String) As String
        ' Any language other than 英文 shows the member name unchanged.
        If Language <> _Language.英文 Then Return n
        For Each w As String In 词表
            Dim kv() As String = w.Split("="c)
            ' Replacements run in table order, and each one is padded with spaces. For example,
            ' 充电电流 becomes "充电 Current " and then " Charge  Current ".
            n = n.Replace(kv(0), " " & kv(1) & " ")
        Next
        ' Splitting on spaces with empty entries removed, then joining, collapses the padding.
        ' This also drops words mapped to an empty string, such as 端.
        Return String.Join(" ", n.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function

    Public Function 文字(ByVal C As String, ByVal E As String) As String
        ' Returns the English text E only when the language is 英文; otherwise returns the Chinese
        ' text C.
        Return IIf(Language = _Language.英文, E, C)
    End Function

    Public Function 跳过(ByVal n As String) As Boolean
        ' Hides reserved (保留), spare (备用), checksum and count members from every page.
        Return n Like "保留*" Or n Like "备用*" Or n = "校验位" Or n = "总数"
    End Function
End Module

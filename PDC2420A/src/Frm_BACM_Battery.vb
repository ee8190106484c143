''' <summary>
''' 电池设置：BigConfig_All 中的充电、涓流、欠压与过压报警、电池种类各项
''' </summary>
Public Class Frm_BACM_Battery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 每行: 槽位, 放大倍数, 最小值, 最大值, 单位, 繁体名称, 英文名称。简体名称即 Config_All 的名字。
    ''' 放大倍数 0 为使能(CheckBox)，-1 为列表(ComboBox)；其余为数值行，小数位数由倍数得出(100 = 两位)。
    ''' 电压按 x100 V (1410 = 14.10V)，电流按 x10 A (额定 200 = 20.0A)，延时按秒。
    ''' </summary>
    Private Shared ReadOnly 行表(,) As Object = {
        {Config_All.充电电流, 10, 0, 30, "A", "充電電流", "Charge Current"},
        {Config_All.电池选择, -1, 0, 0, "", "電池選擇", "Battery Select"},
        {Config_All.充电段数, -1, 0, 0, "", "充電段數", "Charge Stages"},
        {Config_All.均充电压, 100, 0, 32, "V", "均充電壓", "Boost Voltage"},
        {Config_All.浮充电压, 100, 0, 32, "V", "浮充電壓", "Float Voltage"},
        {Config_All.均充时间使能, 0, 0, 0, "", "均充時間使能", "Boost Time Enable"},
        {Config_All.均充时间, 1, 0, 99, "h", "均充時間", "Boost Time"},
        {Config_All.均充完成时电流使能, 0, 0, 0, "", "均充完成時電流使能", "Boost End Current Enable"},
        {Config_All.均充完成时电流, 10, 0, 30, "A", "均充完成時電流", "Boost End Current"},
        {Config_All.自动BOOST电压, 100, 0, 32, "V", "自動BOOST電壓", "Auto Boost Voltage"},
        {Config_All.自动BOOST电压延时, 1, 0, 3600, "s", "自動BOOST電壓延時", "Auto Boost Delay"},
        {Config_All.低压涓流充电使能, 0, 0, 0, "", "低壓涓流充電使能", "Trickle Charge Enable"},
        {Config_All.低压涓流充电电压, 100, 0, 32, "V", "低壓涓流充電電壓", "Trickle Charge Voltage"},
        {Config_All.低压涓流充电电流, 10, 0, 30, "A", "低壓涓流充電電流", "Trickle Charge Current"},
        {Config_All.欠压保护电压, 100, 0, 32, "V", "欠壓保護電壓", "Under Volt Protection"},
        {Config_All.电池欠压报警使能, 0, 0, 0, "", "電池欠壓報警使能", "Battery Under Volt Alarm Enable"},
        {Config_All.电池欠压报警阈值, 100, 0, 32, "V", "電池欠壓報警閾值", "Under Volt Alarm"},
        {Config_All.电池欠压报警延时, 1, 0, 3600, "s", "電池欠壓報警延時", "Under Volt Alarm Delay"},
        {Config_All.电池欠压报警返回阈值, 100, 0, 32, "V", "電池欠壓報警返回閾值", "Under Volt Return"},
        {Config_All.电池欠压报警返回延时, 1, 0, 3600, "s", "電池欠壓報警返回延時", "Under Volt Return Delay"},
        {Config_All.电池过压报警使能, 0, 0, 0, "", "電池過壓報警使能", "Battery Over Volt Alarm Enable"},
        {Config_All.电池过压报警阈值, 100, 0, 32, "V", "電池過壓報警閾值", "Over Volt Alarm"},
        {Config_All.电池过压报警延时, 1, 0, 3600, "s", "電池過壓報警延時", "Over Volt Alarm Delay"},
        {Config_All.电池过压报警返回阈值, 100, 0, 32, "V", "電池過壓報警返回閾值", "Over Volt Return"},
        {Config_All.电池过压报警返回延时, 1, 0, 3600, "s", "電池過壓報警返回延時", "Over Volt Return Delay"},
        {Config_All.电池种类, -1, 0, 0, "", "電池種類", "Battery Type"}}

    ''' <summary>
    ''' One entry per 行表 row, at the same index; GetUpperBound(0) is the last row index, so there
    ''' are 26 entries for 26 rows.
    ''' </summary>
    Private 控件(行表.GetUpperBound(0)) As Control
    ''' <summary>
    ''' Only list rows get a separate label; the other entries stay Nothing, and Linguister uses
    ''' that to decide where the row name goes.
    ''' </summary>
    Private 标签(行表.GetUpperBound(0)) As Label

    ''' <summary>
    ''' 每行高 30，自上而下排列
    ''' </summary>
    Public Sub New()
        For i As Integer = 0 To 行表.GetUpperBound(0)
            ' Row i sits at y = 10 + 30*i, so row 3 is at y 100.
            Dim 倍数 As Integer = 行表(i, 1), 位置 As New Point(20, 10 + 30 * i)
            Select Case 倍数
                Case 0
                    控件(i) = New CheckBox With {.AutoSize = True}
                ' A CheckBox shows its name in its own Text, so it needs no label.
                Case -1
                    标签(i) = New Label With {.AutoSize = True, .Location = 位置 + New Size(0, 8)}
                    ' The label sits 8 px lower so it lines up with the list text, and the
                    ' ComboBox is then moved 100 px right and 4 px down to sit beside it.
                    Me.Controls.Add(标签(i))
                    控件(i) = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 160}
                    位置 += New Size(100, 4)
                Case Else
                    ' The decimal places come from the scale's digit count: 100 gives 2, 10 gives
                    ' 1 and 1 gives 0.
                    Dim 小数 As Integer = Len(CStr(倍数)) - 1
                    ' Min and max are in display units and the track range is the same multiplied
                    ' by the scale, so a 0–32 V row with scale 100 gives 0–3200 raw and the range
                    ' text "(0.00-32.00)V".
                    Dim 最小 As Double = 行表(i, 2), 最大 As Double = 行表(i, 3)
                    控件(i) = New NorleNix.EditConfig_ With {.CNTScale = 倍数, .CNumPoint = 小数, .CNumIncrement = 1 / 倍数,
                        .CNumMin = 最小, .CNumMax = 最大, .CTrackMin = 最小 * 倍数, .CTrackMax = 最大 * 倍数, .CUnit = 行表(i, 4),
                        .CRange = "(" & 最小.ToString("F" & 小数) & "-" & 最大.ToString("F" & 小数) & ")" & 行表(i, 4),
                        .CViewStyle = NorleNix.EditConfig_.CVType.CValue}
            End Select
            控件(i).Location = 位置
            Me.Controls.Add(控件(i))
        Next
    End Sub

    ''' <summary>
    ''' Work happens only when the form becomes enabled again; the caller sets ReadValueFlag before
    ''' the toggle to choose between loading the controls and storing them.
    ''' </summary>
    Private Sub Frm_BACM_Battery_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing always stores the control values into BigConfig_All, so edits are kept after the
    ''' screen changes.
    ''' </summary>
    Private Sub Frm_BACM_Battery_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WriteValue()
    End Sub

    Private Sub Frm_BACM_Battery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' 列表须先填好，ReadValue 才能选中
        Linguister()
        ReadValue()
    End Sub

    ''' <summary>
    ''' 充电段数存的是段数本身(3 或 2)，其余两个列表存的是序号
    ''' </summary>
    Private Sub ReadValue()
        ' An exception, such as a stored list index beyond the items, stops the loop at that row
        ' and shows a message, and the later rows stay unloaded.
        Try
            For i As Integer = 0 To 行表.GetUpperBound(0)
                ' Checkboxes treat only 1 as checked; value rows receive the raw word in the row's
                ' scaled units, for example 1410 for 14.10 V.
                Dim 值 As UShort = BigConfig_All.ConfigList(行表(i, 0)).IndataValue
                Select Case 行表(i, 1)
                    Case 0
                        CType(控件(i), CheckBox).Checked = (值 = 1)
                    Case -1
                        ' For 充电段数 the stored number is looked up as text in 充电段数_C (3 selects the
                        ' item "3"), and a value not in the list gives -1, which clears the
                        ' selection; the other lists use the word directly as the index.
                        CType(控件(i), ComboBox).SelectedIndex = IIf(行表(i, 0) = Config_All.充电段数, Array.IndexOf(充电段数_C, CStr(值)), 值)
                    Case Else
                        CType(控件(i), NorleNix.EditConfig_).CValue = 值
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".ReadValue" & "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each row writes back only its own slot, so Config_All slots missing from 行表 are left
    ''' unchanged.
    ''' </summary>
    Private Sub WriteValue()
        Try
            For i As Integer = 0 To 行表.GetUpperBound(0)
                Dim 项 As Config = BigConfig_All.ConfigList(行表(i, 0))
                Select Case 行表(i, 1)
                    Case 0
                        项.IndataValue = IIf(CType(控件(i), CheckBox).Checked, 1, 0)
                    Case -1
                        ' 充电段数 is stored as Val of the shown text ("2" stores 2), and the other
                        ' lists store the selected index.
                        Dim 列表 As ComboBox = 控件(i)
                        ' 未选中时保留原值
                        If 列表.SelectedIndex >= 0 Then 项.IndataValue = IIf(行表(i, 0) = Config_All.充电段数, Val(列表.Text), 列表.SelectedIndex)
                    Case Else
                        项.IndataValue = CType(控件(i), NorleNix.EditConfig_).CValue
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".WriteValue" & "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 语言设置
    ''' </summary>
    Private Sub Linguister()
        For i As Integer = 0 To 行表.GetUpperBound(0)
            ' Each call reads index 0 of a one-element array: the simplified name is the
            ' Config_All member name itself, and the traditional and English names come from
            ' columns 5 and 6.
            Dim 名称 As String = GetLanString(0, {[Enum].GetName(GetType(Config_All), 行表(i, 0))}, {行表(i, 5)}, {行表(i, 6)})
            ' Only these three list rows get items, and the simplified list also serves
            ' traditional Chinese.
            Select Case 行表(i, 0)
                Case Config_All.电池选择
                    AddComboItem(控件(i), 电池选择_C, 电池选择_C, 电池选择_E)
                Case Config_All.充电段数
                    AddComboItem(控件(i), 充电段数_C, 充电段数_C, 充电段数_E)
                Case Config_All.电池种类
                    AddComboItem(控件(i), 电池种类_C, 电池种类_C, 电池种类_E)
            End Select
            ' The name goes to the separate label for lists, to the checkbox Text for switches and
            ' to CName for value rows.
            If 标签(i) IsNot Nothing Then
                标签(i).Text = 名称
            ElseIf 行表(i, 1) = 0 Then
                控件(i).Text = 名称
            Else
                CType(控件(i), NorleNix.EditConfig_).CName = 名称
            End If
        Next
    End Sub
End Class

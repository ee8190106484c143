'***************************************
'*
'*  功能：模块监控：定时显示 MonitorData（BAC150CAN 为 Monitor_BAC150CAN 块）
'*
'***************************************
Public Class Frm_BACM_Watch
    Inherits Form
    Private WithEvents Tmr As New Timer With {.Interval = 500}
    ''' <summary>
    ''' 成员值 → 显示数值的标签；累计电能的低位行显示32位值，高位不单独显示
    ''' </summary>
    Private 值 As New Dictionary(Of Integer, Label)
    ''' <summary>
    ''' T is the monitor enum chosen at Load; Tmr_Tick uses it to look up member names.
    ''' </summary>
    Private T As Type

    Private Sub Frm_BACM_Watch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        T = IIf(ModName = "BAC150CAN", GetType(Monitor_BAC150CAN), GetType(Monitor))
        ' Enum.GetValues returns the members in value order, so labels follow the register order.
        For Each v As Integer In [Enum].GetValues(T)
            Dim n As String = [Enum].GetName(T, v)
            ' Reserved names and 高位 members get no row. Their values are shown through the
            ' matching 低位 row.
            If 跳过(n) Or n Like "*高位" Then Continue For
            ' Rows alternate between two columns. For example, counts 0, 1, 2 and 3 give (10,10),
            ' (430,10), (10,36) and (430,36).
            Dim p As New Point(10 + (值.Count Mod 2) * 420, 10 + (值.Count \ 2) * 26)
            Controls.Add(New Label With {.Text = 名称(n.Replace("低位", "")), .Location = p, .AutoSize = True})
            值(v) = New Label With {.Location = p + New Size(250, 0), .AutoSize = True}
            Controls.Add(值(v))
        Next
        ' The values are filled in at once instead of staying blank for the first 500 ms.
        Tmr_Tick(Nothing, Nothing)
        Tmr.Start()
    End Sub

    Private Sub Frm_BACM_Watch_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Tmr.Dispose()
    End Sub

    ''' <summary>
    ''' 电压 0.01V，电流 0.1A；通讯中断时显示 "- - -"
    ''' </summary>
    Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
        For Each kv As KeyValuePair(Of Integer, Label) In 值
            Dim n As String = [Enum].GetName(T, kv.Key)
            Dim d As UShort = MonitorData(kv.Key)
            ' A communication error overrides every formatting rule below.
            If ComData_Err Or Com_Err Then
                kv.Value.Text = "- - -"
            ElseIf n Like "*电压" Then
                kv.Value.Text = GetMonitorValue(d, 2) & " V"
            ElseIf n Like "*电流" Then
                kv.Value.Text = GetMonitorValue(d, 1) & " A"
            ElseIf n = "电池温度" Then
                kv.Value.Text = GetTempValue(d)
            ElseIf n Like "*功率" Then
                kv.Value.Text = GetMonitorValue(d) & " W"
            ElseIf n Like "*低位" Then
                ' The high word is read at Key + 1, so each 高位 member must directly follow its 低位
                ' member.
                kv.Value.Text = CU16toInt32(MonitorData(kv.Key + 1), d)
            Else
                kv.Value.Text = GetMonitorValue(d)
            End If
        Next
    End Sub
End Class

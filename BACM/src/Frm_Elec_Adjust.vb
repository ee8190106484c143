'***************************************
'*
'*  功能：累计电能校准（BAC06S）：输入、输出、负载累计电能（Monitor 的低位/高位）按32位显示，修改后写回
'*
'***************************************
Public Class Frm_Elec_Adjust
    Inherits Form
    Private WithEvents BtnWrite As New Button
    Private 值(2) As NumericUpDown

    ''' <summary>
    ''' 显示打开页面时的监控数据
    ''' </summary>
    Private Sub Frm_Elec_Adjust_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        For i As Integer = 0 To 2
            ' The three 低位 members are two apart: i = 0, 1 and 2 give offsets 0, 2 and 4 from
            ' 输入累计电能低位.
            Dim n As String = [Enum].GetName(GetType(Monitor), Monitor.输入累计电能低位 + 2 * i)
            Controls.Add(New Label With {.Text = 名称(n.Replace("低位", "")), .Location = New Point(10, 14 + 32 * i), .AutoSize = True})
            值(i) = New NumericUpDown With {.Maximum = UInteger.MaxValue, .Location = New Point(250, 10 + 32 * i), .Width = 120,
                .Value = MonitorData(Monitor.输入累计电能高位 + 2 * i) * 65536L + MonitorData(Monitor.输入累计电能低位 + 2 * i)}
            ' The value is high * 65536 + low. For example, high 1 and low 5 give 65541. The
            ' Maximum of UInteger.MaxValue matches this 32-bit range.
            Controls.Add(值(i))
        Next
        BtnWrite.Text = 文字("写入", "Write")
        BtnWrite.Location = New Point(250, 106)
        Controls.Add(BtnWrite)
    End Sub

    ''' <summary>
    ''' 三对 {低位, 高位} 从输入累计电能低位的寄存器起依次写入
    ''' </summary>
    Private Sub BtnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnWrite.Click
        ' The buffer holds six registers: low and high words for each of the three values.
        JZDataBuf = New Long(5) {}
        For i As Integer = 0 To 2
            ' For example, 65541 splits into a low word of 5 (Mod) and a high word of 1 (integer
            ' division).
            JZDataBuf(2 * i) = 值(i).Value Mod 65536
            JZDataBuf(2 * i + 1) = 值(i).Value \ 65536
        Next
        ' The write starts at 输入累计电能低位 in the Monitor block, so the pairs land in low, high order,
        ' one after another.
        ComCmd.WriteJZData = Addr_Monitor + Monitor.输入累计电能低位
    End Sub
End Class

''' <summary>
''' 模块监控：RealTimeData 按 Monitor 的各项读数与 BigConfig_ModelInfo 的版本，定时刷新
''' </summary>
Public Class Frm_GensState
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row i shows RealTimeData at 项目(i), and the name arrays follow the same order, with the four
    ''' version rows after the last item.
    ''' </summary>
    Private Shared ReadOnly 项目() As Monitor = {Monitor.充电电流, Monitor.输出电压, Monitor.电池温度, Monitor.充电状态, Monitor.充电失败,
        Monitor.电池温度高警告, Monitor.输出欠压警告, Monitor.输出过压警告, Monitor.电池类型}

    ''' <summary>
    ''' 项目的名称，其后四行为版本信息
    ''' </summary>
    Private Shared ReadOnly 名称_C() As String = {"充电电流", "输出电压", "电池温度", "充电状态", "充电失败", "电池温度高警告", "输出欠压警告", "输出过压警告", "电池类型", "软件版本", "软件发布日期", "硬件版本", "硬件发布日期"}
    Private Shared ReadOnly 名称_TW() As String = {"充電電流", "輸出電壓", "電池溫度", "充電狀態", "充電失敗", "電池溫度高警告", "輸出欠壓警告", "輸出過壓警告", "電池類型", "軟件版本", "軟件發布日期", "硬件版本", "硬件發布日期"}
    Private Shared ReadOnly 名称_E() As String = {"Charge Current", "Output Voltage", "Battery Temperature", "Charge State", "Charge Failure", "Battery Temp High", "Output Under Volt", "Output Over Volt", "Battery Type", "Software Version", "Software Issue Date", "Hardware Version", "Hardware Issue Date"}

    ''' <summary>
    ''' 报警位：0 正常，其余报警
    ''' </summary>
    Private Shared ReadOnly 报警_C() As String = {"正常", "报警"}
    Private Shared ReadOnly 报警_TW() As String = {"正常", "報警"}
    Private Shared ReadOnly 报警_E() As String = {"Normal", "Alarm"}

    ''' <summary>
    ''' There are 13 name and reading pairs, so rows 9 to 12 are the version rows filled from
    ''' BigConfig_ModelInfo.
    ''' </summary>
    Private 名称(名称_C.Length - 1) As Label
    Private 读数(名称_C.Length - 1) As Label
    Private WithEvents Timer1 As New Timer With {.Interval = 500}

    Public Sub New()
        ' With two columns, each name label and the reading added after it share one row.
        Dim 表 As New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True, .Location = New Point(20, 10)}
        For i As Integer = 0 To 名称_C.Length - 1
            名称(i) = New Label With {.AutoSize = True}
            读数(i) = New Label With {.AutoSize = True, .ForeColor = Color.Blue}
            表.Controls.Add(名称(i))
            表.Controls.Add(读数(i))
        Next
        Me.Controls.Add(表)
    End Sub

    Private Sub Frm_GensState_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To 名称_C.Length - 1
            名称(i).Text = GetLanString(i, 名称_C, 名称_TW, 名称_E)
        Next
        Timer1.Enabled = True
    End Sub

    Private Sub Frm_GensState_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' 写配置时停读监控数据；通讯断开时全部显示 "- - -"
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' This is recomputed on every tick, so monitor reading resumes as soon as WConfig clears.
        ComCmd.ReadMonitorData = Not ComCmd.WConfig
        ' On a disconnect every row, including the version rows, is blanked and no values are
        ' formatted.
        If ComData_Err Or Com_Err Then
            For Each 标签 As Label In 读数
                标签.Text = "- - -"
            Next
            Exit Sub
        End If
        For i As Integer = 0 To 项目.Length - 1
            ' RealTimeData is indexed by the Monitor member value.
            Dim 值 As UShort = RealTimeData(项目(i))
            Select Case 项目(i)
                Case Monitor.充电电流
                    读数(i).Text = GetMonitorValue(值, 1) & " A"
                Case Monitor.输出电压
                    读数(i).Text = GetMonitorValue(值, 2) & " V"
                Case Monitor.电池温度
                    读数(i).Text = GetTempValue(值)
                ' The state word indexes the list, and the simplified text also serves traditional
                ' Chinese.
                Case Monitor.充电状态
                    读数(i).Text = GetLanString(值, 充电状态_C, 充电状态_C, 充电状态_E)
                Case Monitor.电池类型
                    读数(i).Text = GetLanString(值, 电池种类_C, 电池种类_C, 电池种类_E)
                ' Every other item is an alarm flag: 0 shows normal, and any nonzero value, such
                ' as 4, shows alarm.
                Case Else
                    读数(i).Text = GetLanString(IIf(值 = 0, 0, 1), 报警_C, 报警_TW, 报警_E)
            End Select
        Next
        ' Dates are joined year-month-day with "-", from the ModValue of three separate ModelInfo
        ' words.
        With BigConfig_ModelInfo
            读数(项目.Length).Text = .ConfigList(Config_ModelInfo.软件版本).ModValue
            读数(项目.Length + 1).Text = .ConfigList(Config_ModelInfo.软件版本日期_年).ModValue & "-" & .ConfigList(Config_ModelInfo.软件版本日期_月).ModValue & "-" & .ConfigList(Config_ModelInfo.软件版本日期_日).ModValue
            读数(项目.Length + 2).Text = .ConfigList(Config_ModelInfo.硬件版本).ModValue
            读数(项目.Length + 3).Text = .ConfigList(Config_ModelInfo.硬件版本日期_年).ModValue & "-" & .ConfigList(Config_ModelInfo.硬件版本日期_月).ModValue & "-" & .ConfigList(Config_ModelInfo.硬件版本日期_日).ModValue
        End With
    End Sub
End Class

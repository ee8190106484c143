''' <summary>
''' 模块校准：显示从 CompanyJZAddr 读到 JZSJData 的系数，写入新填的系数
''' </summary>
Public Class Frm_Calibrate_VoltCurrent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row i of the table shows JZSJData and fills JZDataBuf at the CompanyJZ slot 系数(i).
    ''' </summary>
    Private Shared ReadOnly 系数() As CompanyJZ = {CompanyJZ.充电电流系数, CompanyJZ.输出电压系数, CompanyJZ.空载电流校准}
    ''' <summary>
    ''' 表头两项，其后为各系数名称
    ''' </summary>
    Private Shared ReadOnly 名称_C() As String = {"当前值", "新值", "充电电流系数", "输出电压系数", "空载电流校准", "写入"}
    Private Shared ReadOnly 名称_TW() As String = {"當前值", "新值", "充電電流係數", "輸出電壓係數", "空載電流校準", "寫入"}
    Private Shared ReadOnly 名称_E() As String = {"Current", "New", "Charge Current Factor", "Output Voltage Factor", "No-load Current", "Write"}

    ''' <summary>
    ''' Six entries that follow the 名称_C order: two headers, three factor names and then the write
    ''' button, so the Load loop can set every Text by index.
    ''' </summary>
    Private 名称(名称_C.Length - 1) As Control
    Private 读数(系数.Length - 1) As Label
    Private 新值(系数.Length - 1) As TextBox
    Private WithEvents Timer1 As New Timer With {.Interval = 500}
    Private WithEvents Button1 As New Button

    Public Sub New()
        ' Three columns fill row by row: an empty corner and the two headers first, then name,
        ' reading and new value for each factor, with the button in column 2 of the row after the
        ' last factor.
        Dim 表 As New TableLayoutPanel With {.ColumnCount = 3, .AutoSize = True, .Location = New Point(20, 10)}
        For i As Integer = 0 To 4
            名称(i) = New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
        Next
        表.Controls.Add(New Label)
        表.Controls.Add(名称(0))
        表.Controls.Add(名称(1))
        For i As Integer = 0 To 系数.Length - 1
            读数(i) = New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left, .ForeColor = Color.Blue}
            新值(i) = New TextBox
            表.Controls.Add(名称(i + 2))
            表.Controls.Add(读数(i))
            表.Controls.Add(新值(i))
        Next
        名称(5) = Button1
        表.Controls.Add(Button1, 2, 系数.Length + 1)
        Me.Controls.Add(表)
    End Sub

    Private Sub Frm_Calibrate_VoltCurrent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        For i As Integer = 0 To 名称_C.Length - 1
            名称(i).Text = GetLanString(i, 名称_C, 名称_TW, 名称_E)
        Next
        ' With ReadJZData set, each scanning pass of Main_BigCycle also reads the calibration
        ' block into JZSJData, and the timer shows it every 500 ms.
        ComCmd.ReadJZData = True
        Timer1.Enabled = True
    End Sub

    Private Sub Frm_Calibrate_VoltCurrent_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        ' Cleared on close so the scanning loop stops reading the calibration block.
        ComCmd.ReadJZData = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' If either error flag is set, every reading shows "- - -".
        For i As Integer = 0 To 系数.Length - 1
            读数(i).Text = IIf(ComData_Err Or Com_Err, "- - -", JZSJData(系数(i)))
        Next
    End Sub

    ''' <summary>
    ''' 未填写的系数和保留字为 65535，Main_BigCycle 写入时跳过
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReDim JZDataBuf(CompanyJZ.总数 - 1)
        For i As Integer = 0 To JZDataBuf.Length - 1
            JZDataBuf(i) = 65535
        Next
        For i As Integer = 0 To 系数.Length - 1
            ' Val of text that isn't a number gives 0, so such input is written as 0 rather than
            ' skipped.
            If Trim(新值(i).Text) <> "" Then JZDataBuf(系数(i)) = Val(新值(i).Text)
        Next
        ' Any nonzero value makes the next Main_BigCycle pass jump to the write step, which uses
        ' the low 16 bits as the start address.
        ComCmd.WriteJZData = CompanyJZAddr
    End Sub
End Class

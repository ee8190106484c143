'***************************************
'*
'*  功能：模块设置：额定电流、充电电流、通信地址与波特率、描述
'*
'***************************************
Public Class Frm_BACM_Module
    Inherits Frm_Page
    '设置广播地址按钮，通讯故障时 FrmMain 将其隐藏
    Friend WithEvents Button1 As New Button

    Protected Overrides Sub Build()
        ' Two ranges are added, so members valued between 充电电流 and 通信地址 get no row.
        AddRows(GetType(Config_Parameter), Config_Parameter.额定输出电流, Config_Parameter.充电电流)
        AddRows(GetType(Config_Parameter), Config_Parameter.通信地址, Config_Parameter.充电器描述20)
        If ModName = "BAC150CAN" Then AddRows(GetType(Config_Parameter_BAC150CAN), Config_Parameter_BAC150CAN.CAN通讯波特率, Config_Parameter_BAC150CAN.CAN通讯波特率)
        Button1.Text = 文字("设置", "Set")
        ' The key is the bare member value because these rows use offset 0. The button sits 660 px
        ' right of and 3 px below that row.
        Button1.Location = Rows(Config_Parameter.通信地址).Location + New Size(660, 3)
        Controls.Add(Button1)
    End Sub

    ''' <summary>
    ''' 设置广播地址：确认后由 Main_Work 用地址0写入通信地址
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' Only OK continues; Cancel leaves WriteModaddr unchanged.
        If MsgBox(Info(info_Text.此次操作将会使用广播地址0), MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Info(info_Text.警告)) = MsgBoxResult.Ok Then
            ' The value is taken from the edit row itself, so an address typed but not yet written
            ' back to IndataConfig is still used.
            WriteModaddr = CType(Rows(Config_Parameter.通信地址), EditConfig_).CValue
        End If
    End Sub
End Class

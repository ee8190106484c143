' Shows and edits two settings from the shared BigConfig_All.ConfigList: the communication address
' in EditConfig_1 and the baud-rate index in ComboBox5. ReadValue copies the list into the
' controls and WriteValue copies them back. Load runs Linguister before ReadValue, because the
' combo must hold items before an index can be selected. When the form becomes enabled again,
' ReadValueFlag decides whether the controls are refreshed from the list or saved into it. Closing
' always saves.
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports NorleNix

Public Class Frm_Module
    ''' <summary>
    ''' Used by TextBox1_KeyPress as the whitelist, so only digits pass.
    ''' </summary>
    Const charSet As String = "0123456789"

    Private Sub Frm_Module_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Disabling does nothing, so a sync happens only on re-enable.
        If Me.Enabled Then
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub

    Private Sub Frm_Module_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Edits made on the form reach the shared list even if it is never re-enabled.
        WriteValue()
    End Sub

    Private Sub Frm_Module_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Linguister()
        ReadValue()
    End Sub

    Private Sub ReadValue()
        Try
            EditConfig_1.CValue = BigConfig_All.ConfigList(Config_All.通讯地址).IndataValue
            ' 通讯波特率 holds an index into the baud list, not a rate, so a stored value outside
            ' the list raises an error and shows the message.
            ComboBox5.SelectedIndex = BigConfig_All.ConfigList(Config_All.通讯波特率).IndataValue
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".ReadValue" & "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Stores SelectedIndex, not a rate, so an empty selection writes -1.
    ''' </summary>
    Private Sub WriteValue()
        Try
            BigConfig_All.ConfigList(Config_All.通讯地址).IndataValue = EditConfig_1.CValue
            BigConfig_All.ConfigList(Config_All.通讯波特率).IndataValue = ComboBox5.SelectedIndex
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".WriteValue" & "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 字符检查
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' For example, '7' and backspace pass, while 'a', '%' or an apostrophe are swallowed.
        If (charSet.IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack) Or e.KeyChar = "%"c Or e.KeyChar = "'"c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 语言设置
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Linguister()

        ' Fills ComboBox5 before any selection is made by ReadValue.
        AddComboItem(ComboBox5, 通信波特率_C, 通信波特率_C, 通信波特率_C)

        If Common.Language = Common._Language.简体中文 Then

            Me.GroupBox1.Text = "模块选项"

            Me.EditConfig_1.CName = "通信地址"
            Me.Label5.Text = "通信波特率"
            Me.Button1.Text = "设置"

        ElseIf Common.Language = Common._Language.繁体中文 Then

            Me.GroupBox1.Text = "模塊選項"

            Me.EditConfig_1.CName = "通信地址"
            Me.Label5.Text = "通信波特率"
            Me.Button1.Text = "設置"
        Else
            ' Any language other than the two Chinese options falls back to English.
            Me.GroupBox1.Text = "Module Options"

            Me.EditConfig_1.CName = "Module Address"
            Me.Label5.Text = "Baud Rate"
            Me.Button1.Text = "Set"
        End If

    End Sub

    ''' <summary>
    ''' 设置广播地址
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only OK copies the address into Common.WriteModaddr, and Cancel leaves it unchanged. The
        ' value comes straight from the control, not from the config list.
        If MsgBox(Info(info_Text.此次操作将会使用广播地址0), MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Info(info_Text.警告)) = MsgBoxResult.Ok Then
            Common.WriteModaddr = EditConfig_1.CValue
        End If
    End Sub

End Class

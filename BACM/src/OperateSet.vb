'***************************************
'*
'*  功能：修改密码：工程师可改三级密码，技术员和操作员只改自己的
'*
'***************************************
Public Class OperateSet
    Inherits Form
    '工程师、技术员、操作员
    Private 标签(2) As Label
    ''' <summary>
    ''' Index 0 is the engineer, 1 the technician and 2 the operator, matching the order of 身份 {4,
    ''' 2, 1} in OperateSet_VisibleChanged.
    ''' </summary>
    Private 密码框(2) As TextBox
    Private WithEvents BtnOK As New Button With {.Location = New Point(60, 110)}
    Private BtnCancel As New Button With {.Location = New Point(160, 110), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog : StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(290, 150)
        For i As Integer = 0 To 2
            标签(i) = New Label With {.Location = New Point(10, 15 + 32 * i), .AutoSize = True}
            密码框(i) = New TextBox With {.Location = New Point(150, 12 + 32 * i), .Width = 120, .MaxLength = 6}
            Controls.Add(标签(i))
            Controls.Add(密码框(i))
        Next
        Controls.AddRange(New Control() {BtnOK, BtnCancel})
        AcceptButton = BtnOK : CancelButton = BtnCancel
    End Sub

    Private Sub OperateSet_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        Dim 身份() As Integer = {4, 2, 1}
        For i As Integer = 0 To 2
            密码框(i).Clear()
            密码框(i).Enabled = OperatePower = 4 Or OperatePower = 身份(i)
        Next
        ActiveControl = 密码框(Array.IndexOf(身份, OperatePower))
        Text = 文字("修改密码", "Change Password")
        标签(0).Text = 文字("工程师密码", "Engineer")
        标签(1).Text = 文字("技术员密码", "Technician")
        标签(2).Text = 文字("操作员密码", "Operator")
        BtnOK.Text = 文字("确定", "OK")
        BtnCancel.Text = 文字("取消", "Cancel")
    End Sub

    ''' <summary>
    ''' 填写的新密码（六位数字）在下次写入配置时写入模块
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOK.Click
        For Each t As TextBox In 密码框
            ' An empty box means "no change". The pattern "######" matches exactly six digits.
            If t.Text <> "" And Not t.Text Like "######" Then
                MsgBox(Info(info_Text.密码须为六位数字), MsgBoxStyle.Exclamation, Info(info_Text.提示))
                Exit Sub
            End If
        Next
        ' The whole validation loop runs before any assignment, so one invalid box changes
        ' nothing. Valid entries are only stored and flagged here, and WriteConfig sends them.
        If 密码框(0).Text <> "" Then ModPassword = 密码框(0).Text : IFWriteEngineerPassword = True
        If 密码框(1).Text <> "" Then TechnicianPwd = 密码框(1).Text : IFWriteTechnicianPassword = True
        If 密码框(2).Text <> "" Then OperatorPwd = 密码框(2).Text : IFWriteOperatorPassword = True
        DialogResult = DialogResult.OK
    End Sub
End Class

'***************************************
'*
'*  功能：操作权限：输入密码，设置 OperatePower
'*
'***************************************
Public Class InPW
    Inherits Form
    Private Label1 As New Label With {.Location = New Point(10, 15), .AutoSize = True}
    Private TextBox1 As New TextBox With {.UseSystemPasswordChar = True, .Location = New Point(120, 12), .Width = 150}
    Private WithEvents BtnOK As New Button With {.Location = New Point(60, 50)}
    ''' <summary>
    ''' Cancel has a DialogResult, so it closes the dialog without running BtnOK_Click, and
    ''' OperatePower keeps its previous value.
    ''' </summary>
    Private BtnCancel As New Button With {.Location = New Point(160, 50), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog : StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(290, 90)
        Controls.AddRange(New Control() {Label1, TextBox1, BtnOK, BtnCancel})
        AcceptButton = BtnOK : CancelButton = BtnCancel
    End Sub

    ''' <summary>
    ''' This runs on both show and hide. Clearing the box each time stops a password typed earlier
    ''' from still being there when the dialog opens again.
    ''' </summary>
    Private Sub InPW_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        TextBox1.Clear()
        ActiveControl = TextBox1
        Text = 文字("操作权限", "Operate Password")
        Label1.Text = 文字("密码:", "Password:")
        BtnOK.Text = 文字("确定", "OK")
        BtnCancel.Text = 文字("取消", "Cancel")
    End Sub

    ''' <summary>
    ''' 密码对应的身份：4 工程师，2 技术员，1 操作员，0 无。没有读到的（空）密码不匹配
    ''' </summary>
    Protected Overridable Function 身份(ByVal pw As String) As Integer
        ' The checks run from highest to lowest level, so a text stored for two levels returns the
        ' higher one. The non-empty test keeps an empty entry from matching a password that was
        ' never read.
        If ModPassword <> "" And pw = ModPassword Then Return 4
        If TechnicianPwd <> "" And pw = TechnicianPwd Then Return 2
        If OperatorPwd <> "" And pw = OperatorPwd Then Return 1
        Return 0
    End Function

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOK.Click
        OperatePower = 身份(TextBox1.Text)
        If OperatePower = 0 Then MsgBox(Info(info_Text.密码错误或无权操作), MsgBoxStyle.Exclamation, Info(info_Text.提示))
        ' DialogResult is OK even when nothing matched, so callers learn the outcome from
        ' OperatePower, not from the dialog result.
        DialogResult = DialogResult.OK
    End Sub
End Class

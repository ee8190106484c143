'***************************************
'*
'*  功能：关于：程序、型号和版本
'*
'***************************************
Public Class frmAbout
    Inherits Form
    Private Label1 As New Label With {.Location = New Point(20, 20), .AutoSize = True}
    ''' <summary>
    ''' Because the button has a DialogResult, a click closes the dialog without any handler. As
    ''' AcceptButton, it also closes on Enter.
    ''' </summary>
    Private BtnOK As New Button With {.Location = New Point(110, 100), .DialogResult = DialogResult.OK}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog : StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(290, 135)
        Controls.AddRange(New Control() {Label1, BtnOK})
        AcceptButton = BtnOK
    End Sub

    ''' <summary>
    ''' The label is rebuilt each time visibility changes, so it shows the ModName current when the
    ''' dialog is opened.
    ''' </summary>
    Private Sub frmAbout_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        Text = 文字("关于", "About")
        Label1.Text = Application.ProductName & vbCrLf & 文字("型号: ", "Model: ") & ModName & vbCrLf & 文字("版本: ", "Version: ") & Application.ProductVersion
        BtnOK.Text = 文字("确定", "OK")
    End Sub
End Class

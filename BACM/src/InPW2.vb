'***************************************
'*
'*  功能：操作权限（BACM2440）：按从模块读到的密码登录
'*
'***************************************
Public Class InPW2
    Inherits InPW

    ''' <summary>
    ''' 技术员和操作员密码须在模块中使能
    ''' </summary>
    Protected Overrides Function 身份(ByVal pw As String) As Integer
        ' The order and the empty-password rule are the same as in the base class. Technician and
        ' operator passwords also match only while their enable flag is set.
        If CSModPassword <> "" And pw = CSModPassword Then Return 4
        If CSTechnicianEnable And CSTechnician <> "" And pw = CSTechnician Then Return 2
        If CSOperatorEnable And CSOperator <> "" And pw = CSOperator Then Return 1
        Return 0
    End Function
End Class

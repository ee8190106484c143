'***************************************
'*
'*  功能：FrmMain 打开的页面与对话框（内容在后续加入）
'*
'***************************************
Public Class Frm_BACM_Module
    Inherits Form
    '设置广播地址按钮，通讯故障时 FrmMain 将其隐藏
    Friend WithEvents Button1 As New Button
End Class

Public Class Frm_BACM_Battery
    Inherits Form
End Class

Public Class Frm_BACM_Temperature
    Inherits Form
End Class

Public Class Frm_Input
    Inherits Form
End Class

Public Class Frm_Output
    Inherits Form
End Class

Public Class Frm_Output2420A
    Inherits Form
End Class

Public Class Frm_Output2440
    Inherits Form
End Class

Public Class Frm_BACM_Adjust
    Inherits Form
End Class

Public Class Frm_BACM_Watch
    Inherits Form
End Class

Public Class Frm_Load
    Inherits Form
End Class

Public Class Frm_Elec_Adjust
    Inherits Form
End Class

Public Class Frm_Light
    Inherits Form
End Class

Public Class frmAbout
    Inherits Form
End Class

Public Class InPW
    Inherits Form
End Class

Public Class InPW2
    Inherits Form
End Class

Public Class OperateSet
    Inherits Form
End Class

Public Class FrmBusyWork
    Inherits Form
    ''' <summary>
    ''' 交给 Main_Work 的工作：WorkNum 设为该值，Main_Work 的下一步（值加一的 Case）执行它
    ''' </summary>
    Public Enum WorkDone
        ReadPassword = 5
    End Enum
End Class

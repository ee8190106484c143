'***************************************
'*
'*  功能：交给 Main_Work 的工作
'*
'***************************************
Public Class FrmBusyWork
    Inherits Form
    ''' <summary>
    ''' 交给 Main_Work 的工作：WorkNum 设为该值，Main_Work 的下一步（值加一的 Case）执行它
    ''' </summary>
    Public Enum WorkDone
        ReadPassword = 5
    End Enum
End Class

' 报警指示灯（BAC150CAN）
Public Class Frm_Light
    Inherits Frm_Page

    Protected Overrides Sub Build()
        AddRows(GetType(Config_Parameter1), Config_Parameter1.报警指示灯闪烁, Config_Parameter1.报警指示灯长亮)
    End Sub
End Class

' 报警指示灯（BAC150CAN）
Public Class Frm_Light
    Inherits Frm_Page

    Protected Overrides Sub Build()
        ' One Config_Parameter_BAC150CAN range is added, both ends included.
        AddRows(GetType(Config_Parameter_BAC150CAN), Config_Parameter_BAC150CAN.报警指示灯闪烁, Config_Parameter_BAC150CAN.报警指示灯长亮)
    End Sub
End Class

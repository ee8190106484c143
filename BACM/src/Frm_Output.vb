' 输出口（BAC150CAN）：可编程输出口设置、延时与电池过压报警组
Public Class Frm_Output
    Inherits Frm_Page

    Protected Overrides Sub Build()
        ' One BAC150CAN range is added, from 可编程输出口设置 through 电池过压报警返回延时.
        AddRows(GetType(Config_Parameter_BAC150CAN), Config_Parameter_BAC150CAN.可编程输出口设置, Config_Parameter_BAC150CAN.电池过压报警返回延时)
    End Sub
End Class

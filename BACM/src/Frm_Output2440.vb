' 输出口（BACM2440）：负载块
Public Class Frm_Output2440
    Inherits Frm_Page

    Protected Overrides Sub Build()
        ' Members 0 through 可编程输出口设置 are added, stored at member value + 84.
        AddRows(GetType(Config_Load_2440), 0, Config_Load_2440.可编程输出口设置, 84)
    End Sub
End Class

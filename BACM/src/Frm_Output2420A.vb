' 输出口（BACM2420A）：负载块
Public Class Frm_Output2420A
    Inherits Frm_Page

    Protected Overrides Sub Build()
        ' Members 0 through 可编程输出口设置 are added, stored at member value + 84.
        AddRows(GetType(Config_Load_2420A), 0, Config_Load_2420A.可编程输出口设置, 84)
    End Sub
End Class

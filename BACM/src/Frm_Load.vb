' 负载（BAC06S）：负载块
Public Class Frm_Load
    Inherits Frm_Page

    Protected Overrides Sub Build()
        ' All Config_Load members are added, stored at member value + 84.
        AddRows(GetType(Config_Load), 0, Config_Load.总数, 84)
    End Sub
End Class

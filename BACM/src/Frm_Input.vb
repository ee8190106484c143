' 输入口：可编程输入口设置及延时
Public Class Frm_Input
    Inherits Frm_Page

    Protected Overrides Sub Build()
        ' One Config_Parameter range is added, both ends included.
        AddRows(GetType(Config_Parameter), Config_Parameter.可编程输入口设置, Config_Parameter.可编程输入口延时)
    End Sub
End Class

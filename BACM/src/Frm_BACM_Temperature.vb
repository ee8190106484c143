' 温度设置：温度传感器、温度补偿与温度过高报警
Public Class Frm_BACM_Temperature
    Inherits Frm_Page

    Protected Overrides Sub Build()
        ' One Config_Parameter range is added, both ends included.
        AddRows(GetType(Config_Parameter), Config_Parameter.温度传感器使能, Config_Parameter.温度过高返回延时)
    End Sub
End Class

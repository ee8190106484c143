'***************************************
'*
'*  功能：电池设置：电池选择到欠压报警组、电池种类，及各型号的电池寄存器
'*
'***************************************
Public Class Frm_BACM_Battery
    Inherits Frm_Page

    Protected Overrides Sub Build()
        ' These are the Config_Parameter members from 电池选择 through 电池欠压报警返回延时, both ends included.
        AddRows(GetType(Config_Parameter), Config_Parameter.电池选择, Config_Parameter.电池欠压报警返回延时)
        Select Case ModName
            ' For these models the 电池种类 row uses slot member value + 84.
            Case "BACM2420A", "BACM2420AP", "BACM2440"
                '电池种类在负载块
                AddRows(GetType(Config_Load_2420A), Config_Load_2420A.电池种类, Config_Load_2420A.电池种类, 84)
            Case "BAC150CAN"
                AddRows(GetType(Config_Parameter_BAC150CAN), Config_Parameter_BAC150CAN.电池种类, Config_Parameter_BAC150CAN.钙钙电池均充电压)
            ' BAC06S gets only the common range above.
            Case "BAC06S"
            Case "BACM2420", "BACM2420_SXX"
                AddRows(GetType(Config_Parameter), Config_Parameter.电池种类, Config_Parameter.电池种类)
            Case Else
                AddRows(GetType(Config_Parameter), Config_Parameter.电池种类, Config_Parameter.电池种类)
                ' The Config_Load10_06 members are stored after the Config_Parameter block, at
                ' member value + Config_Parameter.总数. The 总数 member itself is dropped by 跳过.
                AddRows(GetType(Config_Load10_06), 0, Config_Load10_06.总数, Config_Parameter.总数)
        End Select
    End Sub
End Class

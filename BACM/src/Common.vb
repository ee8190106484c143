'***************************************
'*
'*  功能：BACM 的公共过程：设置、配置文件、型号与密码读取
'*
'***************************************
Module Common
    ''' <summary>
    ''' False 时不进行任何通讯（Main_Work 与型号读取都跳过）
    ''' </summary>
    Public rwCode As Boolean = True
    ''' <summary>
    ''' 当前身份：4 工程师，2 技术员，1 操作员，0 无
    ''' </summary>
    Public OperatePower As Integer = 0
    '写入配置时是否同时写入各级密码
    Public IFWriteEngineerPassword As Boolean
    Public IFWriteTechnicianPassword As Boolean
    Public IFWriteOperatorPassword As Boolean
    '各级密码（六位），只从模块读取
    Public ModPassword As String
    Public OperatorPwd As String
    Public TechnicianPwd As String
    '最近一次从模块读到的密码
    Public CSModPassword As String
    Public CSOperator As String
    Public CSTechnician As String
    '模块的技术员、操作员密码使能
    Public CSTechnicianEnable As Boolean
    Public CSOperatorEnable As Boolean

    ''' <summary>
    ''' Succeed follows a good read, Fail means the transfer reported failure, and Error means an
    ''' exception was thrown while reading.
    ''' </summary>
    Public Enum ReadPWResult
        Succeed
        Fail
        [Error]
    End Enum

    '本程序页面所用的型号
    Private BACM型号() As String = {"BACM1206", "BACM1206-S01", "BACM2406", "BACM2406-S01", "BACM1210", "BACM1210_SXX",
        "BACM2410", "BACM2410_SXX", "BACM2420", "BACM2420A", "BACM2420AP", "BACM2420_SXX", "BACM2440", "BAC06S", "BAC150CAN"}

    Public Function Info(ByVal Index As info_Text) As String
        Return GetLanString(Index, info_Text_C, info_Text_C, info_Text_E)
    End Function

    ''' <summary>
    ''' 启动时恢复上次的语言、型号、端口和模块地址，并把页面数据设为该型号的缺省值
    ''' </summary>
    Public Sub SysInit()
        ' Restores the four values SaveConfig stores, then builds the defaults for the restored
        ' model into InitConfig and copies them over IndataConfig, so any earlier page values are
        ' replaced; Define declares both arrays with the same length, which CopyTo needs.
        Language = My.Settings.语言
        ModName = My.Settings.型号
        PortName = My.Settings.端口
        ModAddr = My.Settings.模块地址
        Initvalue.IndataConfig_Init()
        InitConfig.CopyTo(IndataConfig, 0)
    End Sub

    Public Sub SaveConfig()
        My.Settings.语言 = Language
        My.Settings.型号 = ModName
        My.Settings.端口 = PortName
        My.Settings.模块地址 = ModAddr
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' 打开的页面从 IndataConfig 重新读取显示
    ''' </summary>
    Public Sub Set_fr_From()
        ' While the flag is True, re-enabling fr makes the open page load its display from
        ' IndataConfig; resetting it to False lets later toggles carry page edits back into
        ' IndataConfig instead.
        ReadValueFlag = True
        fr.Enabled = False
        fr.Enabled = True
        ReadValueFlag = False
    End Sub

    ''' <summary>
    ''' xml文件保存，格式与 LoadFile 读取的相同。文件名须以 ".hgm" 结尾
    ''' </summary>
    Public Function SaveFile(ByVal FileName As String) As Boolean
        ' The extension check ignores case, so "a.HGM" passes, while ".hgm" alone is only four
        ' characters long and is rejected.
        If Len(FileName) < 5 OrElse LCase(Right(FileName, 4)) <> ".hgm" Then Return False
        '先取页面上的修改
        ReadValueFlag = False
        fr.Enabled = False
        fr.Enabled = True

        Dim settting As New XmlWriterSettings
        settting.Indent = True
        ' Errors from creating or writing the file are not caught here and reach the caller.
        Using writer As XmlWriter = XmlWriter.Create(FileName, settting)
            With writer
                .WriteStartElement("Controller")
                .WriteStartElement("Info")
                .WriteElementString("Version", Application.ProductVersion)
                .WriteElementString("ConName", ModName)
                .WriteEndElement()
                .WriteStartElement("Config")
                .WriteStartElement("IndataConfig")
                ' Each slot becomes an element named N plus its one-based index in four digits, so
                ' slot 0 is N0001 and slot 84 is N0085; LoadFile reads them back by order, not by
                ' name.
                For i As Integer = 0 To UBound(IndataConfig)
                    .WriteStartElement("N" & Format(i + 1, "0000"))
                    .WriteAttributeString("Value", IndataConfig(i))
                    .WriteEndElement()
                Next
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndElement()
            End With
        End Using
        Return True
    End Function

    ''' <summary>
    ''' xml文件读取：换到文件的型号和树，再按位置读入 IndataConfig。不是 BACM/BAC 型号的文件返回 False
    ''' </summary>
    Public Function LoadFile(ByVal FileName As String) As Boolean
        Dim xmlDoc As New XmlDocument
        xmlDoc.XmlResolver = Nothing
        Try
            xmlDoc.Load(FileName)
            ' A file without a ConName element makes SelectSingleNode return Nothing, and the
            ' exception that follows is caught below as False.
            Dim 型号 As String = xmlDoc.SelectSingleNode("//ConName").InnerText
            If Array.IndexOf(BACM型号, 型号) < 0 Then Return False
            ModName = 型号
            ' If a later step throws, False is returned but ModName and the menus keep the new
            ' model.
            CType(Frm_MDI, FrmMain).FreshMenuSelect(ModName, False)
            CType(Frm_MDI, FrmMain).ChangeLanguage()
            '换树时关闭的页面已写回，之后再读入文件的值
            Dim i As Integer = 0
            For Each node As XmlNode In xmlDoc.SelectSingleNode("//IndataConfig").ChildNodes
                ' Extra elements are ignored and a short list leaves later slots unchanged; a
                ' missing Value attribute, or a number that does not fit a UShort, throws and
                ' returns False after earlier slots were already written.
                If i > UBound(IndataConfig) Then Exit For
                IndataConfig(i) = Val(node.Attributes("Value").Value)
                i += 1
            Next
            Set_fr_From()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 读取型号信息：型号名称到 MonitorName，版本与日期到 MonitorVersion 等
    ''' </summary>
    Public Function ReadMoudleInfo() As Boolean
        ' With rwCode False, no request is sent and the Monitor fields keep their earlier values.
        If rwCode = False Then Return False
        If ReadWriteData(ModAddr, 3, Addr_ChargerInfo, Config_ChargerInfo.总数, 0) = False Then Return False
        MonitorName = getContrType(InData(Config_ChargerInfo.充电器型号))
        MonitorSofVersionInt = InData(Config_ChargerInfo.软件版本)
        MonitorVersion = InData(Config_ChargerInfo.软件版本)
        ' The parts are joined without padding, so registers holding 21, 3 and 5 give "21-3-5".
        MonitorSofVersionDate = InData(Config_ChargerInfo.软件版本日期_年) & "-" & InData(Config_ChargerInfo.软件版本日期_月) & "-" & InData(Config_ChargerInfo.软件版本日期_日)
        MonitorHardVersion = InData(Config_ChargerInfo.硬件版本)
        MonitorHardVersionDate = InData(Config_ChargerInfo.硬件版本日期_年) & "-" & InData(Config_ChargerInfo.硬件版本日期_月) & "-" & InData(Config_ChargerInfo.硬件版本日期_日)
        Return True
    End Function

    ''' <summary>
    ''' 读取模块的三级密码到 CSModPassword、CSTechnician、CSOperator
    ''' </summary>
    Public Function ReadModulePassword() As ReadPWResult
        Try
            ' A failed read returns Fail before any CS field changes; an exception returns Error.
            If ReadWriteData(ModAddr, 3, PasswordAddr, Password_Config.总数, 1) = False Then Return ReadPWResult.Fail
            CSModPassword = 密码(Password_Config.密码1_2)
            CSTechnician = 密码(Password_Config.技术员密码1_2)
            CSOperator = 密码(Password_Config.操作员密码1_2)
            ' Any non-zero enable register counts as enabled.
            CSTechnicianEnable = InData(Password_Config.技术员密码使能) <> 0
            CSOperatorEnable = InData(Password_Config.操作员密码使能) <> 0
            Return ReadPWResult.Succeed
        Catch ex As Exception
            Return ReadPWResult.Error
        End Try
    End Function

    '六位密码，每个寄存器两位
    Private Function 密码(ByVal i As Integer) As String
        ' Each register gives at least two digits, so 12, 3 and 45 give "120345"; a value above 99
        ' makes the string longer than six characters.
        Return Format(InData(i), "00") & Format(InData(i + 1), "00") & Format(InData(i + 2), "00")
    End Function
End Module

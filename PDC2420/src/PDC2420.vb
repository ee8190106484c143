''' <summary>
''' Connects this model to the common host. It builds the navigation tree, opens one form per tree
''' node inside the MDI frame, saves and loads the Config_All block as XML, and chains the polling
''' cycle. The shared form `fr` links them: SaveFile and LoadFile set `fr.Enabled` to False and then
''' True, which raises the open form's EnabledChanged event. ReadValueFlag tells that handler which
''' way to copy, True from BigConfig_All into the controls and False from the controls into
''' BigConfig_All. The constructor sets ModName and then calls SetInitvalue, so default objects
''' exist before any file or device read.
''' </summary>
Public Class PDC2420
    Inherits NorleNix.Common
    Public Sub New(ByVal _Name As String)
        MyBase.New()
        ModName = _Name
        ' SetInitvalue replaces both BigConfig objects, so each new instance starts from the
        ' default values.
        SetInitvalue()
    End Sub

    ''' <summary>
    ''' Node keys are the same in every language; TreeViewEvents picks the screen by key.
    ''' </summary>
    Public Overrides Sub LoadTree(ByRef TV As System.Windows.Forms.TreeView)
        ' Clearing first lets a repeat call rebuild the tree without duplicate nodes.
        TV.Nodes.Clear()
        Select Case Language
            Case _Language.简体中文
                TV.Nodes.Add("Config", "模块配置")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "模块设置")
                    .Add("Volt", "电源设置")
                End With
                TV.Nodes.Add("Monitor", "模块监控")
            Case _Language.繁体中文
                TV.Nodes.Add("Config", "模塊配置")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "模塊設置")
                    .Add("Volt", "電源設置")
                End With
                TV.Nodes.Add("Monitor", "模塊監控")
            Case Else
                TV.Nodes.Add("Config", "Module Config")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "Module Set")
                    .Add("Volt", "Power Set")
                End With
                TV.Nodes.Add("Monitor", "Module Monitoring")
        End Select
        ' Node 0 is always "Config", which TreeViewEvents maps to the same form as "Module".
        TV.Nodes.Item(0).Expand()
        TV.SelectedNode = TV.Nodes.Item(0)
    End Sub

    Public Overrides Sub TreeViewEvents(ByVal e As System.Windows.Forms.TreeViewEventArgs)
        ' Only one screen is open at a time; the previous one is closed first.
        If fr IsNot Nothing Then fr.Close()
        TopLable.Text = e.Node.Text

        ' Cases match the node Name keys, not the shown text, so one mapping serves all three
        ' languages; an unknown key exits after the old form has already been closed.
        Select Case e.Node.Name
            Case "Config", "Module"
                fr = New Frm_Module
            Case "Volt"
                fr = New Frm_Volt
            Case "Monitor"
                fr = New Frm_GensState
            Case Else
                Exit Sub
        End Select
        fr.Text = e.Node.Text
        fr.AutoScroll = True
        fr.AutoSize = True
        fr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' Shown as a maximized MDI child of Frm_MDI with no control box, so it fills the frame
        ' area.
        fr.MdiParent = Frm_MDI
        fr.ControlBox = False
        fr.WindowState = System.Windows.Forms.FormWindowState.Maximized
        fr.Show()
    End Sub

    ''' <summary>
    ''' xml文件保存. The name must end in ".hgm"; the open page first writes its edits into the config.
    ''' </summary>
    Public Overrides Function SaveFile(ByVal FileName As String) As Boolean
        ' For example "a.hgm" passes (it ends in ".hgm" and has length 5), while ".hgm" alone
        ' fails the length test; any other extension returns False before anything is written.
        If LCase(Right(FileName, 4)) <> ".hgm" Or Len(FileName) < 5 Then Return False
        ' With ReadValueFlag False, toggling Enabled makes the open form copy its controls into
        ' BigConfig_All, so unsaved edits reach the file; `fr` must refer to a form here.
        ReadValueFlag = False
        fr.Enabled = False
        fr.Enabled = True

        Dim settting As New XmlWriterSettings
        settting.Indent = True
        Using writer As XmlWriter = XmlWriter.Create(FileName, settting)
            With writer
                '保存控制器信息
                .WriteStartElement("Controller")
                .WriteStartElement("Info")
                .WriteElementString("Version", Application.ProductVersion)
                .WriteElementString("ConName", ModName)
                ' Written as "1" or "0"; LoadFile turns it back into a Boolean by comparing Val of
                ' the text with 1.
                .WriteElementString("IFWriteContrPassword", IIf(IFWriteContrPassword, 1, 0))
                .WriteEndElement()
                '保存定值信息
                .WriteStartElement("Config")
                .WriteStartElement(BigConfig_All.Name)
                For index As Integer = 0 To BigConfig_All.ConfigList.Count - 1
                    ' Elements are named N0001, N0002 and so on in ConfigList order; LoadFile
                    ' reads them back by position, not by name. Only BigConfig_All is saved.
                    .WriteStartElement("N" & Format(index + 1, "0000"))
                    .WriteAttributeString("Value", BigConfig_All.ConfigList(index).IndataValue)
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
    ''' xml文件读取. A file of another model, or one without ConName, returns False before any
    ''' setting changes; values are taken by position.
    ''' </summary>
    Public Overrides Function LoadFile(ByVal FileName As String) As Boolean
        Dim xmlDoc As New XmlDocument
        ' With no resolver, loading does not fetch external DTDs or entities.
        xmlDoc.XmlResolver = Nothing
        Try
            xmlDoc.Load(FileName)
            ' A file without ConName makes SelectSingleNode return Nothing, so InnerText throws
            ' and the Catch returns False.
            If xmlDoc.SelectSingleNode("//ConName").InnerText <> "PDC2420" Then Return False
            ModName = "PDC2420"
            ReadOrNot = True
            frmMain.Text = ModName & "  V" & Application.ProductVersion

            IFWriteContrPassword = (Val(xmlDoc.SelectSingleNode("//IFWriteContrPassword").InnerText) = 1)
            Dim BigConNode As XmlNode = xmlDoc.SelectSingleNode("//" & BigConfig_All.Name)
            If BigConNode IsNot Nothing Then
                ' Children map to ConfigList by index; a file with fewer children leaves the
                ' remaining slots unchanged.
                For index As Integer = 0 To BigConNode.ChildNodes.Count - 1
                    BigConfig_All.ConfigList(index).IndataValue = Val(BigConNode.ChildNodes(index).Attributes("Value").Value)
                Next
            End If
            ' ReadValueFlag True during the toggle makes the open form reload its controls from
            ' the loaded values; it is reset so later toggles copy the other way again.
            ReadValueFlag = True
            fr.Enabled = False
            fr.Enabled = True
            ReadValueFlag = False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Overrides Sub Main_Cycle()
        MyBase.Main_Cycle()
        ' The base cycle runs first, then one step of the state machine in WorkMain_PDC2420A.
        WorkMain_PDC2420A.Main_BigCycle()
    End Sub
End Class

' Adapts the shared controller framework to the PDC2420A module. It builds the navigation tree,
' opens the matching child form for a selected node, saves and loads the parameter block as an XML
' file, and hooks the module's cycle into the main loop. Tree node keys are the same in every
' language and form selection is keyed on them, so only labels are translated. Saved files carry
' the module name, which LoadFile checks before copying values back into BigConfig_All in element
' order.
Imports System.Xml
Imports NorleNix.Common
Public Class PDC2420A
    Inherits NorleNix.Common
    Public Sub New(ByVal _Name As String)
        MyBase.New()
        ModName = _Name
        SetInitvalue()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch each time and ends with the first root expanded and selected.
    ''' </summary>
    Public Overrides Sub LoadTree(ByRef TV As System.Windows.Forms.TreeView)

        TV.Nodes.Clear()
        Select Case Language
            Case _Language.简体中文
                TV.Nodes.Add("Config", "模块配置")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "模块设置")
                    .Add("Battery", "电池设置")
                End With

                TV.Nodes.Add("Monitor", "模块监控")
            Case _Language.繁体中文
                TV.Nodes.Add("Config", "模塊配置")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "模塊設置")
                    .Add("Battery", "電池設置")
                End With

                TV.Nodes.Add("Monitor", "模塊監控")

            Case Else
                TV.Nodes.Add("Config", "Module Config")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "Module Set")
                    .Add("Battery", "Battery Set")
                End With

                TV.Nodes.Add("Monitor", "Module Monitoring")
        End Select
        TV.Nodes.Item(0).Expand()
        TV.SelectedNode = TV.Nodes.Item(0)
    End Sub

    ''' <summary>
    ''' Closes any open child form before choosing the next one from the node key; an unrecognised
    ''' key exits with the old form closed and the header already changed.
    ''' </summary>
    Public Overrides Sub TreeViewEvents(ByVal e As System.Windows.Forms.TreeViewEventArgs)

        If fr IsNot Nothing Then fr.Close()
        TopLable.Text = e.Node.Text

        Select Case e.Node.Name
            Case "Config", "Module"
                fr = New Frm_Module
            Case "Battery"
                fr = New Frm_BACM_Battery
            Case "Monitor"
                fr = New Frm_GensState
            Case "模块校准"
                fr = New Frm_Calibrate_VoltCurrent
            Case Else
                Exit Sub
        End Select
        If fr Is Nothing Then Exit Sub
        fr.Text = e.Node.Text
        fr.AutoScroll = True
        fr.AutoSize = True
        fr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' The form opens maximised inside Frm_MDI without a control box.
        fr.MdiParent = Frm_MDI
        fr.ControlBox = False
        fr.WindowState = System.Windows.Forms.FormWindowState.Maximized
        fr.Show()
    End Sub

    ''' <summary>
    ''' xml文件保存
    ''' </summary>
    ''' <param name="FileName"></param>
    Public Overrides Function SaveFile(ByVal FileName As String) As Boolean

        Dim ConfigIndex As Integer = 0
        SaveFile = False
        ' Rejects names shorter than five characters, the minimum for one character plus the
        ' extension.
        If Len(FileName) < 5 Then Exit Function
    ' Compares the last four characters case-insensitively, so "A.HGM" passes.
    If LCase(Mid(FileName, Len(FileName) - 3, 4)) <> ".hgm" Then Exit Function
    ' ReadValueFlag is cleared before saving; LoadFile sets it again after a successful load.
    ReadValueFlag = False
    fr.Enabled = False
    fr.Enabled = True

    Dim settting As New XmlWriterSettings
    settting.Indent = True
    ' Writes Controller, then Info (Version, ConName, password flag as 1 or 0), then Config
    ' holding one element named after the block with children N0001, N0002 and so on, each
    ' carrying the edited value in a Value attribute.
    Using writer As XmlWriter = XmlWriter.Create(FileName, settting)
      With writer
        '保存控制器信息
        .WriteStartElement("Controller")
        .WriteStartElement("Info")
        .WriteElementString("Version", Application.ProductVersion)
        .WriteElementString("ConName", ModName)

        .WriteElementString("IFWriteContrPassword", IIf(IFWriteContrPassword, 1, 0))
        .WriteEndElement()
        '保存定值信息
        .WriteStartElement("Config")

        .WriteStartElement(BigConfig_All.Name)

        ConfigIndex = 0
            For Each ConfigItem As Config In BigConfig_All.ConfigList
        ConfigIndex += 1
        ' Names are one-based and zero-padded to four digits, e.g. the tenth item becomes N0010.
        .WriteStartElement("N" & Format(ConfigIndex, "0000"))
                .WriteAttributeString("Value", ConfigItem.IndataValue)
        .WriteEndElement()
      Next
      ' Closes the block, Config and Controller elements in that order.
      .WriteEndElement()
      .WriteEndElement()
      .WriteEndElement()
      .Flush()
      Return True
    End With
  End Using
  End Function

  ''' <summary>
  ''' xml文件读取
  ''' </summary>
  ''' <param name="FileName"></param>
  Public Overrides Function LoadFile(ByVal FileName As String) As Boolean
    Dim xmlDoc As New XmlDocument
    ' With no resolver, external entities and DTDs are not fetched while loading.
    xmlDoc.XmlResolver = Nothing
    Try
      xmlDoc.Load(FileName)
      Dim node As XmlNode
      node = xmlDoc.SelectSingleNode("//ConName")
        ' A missing ConName node throws and is caught below; a different name exits with the
        ' default False.
        If node.InnerText = "PDC2420A" Then ModName = "PDC2420A" Else Exit Function

      ReadOrNot = True
            frmMain.Text = ModName & "  V" & Application.ProductVersion

      node = xmlDoc.SelectSingleNode("//IFWriteContrPassword")
      ' Only a value of exactly 1 turns the flag on; anything else, including non-numeric text,
      ' turns it off.
      IFWriteContrPassword = IIf(Val(node.InnerText) = 1, True, False)
      LoadBigConfig(BigConfig_All, xmlDoc)
        ReadValueFlag = True
        fr.Enabled = False
        fr.Enabled = True

        Return True
    Catch ex As Exception
      Return False

    Finally
      xmlDoc = Nothing
    End Try
  End Function

    ''' <summary>
    ''' Matches children to ConfigList by position only and ignores their N-numbers; a missing block
    ''' element leaves all values unchanged, and non-numeric Value text becomes 0 through Val.
    ''' </summary>
    Private Sub LoadBigConfig(ByRef BigCon As BigConfig, ByVal xmlDoc As XmlDocument)
        Dim ConfigIndex As Integer = 0
        Dim BigConNode As XmlNode = xmlDoc.SelectSingleNode("//" & BigCon.Name)
        If BigConNode Is Nothing Then Exit Sub
        Dim node As XmlNode
        For Each node In BigConNode.ChildNodes
            BigCon.ConfigList.Item(ConfigIndex).IndataValue = Val(node.Attributes.ItemOf("Value").Value)
            ConfigIndex += 1
        Next

    End Sub

    ''' <summary>
    ''' Runs the shared cycle first, then the module-specific cycle.
    ''' </summary>
    Public Overrides Sub Main_Cycle()
        MyBase.Main_Cycle()
        WorkMain_PDC2420A.Main_BigCycle()
    End Sub
End Class

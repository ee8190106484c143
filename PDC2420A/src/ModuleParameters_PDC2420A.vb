' Holds a block of consecutive 16-bit controller parameters and moves them between the device and
' the editor. The constructor lays the parameters out at consecutive addresses from a start
' address and seeds each one from a default array. Each Config keeps three values: the default,
' the last value read back from the device (ModValue) and the value shown and edited
' (IndataValue). ReadConfig syncs both read values, while ReadModValue refreshes only ModValue.
' WriteConfig sends each item whose edited value differs from ModValue, so a read should come
' before edits for that comparison to mean anything.
Imports NorleNix.Common
Public Class BigConfig


  ''' <summary>
  ''' 起始地址
  ''' </summary>
    Public Property Addr() As UInt32

  ''' <summary>
  ''' 名称
  ''' </summary>
    Public Property Name() As String

    Public Property IfRWValue() As Boolean

  ''' <summary>
  ''' 配置项
  ''' </summary>
    Public Property ConfigList() As List(Of Config) = New List(Of Config)

    ''' <summary>
    ''' InitValue must hold at least ConfigNum entries, and item i gets address BigConfigAddr + i
    ''' stored as UInt16, so start 4096 with 3 items gives 4096, 4097 and 4098; ConfigNum 0 leaves
    ''' the list empty.
    ''' </summary>
    Public Sub New(ByVal InitValue() As UInt16, ByVal BigConfigAddr As UInt32, _
                   ByVal ConfigNum As Short, ByVal _Name As String)
        Me.Addr = BigConfigAddr
        Me.Name = _Name
        Dim myConfig As Config
        For index As Integer = 0 To ConfigNum - 1

            myConfig = New Config
            myConfig.InitValue = InitValue(index)
            ' All three values start equal, so nothing is pending for WriteConfig until a value is
            ' edited or re-read.
            myConfig.IndataValue = InitValue(index)
            myConfig.ModValue = InitValue(index)
            myConfig.Address = Me.Addr + index
            Me.ConfigList.Add(myConfig)
        Next
    End Sub

    ''' <summary>
    '''从控制器里面读取数据
    ''' </summary>
    Public Function ReadConfig() As Boolean

    If Me.ConfigList Is Nothing Then Return False
        ' Reads Count registers starting at Addr in one call with code 3; InData is filled by that
        ' call and indexed in step with ConfigList.
        If (ReadWriteData(ModAddr, 3, Me.Addr, Me.ConfigList.Count, 0)) Then
          '成功 把InData的 数据 刷新到 configlist 中 的所有 值中去
            For index As Integer = 0 To Me.ConfigList.Count - 1
                Me.ConfigList(index).IndataValue = InData(index)
                ' Setting both values leaves the block with no differences, so WriteConfig sends
                ' nothing for it afterwards.
                Me.ConfigList(index).ModValue = InData(index)
                ' Logs address, default and read value, and adds a marker when the device value
                ' differs from the default.
                debugPrint(Me.ConfigList(index).Address & vbTab & _
                 Me.ConfigList(index).InitValue & _
                 vbTab & Me.ConfigList(index).IndataValue & IIf(Me.ConfigList(index).InitValue.Equals(Me.ConfigList(index).IndataValue), "", vbTab & "我们不一样"), False)
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    '''把MOD数据刷入显示
    ''' </summary>
    Public Function ReadModValue() As Boolean
        Dim StrDebug As String = ""
        If Me.ConfigList Is Nothing Then Return False

        If (ReadWriteData(ModAddr, 3, Me.Addr, Me.ConfigList.Count, 0)) Then
      '成功 把InData的 数据 刷新到 configlist 中 的所有 值中去
            For index As Integer = 0 To Me.ConfigList.Count - 1
                ' Only ModValue changes, so edits held in IndataValue survive the refresh and any
                ' item that now differs becomes a pending write.
                Me.ConfigList(index).ModValue = InData(index)
                StrDebug = IIf(Me.ConfigList(index).ModValue.Equals(Me.ConfigList(index).IndataValue), "", vbTab & "我们不一样")
                ' The ModelInfo block is still refreshed but is kept out of the debug log.
                If (Name = "ModelInfo") Then Continue For
                debugPrint(Me.ConfigList(index).Address & vbTab & _
                 Me.ConfigList(index).IndataValue & _
                 vbTab & Me.ConfigList(index).ModValue & StrDebug, False)
            Next
      Return True
        Else
            Return False
        End If
    End Function

  ''' <summary>
  ''' Writes each changed item one at a time with code 6 while moving the progress bar across AvgBar
  ''' points from BarValue; returns False on cancel or when the user declines a retry.
  ''' </summary>
  Public Function WriteConfig(ByVal BarValue As Byte, ByVal AvgBar As Byte) As Boolean
        ' Progress step per item, e.g. AvgBar 20 over 10 items gives 2, so item 3 shows BarValue +
        ' 6.
        Dim timeValue As Double = AvgBar / ConfigList.Count
        For index As Short = 0 To ConfigList.Count - 1
            If ConfigList(index).IndataValue <> ConfigList(index).ModValue Then
                debugPrint("写入参数地址" & ConfigList(index).Address & vbTab & "新值是" & ConfigList(index).IndataValue _
            & vbTab & "旧值是" & ConfigList(index).ModValue, False)
                If CancelFlag = False Then


                    If ReadWriteData(0, 6, ConfigList(index).Address, ConfigList(index).IndataValue, 0) = False Then
                        If MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question) = MsgBoxResult.Retry Then
                            ' Stepping back one makes Next revisit the same item, so Retry repeats
                            ' the failed write.
                            index = index - 1
                        Else
                            Return False
                        End If
                    End If
                ElseIf CancelFlag Then
                    Return False
                End If
            End If
            If CancelFlag Then
                ' The flag is cleared here so the next write starts uncancelled.
                CancelFlag = False
                Return False
            End If
            ' The bar is updated only for values strictly between 0 and 100.
            If BarValue + CInt(index * timeValue) > 0 And BarValue + CInt(index * timeValue) < 100 Then ProgressBar.Value = BarValue + CInt(index * timeValue)

        Next

        Return True
    End Function

  ''' <summary>
  ''' 纯软件按钮 用来恢复出厂设置
  ''' </summary>
  Public Sub InitValue()
    ' Restores defaults in memory only; a following WriteConfig sends those that differ from
    ' ModValue.
    Dim config As Config
        For Each config In Me.ConfigList
            config.IndataValue = config.InitValue
        Next
  End Sub

End Class

''' <summary>
''' One parameter: IndataValue is what is shown, saved to file and written, while ModValue tracks
''' the device.
''' </summary>
Public Class Config

  ''' <summary>
  ''' 名称
  ''' </summary>
    Public Property Name() As String

 ''' <summary>
  ''' 地址
  ''' </summary>
    Public Property Address() As UInt16

 ''' <summary>
  ''' 初始值
  ''' </summary>
    Public Property InitValue() As UInt16

  ''' <summary>
  ''' 修改值
  ''' </summary>
    Public Property ModValue() As UInt16


  ''' <summary>
  ''' 显示值
  ''' </summary>
    Public Property IndataValue() As UInt16

End Class

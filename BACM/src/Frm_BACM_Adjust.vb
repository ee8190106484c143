'***************************************
'*
'*  功能：模块校准：显示从模块读到的校准系数（CompanyJZ，BAC150CAN 为 CompanyJZ_BAC150CAN），修改后写回
'*
'***************************************
Public Class Frm_BACM_Adjust
    Inherits Frm_Page
    ''' <summary>
    ''' Every 500 ms the rows are redisplayed from JZSJData, unless the user has started editing.
    ''' </summary>
    Private WithEvents Tmr As New Timer With {.Interval = 500}
    Private WithEvents BtnWrite As New Button
    ''' <summary>
    ''' 修改后不再跟随读到的数据，写入后恢复
    ''' </summary>
    Private 已改 As Boolean

    Protected Overrides Function 数据() As UShort()
        ' Because of this override, ReadValue and WriteValue in Frm_Page work on JZSJData instead
        ' of IndataConfig.
        Return JZSJData
    End Function

    Protected Overrides Sub Build()
        ' Rows cover member values 0 through CompanyJZ.总数 - 1 of the chosen enum.
        AddRows(IIf(ModName = "BAC150CAN", GetType(CompanyJZ_BAC150CAN), GetType(CompanyJZ)), 0, CompanyJZ.总数 - 1)
        For Each r As EditConfig_ In Rows.Values
            ' Any edit in any row stops the periodic refresh, so the timer cannot overwrite what
            ' the user typed.
            AddHandler r.CValueChange, Sub() 已改 = True
        Next
        BtnWrite.Text = 文字("写入", "Write")
        BtnWrite.Location = New Point(360, 下一行)
        Controls.Add(BtnWrite)
        ' ReadJZData stays set while the page is open; it is cleared in FormClosed.
        ComCmd.ReadJZData = True
        Tmr.Start()
    End Sub

    Protected Overrides Sub ReadValue()
        MyBase.ReadValue()
        已改 = False
    End Sub

    Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
        If Not 已改 Then ReadValue()
    End Sub

    ''' <summary>
    ''' 保留的系数按读到的值一并写回
    ''' </summary>
    Private Sub BtnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnWrite.Click
        WriteValue()
        ' WriteValue must run first: it stores the edits into JZSJData, and then the whole block,
        ' including slots that have no row, is copied into JZDataBuf for sending.
        JZDataBuf = New Long(IIf(ModName = "BAC150CAN", CompanyJZ_BAC150CAN.总数, CompanyJZ.总数) - 1) {}
        Array.Copy(JZSJData, JZDataBuf, JZDataBuf.Length)
        ' Assigning the start address to WriteJZData requests the write.
        ComCmd.WriteJZData = Addr_CompanyJZ
        已改 = False
    End Sub

    Private Sub Frm_BACM_Adjust_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Tmr.Dispose()
        ComCmd.ReadJZData = False
    End Sub
End Class

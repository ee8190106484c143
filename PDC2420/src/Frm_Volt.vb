''' <summary>
''' Binds the protection settings held in the shared BigConfig_All.ConfigList to this form's check
''' boxes and EditConfig controls. On load it sets the first control's fixed range, applies captions
''' for the current language, then fills the controls with ReadValue. WriteValue copies the controls
''' back to config when the form closes, and also when the form is re-enabled while ReadValueFlag is
''' off. Each protection check box enables its own panel. The value-change handlers rebuild the
''' displayed volts or amps from a threshold and the rated value it is scaled against.
''' </summary>
Public Class Frm_Volt
    Private Sub Frm_Volt_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Re-enabling picks the direction from the global ReadValueFlag: True reloads the controls
        ' from config, and anything else pushes the control values into config. Disabling does
        ' nothing.
        If Me.Enabled = True Then
            If ReadValueFlag = True Then
                ReadValue()
            Else
                WriteValue()
            End If
        Else

        End If
    End Sub

    Private Sub Frm_Volt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing commits the controls to config, so edits are kept without a separate save step.
        WriteValue()
    End Sub


    Private Sub Frm_Volt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Linguister()

        ' The number limits 22–28 and the track limits 2200–2800 differ by a factor of 100. That
        ' is the same scale as the 2400 that ReadValue assigns, shown in CRange as 24.00 V.
        Me.EditConfig_1.CNumMin = 22
        Me.EditConfig_1.CNumMax = 28
        Me.EditConfig_1.CTrackMax = 2800
        Me.EditConfig_1.CTrackMin = 2200
        Me.EditConfig_1.CRange = "(22.00-28.00)V"

        Call ReadValue()
    End Sub

    ''' <summary>
    ''' Each check box maps to a config flag, where 1 means on and anything else means off. Each
    ''' protection group holds its flag (使能), threshold (值) and delay (延时) in turn. Any
    ''' exception is shown in a message box and not rethrown, so the fields read before it keep
    ''' their new values.
    ''' </summary>
    Private Sub ReadValue()
        Try
            Me.CheckBox1.Checked = IIf(BigConfig_All.ConfigList(Config_All.过压保护使能).IndataValue = 1, True, False)
            Me.CheckBox2.Checked = IIf(BigConfig_All.ConfigList(Config_All.欠压保护使能).IndataValue = 1, True, False)
            Me.CheckBox3.Checked = IIf(BigConfig_All.ConfigList(Config_All.过流保护使能).IndataValue = 1, True, False)
            Me.CheckBox4.Checked = IIf(BigConfig_All.ConfigList(Config_All.过温保护使能).IndataValue = 1, True, False)

            ' Rated voltage is never read from config. It is fixed at 2400 here, and WriteValue
            ' never stores EditConfig_1, so it exists only on this form.
            Me.EditConfig_1.CValue = 2400

            ' A rated current below 10 is shown as 10. For example, a stored 4 becomes 10, and the
            ' next WriteValue stores that 10, so the floor reaches config.
            Me.EditConfig_2.CValue = IIf(BigConfig_All.ConfigList(Config_All.额定输出电流).IndataValue < 10, 10, BigConfig_All.ConfigList(Config_All.额定输出电流).IndataValue)

            Me.EditConfig_3.CValue = BigConfig_All.ConfigList(Config_All.过压保护值).IndataValue
            Me.EditConfig_4.CValue = BigConfig_All.ConfigList(Config_All.过压保护延时).IndataValue

            ' The under-voltage threshold is clamped to 10..120, so 150 becomes 120, 5 becomes 10
            ' and 60 stays 60. As with the current floor, WriteValue later saves the clamped
            ' value.
            If BigConfig_All.ConfigList(Config_All.欠压保护值).IndataValue > 120 Then
                Me.EditConfig_5.CValue = 120
            ElseIf BigConfig_All.ConfigList(Config_All.欠压保护值).IndataValue < 10 Then
                Me.EditConfig_5.CValue = 10
            Else
                Me.EditConfig_5.CValue = BigConfig_All.ConfigList(Config_All.欠压保护值).IndataValue
            End If


            Me.EditConfig_6.CValue = BigConfig_All.ConfigList(Config_All.欠压保护延时).IndataValue

            Me.EditConfig_7.CValue = BigConfig_All.ConfigList(Config_All.过流保护值).IndataValue
            Me.EditConfig_8.CValue = BigConfig_All.ConfigList(Config_All.过流保护延时).IndataValue

            Me.EditConfig_9.CValue = BigConfig_All.ConfigList(Config_All.过温保护值).IndataValue
            Me.EditConfig_10.CValue = BigConfig_All.ConfigList(Config_All.过温保护延时).IndataValue

            Me.EditConfig_11.CValue = BigConfig_All.ConfigList(Config_All.保护重启延时).IndataValue


        Catch Err As Exception
            ' The message names this form and method. Controls after the failing line keep
            ' whatever values they held before.
            MsgBox(Err.Message & vbCr & "Error:" & Me.Name & ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub WriteValue()
        ' Check boxes are stored as 1 or 0, and ReadValue treats only 1 as on. There is no Try
        ' here, so an exception stops the write partway and reaches the calling event handler.
        BigConfig_All.ConfigList(Config_All.过压保护使能).IndataValue = IIf(CheckBox1.Checked, 1, 0)
        BigConfig_All.ConfigList(Config_All.欠压保护使能).IndataValue = IIf(CheckBox2.Checked, 1, 0)
        BigConfig_All.ConfigList(Config_All.过流保护使能).IndataValue = IIf(CheckBox3.Checked, 1, 0)
        BigConfig_All.ConfigList(Config_All.过温保护使能).IndataValue = IIf(CheckBox4.Checked, 1, 0)

        BigConfig_All.ConfigList(Config_All.额定输出电流).IndataValue = Me.EditConfig_2.CValue


        BigConfig_All.ConfigList(Config_All.过压保护值).IndataValue = Me.EditConfig_3.CValue
        BigConfig_All.ConfigList(Config_All.过压保护延时).IndataValue = Me.EditConfig_4.CValue
        BigConfig_All.ConfigList(Config_All.欠压保护值).IndataValue = Me.EditConfig_5.CValue
        BigConfig_All.ConfigList(Config_All.欠压保护延时).IndataValue = Me.EditConfig_6.CValue


        BigConfig_All.ConfigList(Config_All.过流保护值).IndataValue = Me.EditConfig_7.CValue
        BigConfig_All.ConfigList(Config_All.过流保护延时).IndataValue = Me.EditConfig_8.CValue

        BigConfig_All.ConfigList(Config_All.过温保护值).IndataValue = Me.EditConfig_9.CValue
        BigConfig_All.ConfigList(Config_All.过温保护延时).IndataValue = Me.EditConfig_10.CValue

        BigConfig_All.ConfigList(Config_All.保护重启延时).IndataValue = Me.EditConfig_11.CValue

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Each panel's enabled state follows its check box, so a disabled protection's threshold
        ' and delay cannot be edited. WriteValue still stores their values.
        Me.Panel1.Enabled = Me.CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Me.Panel2.Enabled = Me.CheckBox2.Checked

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        Me.Panel3.Enabled = Me.CheckBox3.Checked
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        Me.Panel4.Enabled = Me.CheckBox4.Checked
    End Sub

    Private Sub Linguister()
        ' Anything other than the two Chinese language values falls back to English. The four
        ' groups share the same "Set Value"/"Delay" captions because the check box above each
        ' group names it.
        If NorleNix.Common.Language = NorleNix.Common._Language.简体中文 Then
            Me.CheckBox1.Text = "过压保护"
            Me.CheckBox2.Text = "欠压保护"
            Me.CheckBox3.Text = "过流保护"
            Me.CheckBox4.Text = "过温保护"

            Me.EditConfig_1.CName = "额定输出电压"
            Me.EditConfig_2.CName = "额定输出电流"
            Me.EditConfig_3.CName = "设置值"
            Me.EditConfig_4.CName = "延时值"
            Me.EditConfig_5.CName = "设置值"
            Me.EditConfig_6.CName = "延时值"
            Me.EditConfig_7.CName = "设置值"
            Me.EditConfig_8.CName = "延时值"
            Me.EditConfig_9.CName = "设置值"
            Me.EditConfig_10.CName = "延时值"
            Me.EditConfig_11.CName = "保护重启延时"

            Me.GroupBox0.Text = "设置"

        ElseIf NorleNix.Common.Language = NorleNix.Common._Language.繁体中文 Then
            Me.CheckBox1.Text = "過壓保護"
            Me.CheckBox2.Text = "欠壓保護"
            Me.CheckBox3.Text = "過流保護"
            Me.CheckBox4.Text = "過溫保護"

            Me.EditConfig_1.CName = "額定輸出電壓"
            Me.EditConfig_2.CName = "額定輸出電流"
            Me.EditConfig_3.CName = "設置值"
            Me.EditConfig_4.CName = "延時值"
            Me.EditConfig_5.CName = "設置值"
            Me.EditConfig_6.CName = "延時值"
            Me.EditConfig_7.CName = "設置值"
            Me.EditConfig_8.CName = "延時值"
            Me.EditConfig_9.CName = "設置值"
            Me.EditConfig_10.CName = "延時值"
            Me.EditConfig_11.CName = "保護重啓延時"

            Me.GroupBox0.Text = "設置"
        Else
            Me.CheckBox1.Text = "Over Volt"
            Me.CheckBox2.Text = "Under Volt"
            Me.CheckBox3.Text = "Over Current"
            Me.CheckBox4.Text = "Over Temperature"

            Me.EditConfig_1.CName = "Voltage"
            Me.EditConfig_2.CName = "Max Current"
            Me.EditConfig_3.CName = "Set Value"
            Me.EditConfig_4.CName = "Delay"
            Me.EditConfig_5.CName = "Set Value"
            Me.EditConfig_6.CName = "Delay"
            Me.EditConfig_7.CName = "Set Value"
            Me.EditConfig_8.CName = "Delay"
            Me.EditConfig_9.CName = "Set Value"
            Me.EditConfig_10.CName = "Delay"
            Me.EditConfig_11.CName = "Protect Restart"

            Me.GroupBox0.Text = "Setting"
        End If
    End Sub

    Private Sub EditConfig_2_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_2.CValueChange
        ' The over-current display is scaled by the rated current, so a change to rated current
        ' must refresh it.
        EditConfig_7_CValueChange(Nothing, Nothing)
    End Sub

    Private Sub EditConfig_1_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_1.CValueChange
        ' Both voltage thresholds are displayed against rated voltage, so a change to it refreshes
        ' the over-voltage and under-voltage views.
        Call EditConfig_3_CValueChange(Nothing, Nothing)
        Call EditConfig_5_CValueChange(Nothing, Nothing)
    End Sub
    Private Sub EditConfig_3_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_3.CValueChange
        ' The view is the raw value and unit, followed by rated voltage × threshold / 10000 in
        ' volts. With rated 2400 and threshold 110, that is 2400 × 110 / 10000 = 26.40, shown as
        ' "(26.40V)".
        Me.EditConfig_3.CView = Me.EditConfig_3.CValue & Me.EditConfig_3.CUnit & "(" & Format(Me.EditConfig_1.CValue * Me.EditConfig_3.CValue / 10000, "0.00") & "V)"
    End Sub

    Private Sub EditConfig_5_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_5.CValueChange
        ' This uses the same scaling as the over-voltage view. A threshold of 90 against rated
        ' 2400 gives 2400 × 90 / 10000 = 21.60 V.
        Me.EditConfig_5.CView = Me.EditConfig_5.CValue & Me.EditConfig_5.CUnit & "(" & Format(Me.EditConfig_1.CValue * Me.EditConfig_5.CValue / 10000, "0.00") & "V)"

    End Sub

    Private Sub EditConfig_7_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_7.CValueChange
        ' The view is rated current × threshold / 10000 in amps. For example, rated 500 with
        ' threshold 120 gives 500 × 120 / 10000 = 6.00 A.
        Me.EditConfig_7.CView = Me.EditConfig_7.CValue & Me.EditConfig_7.CUnit & "(" & Format(Me.EditConfig_2.CValue * Me.EditConfig_7.CValue / 10000, "0.00") & "A)"

    End Sub
End Class

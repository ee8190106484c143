' Shows live power-supply readings on a timer. Each tick blanks the view through InitView when
' Common reports a communication error. Otherwise it formats voltage, current, temperature,
' accumulated run time and output energy from RealTimeData, shows the fault-status labels and
' copies the version strings from Common. Each tick also sets Common.ComCmd.ReadMonitorData to the
' opposite of WConfig. Load starts the timer and calls Linguister, which picks caption text for
' the current Common.Language; SetTip makes the same choice for tooltips.
Imports NorleNix

Public Class Frm_GensState
    ''' <summary>
    ''' Scratch value reused within one tick: it first holds the combined run-time count, then the
    ''' combined energy count.
    ''' </summary>
    Private timeLong As ULong
    ''' <summary>
    ''' Temperature after the Cint16 conversion; the range check and the displayed text use it.
    ''' </summary>
    Private temp As Integer

    ''' <summary>
    ''' Each array is declared with upper bound 20, so it holds 21 elements, indexes 0 to 20.
    ''' </summary>
    Public Alarms1Str(20) As String
    Public Alarms2Str(20) As String
    Public Alarms3Str(20) As String
    Public Alarms4Str(20) As String
    Public Alarms5Str(20) As String

    Private ConfigSensorStr(5) As String
    Private InputStr(5) As String
    Private OutputStr(5) As String
    Private WHStr(9) As String
    Private AlarmLbl(4) As String
    Private FlexibleFlowUnit As String
    Private FlowUnit As UShort
    Private Capacity As Integer

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped while the tick runs and restarted in Finally, so ticks never
        ' overlap and polling resumes even after an exception. The Catch is empty, so a failed
        ' tick can leave the labels partly updated.
        Timer1.Enabled = False

        ' Monitor data is requested only while WConfig is false.
        If Common.ComCmd.WConfig Then
            Common.ComCmd.ReadMonitorData = False
        Else
            Common.ComCmd.ReadMonitorData = True
        End If

        Try
            If (Common.ComData_Err Or Common.Com_Err) Then
                InitView()
            Else
                ' Two reserved raw values show as "++++" or "####". Any other value is in
                ' hundredths, so a raw 1234 shows "12.34 V".
                If (RealTimeData(Monitor.输出电压) = &H7FFF) Then
                    LblV_11.Text = "++++" & " V"
                ElseIf (RealTimeData(Monitor.输出电压) = &H7FFE) Then
                    LblV_11.Text = "####" & " V"
                Else
                    LblV_11.Text = Format(RealTimeData(Monitor.输出电压) / 100, "###0.00") & " V"
                End If

                ' Same scheme as voltage: a raw 250 shows "2.50 A".
                If (RealTimeData(Monitor.输出电流) = &H7FFF) Then
                    LblV_12.Text = "++++" & " A"
                ElseIf (RealTimeData(Monitor.输出电流) = &H7FFE) Then
                    LblV_12.Text = "####" & " A"
                Else
                    LblV_12.Text = Format(RealTimeData(Monitor.输出电流) / 100, "###0.00") & " A"
                End If

                ' The marker checks use the raw word, while the range check and the display use
                ' temp. A temp above 400 or below -100 shows "- - -", so 401 is rejected and 400
                ' shows "400 ℃".
                temp = Cint16(RealTimeData(Monitor.温度))
                If (RealTimeData(Monitor.温度) = &H7FFF) Then
                    LblV_13.Text = "++++" & " ℃"
                ElseIf (RealTimeData(Monitor.温度) = &H7FFE) Then
                    LblV_13.Text = "####" & " ℃"
                ElseIf temp > 400 Or temp < -100 Then
                    LblV_13.Text = "- - -"
                Else
                    LblV_13.Text = Format(temp, "###0") & " ℃"
                End If

                ' The high and low words form one count. The markers only match when both
                ' words hold the same marker.
                timeLong = RealTimeData(Monitor.累计运行时间_高) * 65536.0 + RealTimeData(Monitor.累计运行时间_低)
                ' The count is shown as hours and minutes. For example, high 1 and low 30 give
                ' 65566, shown as "1092:46 (HH:mm)"; the hour part is not limited to two digits.
                If timeLong = &H7FFF7FFF Then
                    LblV_14.Text = "++++"
                ElseIf timeLong = &H7FFE7FFE Then
                    LblV_14.Text = "####"
                Else
                    LblV_14.Text = Format(timeLong \ 60, "00") & ":" _
                                     & Format(timeLong Mod 60, "00") & " (HH:mm)"
                End If

                ' The energy count is combined the same way and shown in thousandths, so a total
                ' of 12345 shows "12.345 kWh".
                timeLong = RealTimeData(Monitor.累计输出电能_高) * 65536.0 + RealTimeData(Monitor.累计输出电能_低)
                If timeLong = &H7FFF7FFF Then
                    LblV_15.Text = "++++"
                ElseIf timeLong = &H7FFE7FFE Then
                    LblV_15.Text = "####"
                Else
                    LblV_15.Text = Format(timeLong / 1000, "0.000") & " kWh"
                End If

                ' InitView hides FlowLayoutPanel1 on error, so the first good reading after an
                ' error makes it visible again here.
                GroupBox2.Visible = True
                FlowLayoutPanel1.Visible = True
                ' The status word is a bit set. Label1 shows only when no bit is set, and bits 1,
                ' 2, 4 and 8 (&O10 is octal) each show their own label, so several can show at
                ' once. For example, a value of 5 shows both Label2 and Label4.
                Label1.Visible = (RealTimeData(Monitor.故障状态) = 0)
                Label2.Visible = CBool(RealTimeData(Monitor.故障状态) And &O1)
                Label3.Visible = CBool(RealTimeData(Monitor.故障状态) And &O2)
                Label4.Visible = CBool(RealTimeData(Monitor.故障状态) And &O4)
                Label5.Visible = CBool(RealTimeData(Monitor.故障状态) And &O10)

                Label8.Text = Common.MonitorVersion
                Label9.Text = Common.MonitorSofVersionDate
                Label10.Text = Common.MonitorHardVersion
                Label11.Text = Common.MonitorHardVersionDate

            End If
        Catch ex As Exception
        Finally
            Timer1.Enabled = True
        End Try
    End Sub

    Private Sub InitView()
        ' Runs on any communication error. Every reading and version label shows dashes and the
        ' fault-label panel stays hidden until the next good tick.
        LblV_11.Text = "- - -"
        LblV_12.Text = "- - -"
        LblV_13.Text = "- - -"
        LblV_14.Text = "- - -"
        LblV_15.Text = "- - -"

        Label8.Text = "- - -"
        Label9.Text = "- - -"
        Label10.Text = "- - -"
        Label11.Text = "- - -"

        FlowLayoutPanel1.Visible = False
    End Sub

    Private Sub Frm_GensState_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Polling starts when the form loads, and captions are set once here through Linguister.
        Timer1.Enabled = True
        ReadModdataCount = -1
        Linguister()
    End Sub

    Private Sub PictureBox10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Mbtn As System.Windows.Forms.PictureBox
        Mbtn = CType(sender, System.Windows.Forms.PictureBox)
        ' Pressed state uses the same colour as release but with alpha 100, so the box is more
        ' opaque while held. MouseUp drops the alpha to 50 and MouseLeave clears the colour.
        Mbtn.BackColor = Color.FromArgb(100, &HAC, 0, &HF7)
    End Sub

    ''' <summary>
    ''' Any language other than the two Chinese ones falls back to the English text.
    ''' </summary>
    Private Sub SetTip(ByRef pic As System.Windows.Forms.PictureBox, ByVal str_C As String, ByVal str_TW As String, ByVal str_E As String)
        If Common.Language = Common._Language.简体中文 Then
            ToolTip1.SetToolTip(pic, str_C)
        ElseIf Common.Language = Common._Language.繁体中文 Then
            ToolTip1.SetToolTip(pic, str_TW)
        Else
            ToolTip1.SetToolTip(pic, str_E)
        End If
    End Sub
    Private Sub PictureBox10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Mbtn As System.Windows.Forms.PictureBox
        Mbtn = CType(sender, System.Windows.Forms.PictureBox)
        Mbtn.BackColor = Color.Transparent
    End Sub
    Private Sub PictureBox10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Mbtn As System.Windows.Forms.PictureBox
        Mbtn = CType(sender, System.Windows.Forms.PictureBox)
        Mbtn.BackColor = Color.FromArgb(50, &HAC, 0, &HF7)
    End Sub
    ''' <summary>
    ''' Sets only the static captions; the value labels are filled by the timer. The English branch
    ''' serves every Common.Language value other than the two Chinese ones.
    ''' </summary>
    Private Sub Linguister()
        If Common.Language = Common._Language.简体中文 Then    'Simplified Chinese
            GroupBox1.Text = "电源信息"

            LblC_11.Text = "输出电压"

            LblC_12.Text = "输出电流"

            LblC_13.Text = "温度"

            LblC_14.Text = "累计运行时间"

            LblC_15.Text = "累计输出电能"

            GroupBox2.Text = "状态"

            Label1.Text = "正常"

            Label2.Text = "过压"

            Label3.Text = "欠压"

            Label4.Text = "过流"

            Label5.Text = "过温"

            GroupBox4.Text = "版本信息"

            Label8_1.Text = "软件版本："

            Label9_1.Text = "软件发布日期："

            Label10_1.Text = "硬件版本："

            Label11_1.Text = "硬件发布日期："
        ElseIf Common.Language = Common._Language.繁体中文 Then        'Traditional Chinese
            GroupBox1.Text = "電源資訊"

            LblC_11.Text = "輸出電壓"

            LblC_12.Text = "輸出電流"

            LblC_13.Text = "溫度"

            LblC_14.Text = "累計運行時間"

            LblC_15.Text = "累計輸出電能"

            GroupBox2.Text = "狀態"

            Label1.Text = "正常"

            Label2.Text = "過壓"

            Label3.Text = "欠壓"

            Label4.Text = "過流"

            Label5.Text = "過溫"

            GroupBox4.Text = "版本信息"

            Label8_1.Text = "軟件版本："

            Label9_1.Text = "軟件發布日期："

            Label10_1.Text = "硬件版本："

            Label11_1.Text = "硬件發布日期："
        Else
            GroupBox1.Text = "Power Info"

            LblC_11.Text = "Voltage"

            LblC_12.Text = "Current"

            LblC_13.Text = "Temperature"

            LblC_14.Text = "Total Supply Time"

            LblC_15.Text = "Total Output"

            GroupBox2.Text = "Status"

            Label1.Text = "Normal"

            Label2.Text = "Over Volt"

            Label3.Text = "Under Volt"

            Label4.Text = "Over Current"

            Label5.Text = "Over Temperature"

            GroupBox4.Text = "Version Information"

            Label8_1.Text = "Software Version:"

            Label9_1.Text = "Software Issue Date:"

            Label10_1.Text = "Hardware Version:"

            Label11_1.Text = "Hardware Issue Date:"

        End If
    End Sub
End Class

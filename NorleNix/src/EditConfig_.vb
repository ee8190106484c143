''' <summary>
''' One edit row: name, track bar over the stored value, number box (value / CNTScale), range text
''' and view text. The stored value is kept as set; the editors show it clamped to their ranges.
''' </summary>
Public Class EditConfig_
    Inherits UserControl

    Public Enum CVType
        CVList      '显示文字由窗体通过CView给出
        CValue      '显示数值和单位
    End Enum

    Public Event CValueChange(ByVal sender As Object, ByVal e As EventArgs)

    Private lblName As New Label With {.AutoSize = True, .Location = New Point(0, 8)}
    Private WithEvents trkValue As New TrackBar With {.AutoSize = False, .TickStyle = TickStyle.None, .Location = New Point(100, 2), .Size = New Size(200, 25)}
    Private WithEvents numValue As New NumericUpDown With {.Location = New Point(340, 4), .Width = 70}
    Private lblRange As New Label With {.AutoSize = True, .Location = New Point(440, 8)}
    Private lblView As New Label With {.Width = 110, .Dock = DockStyle.Right, .TextAlign = ContentAlignment.MiddleRight}

    Private mValue As Long          '存储值(原始单位)
    Private mScale As Long = 1      '存储值/显示值的比例
    Private mUnit As String = ""
    Private mStyle As CVType = CVType.CValue
    Private mNumMove, mRangeMove As Long
    Private Busy As Boolean         '正在同步两个编辑框，不回写

    Public Sub New()
        Me.Size = New Size(650, 29)
        Me.Controls.AddRange(New Control() {lblName, trkValue, numValue, lblRange, lblView})
    End Sub

    Public Property CName() As String
        Get
            Return lblName.Text
        End Get
        Set(ByVal value As String)
            lblName.Text = value
        End Set
    End Property

    Public Property CRange() As String
        Get
            Return lblRange.Text
        End Get
        Set(ByVal value As String)
            lblRange.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The view text; a form may overwrite it in its CValueChange handler.
    ''' </summary>
    Public Property CView() As String
        Get
            Return lblView.Text
        End Get
        Set(ByVal value As String)
            lblView.Text = value
        End Set
    End Property

    Public Property CUnit() As String
        Get
            Return mUnit
        End Get
        Set(ByVal value As String)
            mUnit = value
            Sync()
        End Set
    End Property

    Public Property CViewStyle() As CVType
        Get
            Return mStyle
        End Get
        Set(ByVal value As CVType)
            mStyle = value
            Sync()
        End Set
    End Property

    Public Property CNTScale() As Long
        Get
            Return mScale
        End Get
        Set(ByVal value As Long)
            mScale = value
            Sync()
        End Set
    End Property

    Public Property CTrackMin() As Double
        Get
            Return trkValue.Minimum
        End Get
        Set(ByVal value As Double)
            Busy = True     '缩小范围会移动编辑框，不回写
            trkValue.Minimum = CInt(value)
            Sync()
        End Set
    End Property

    Public Property CTrackMax() As Double
        Get
            Return trkValue.Maximum
        End Get
        Set(ByVal value As Double)
            Busy = True
            trkValue.Maximum = CInt(value)
            Sync()
        End Set
    End Property

    Public Property CNumMin() As Double
        Get
            Return numValue.Minimum
        End Get
        Set(ByVal value As Double)
            Busy = True
            numValue.Minimum = CDec(value)
            Sync()
        End Set
    End Property

    Public Property CNumMax() As Double
        Get
            Return numValue.Maximum
        End Get
        Set(ByVal value As Double)
            Busy = True
            numValue.Maximum = CDec(value)
            Sync()
        End Set
    End Property

    Public Property CNumIncrement() As Double
        Get
            Return numValue.Increment
        End Get
        Set(ByVal value As Double)
            numValue.Increment = CDec(value)
        End Set
    End Property

    '小数位数
    Public Property CNumPoint() As Double
        Get
            Return numValue.DecimalPlaces
        End Get
        Set(ByVal value As Double)
            numValue.DecimalPlaces = CInt(value)
            Sync()
        End Set
    End Property

    '数值框向右移动的像素
    Public Property CNumRightMove() As Long
        Get
            Return mNumMove
        End Get
        Set(ByVal value As Long)
            mNumMove = value
            numValue.Left = CInt(340 + value)
        End Set
    End Property

    '范围文字向右移动的像素
    Public Property CRangeRightMove() As Long
        Get
            Return mRangeMove
        End Get
        Set(ByVal value As Long)
            mRangeMove = value
            lblRange.Left = CInt(440 + value)
        End Set
    End Property

    ''' <summary>
    ''' Setting it moves both editors and raises CValueChange, after the view text is refreshed.
    ''' </summary>
    Public Property CValue() As Long
        Get
            Return mValue
        End Get
        Set(ByVal value As Long)
            mValue = value
            Sync()
            RaiseEvent CValueChange(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Shows the stored value in both editors (clamped to their ranges) and, in CValue style, in the view.
    ''' </summary>
    Private Sub Sync()
        Busy = True
        trkValue.Value = CInt(Math.Max(trkValue.Minimum, Math.Min(trkValue.Maximum, mValue)))
        numValue.Value = Math.Max(numValue.Minimum, Math.Min(numValue.Maximum, CDec(mValue) / mScale))
        If mStyle = CVType.CValue Then lblView.Text = (mValue / mScale).ToString("F" & numValue.DecimalPlaces) & mUnit
        Busy = False
    End Sub

    Private Sub trkValue_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles trkValue.ValueChanged
        If Not Busy Then CValue = trkValue.Value
    End Sub

    Private Sub numValue_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numValue.ValueChanged
        If Not Busy Then CValue = CLng(numValue.Value * mScale)
    End Sub

    ''' <summary>
    ''' Under Mono a keystroke in the number box is not always counted as an edit, and then no
    ''' ValueChanged follows: on leaving the box the row takes what the box shows (Return already does).
    ''' </summary>
    Private Sub numValue_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles numValue.Leave
        numValue.Value = Math.Max(numValue.Minimum, Math.Min(numValue.Maximum, CDec(Val(numValue.Text))))
    End Sub
End Class

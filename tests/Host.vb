' What the tests share: the link and host controls as FrmMain sets them up before a cycle runs, the
' cycle as FrmMain's work timer runs it, and the answers to the message boxes the program shows.
Public Module Host
    ''' <summary>
    ''' FrmMain_Load's progress bar and cancel button, a fresh command set, and, given a device, the
    ''' port menu's choice of the stand-in at module address 1.
    ''' </summary>
    Public Sub Connect(Optional d As Device = Nothing)
        NorleNix.Common.ProgressBar = New ToolStripProgressBar
        NorleNix.Common.BtnCancel = New Button
        NorleNix.Common.ComCmd = New NorleNix.Common.Cmd
        If d Is Nothing Then Exit Sub
        NorleNix.Common.PortName = d.Port
        NorleNix.Common.USB_Com = False
        NorleNix.Common.ModAddr = 1
        NorleNix.Common.OpenCom()
    End Sub

    ''' <summary>
    ''' Runs tick (FrmMain's work timer) until done() holds, answering the message boxes it shows;
    ''' returns how many there were.
    ''' </summary>
    Public Function Cycle(tick As Action, done As Func(Of Boolean), Optional times As Integer = 40) As Integer
        Using m As New MsgAnswer
            For i As Integer = 1 To times
                tick()
                If done() Then Return m.Count
            Next
        End Using
        Throw New Xunit.Sdk.XunitException("the cycle did not finish")
    End Function
End Module

''' <summary>Answers the program's message boxes: a timer on the test's thread (it ticks in the
''' box's own message loop) closes every open message box and counts them.</summary>
Public Class MsgAnswer
    Implements IDisposable
    ''' <summary>The captions of the message boxes, in the order they opened.</summary>
    Public Captions As New List(Of String)
    Public ReadOnly Property Count As Integer
        Get
            Return Captions.Count
        End Get
    End Property
    ''' <summary>A file dialog that opens is given this name and accepted.</summary>
    Public FileName As String
    Private WithEvents T As New System.Windows.Forms.Timer With {.Interval = 50}
    Public Sub New()
        T.Start()
    End Sub
    Private Sub T_Tick(sender As Object, e As EventArgs) Handles T.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().Name.Contains("MessageBox") Then Captions.Add(f.Text) : f.Close()
            If f.GetType().Name = "DialogForm" Then f.ActiveControl.Text = FileName : CType(f.AcceptButton, Button).PerformClick()
        Next
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        T.Dispose()
    End Sub
End Class

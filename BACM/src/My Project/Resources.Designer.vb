Namespace My.Resources

    ''' <summary>
    ''' 程序的资源：通信状态图标
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("BACM.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property 通信连接() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("通信连接"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 通信正常() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("通信正常"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 通信故障() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("通信故障"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

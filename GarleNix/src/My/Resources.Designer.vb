Namespace My.Resources

    ''' <summary>
    ''' The project's own resources (Resources.resx beside this file): the recording indicator
    ''' frames and the microphone and headphone toolbar images.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GarleNix.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property recording2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recording2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recording3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recording3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recording4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recording4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recording6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recording6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MIC1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MIC1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property headphone1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("headphone1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

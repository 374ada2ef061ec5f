Namespace My.Resources
    ''' <summary>
    ''' The pictures of My Project/Resources.resx, read as Bitmaps.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication11.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property no_medal() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("no_medal"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property speaker_icon_bit1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("speaker_icon_bit1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    ''' <summary>
    ''' Reads the images of My/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("TELSAZA.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property image4851() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image4851"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tn_earth4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tn_earth4"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

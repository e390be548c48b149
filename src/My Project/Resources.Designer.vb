Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PlayGTA5.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sc_logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sc_logo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property v_igg2_1024x768() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("v_igg2_1024x768"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("USB_GeschwindigkeitMesser.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property USB_GeschwindigkeitMesserK() As Byte()
            Get
                Return CType(ResourceManager.GetObject("USB_GeschwindigkeitMesserK"), Byte())
            End Get
        End Property

        Friend ReadOnly Property USB_GeschwindigkeitMesserKL() As Byte()
            Get
                Return CType(ResourceManager.GetObject("USB_GeschwindigkeitMesserKL"), Byte())
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    'Strongly typed access to My Project/Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("KeepNetworkAlive.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property connected() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("connected"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property disconnected() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("disconnected"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace

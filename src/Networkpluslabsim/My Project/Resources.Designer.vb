Namespace My.Resources

    ' The program's resources (My Project\Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Networkpluslabsim.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ' The hand cursor shown over a device in the network diagram.
        Friend ReadOnly Property Hand() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Hand"), Byte())
            End Get
        End Property
    End Module
End Namespace

' The project's My.Resources module: the tray icons of My Project\Resources.resx.
Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GalnoNia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Icon1() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Icon1"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Icon2() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Icon2"), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsPatchLoader.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _7za() As Byte()
            Get
                Return CType(ResourceManager.GetObject("_7za"), Byte())
            End Get
        End Property

        Friend ReadOnly Property CDIMAGE() As Byte()
            Get
                Return CType(ResourceManager.GetObject("CDIMAGE"), Byte())
            End Get
        End Property

        Friend ReadOnly Property icon_32() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("icon_32"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace

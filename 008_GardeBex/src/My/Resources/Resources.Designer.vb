Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("GardeBex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property bg1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bg1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TooLIco() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TooLIco"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ElraLio.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property black_icon2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("black_icon2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Icon 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property EZ116() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ116", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Icon 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property EZ124() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ124", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Icon 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property EZ148() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ148", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Icon 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property EZ164() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ164", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property gray_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gray_icon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property main() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("main", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property prnExit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("prnExit", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Icon 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property TooLIco() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("TooLIco", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace

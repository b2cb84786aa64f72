Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PririBex.Resources", GetType(Resources).Assembly)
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
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property citrus_48x48() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("citrus_48x48", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property citrus_accounting_4_8_2020_dec_05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("citrus_accounting_4_8_2020_dec_05", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property citrus_accounting_4_8_2020_dec_05_w500() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("citrus_accounting_4_8_2020_dec_05_w500", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property citrus_accounting_about_4_8_2020_dec_05_w500() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("citrus_accounting_about_4_8_2020_dec_05_w500", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property citrus1_icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("citrus1_icon", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property citruslogo_2019_feb_14_plain_xEt_icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("citruslogo_2019_feb_14_plain_xEt_icon", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property pellebex_icon_transparent_40dpi_2019_feb_15_8Im_icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pellebex_icon_transparent_40dpi_2019_feb_15_8Im_icon", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PririBex5_2019_Feb_14_withShadow_100dpi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PririBex5_2019_Feb_14_withShadow_100dpi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PririBex5_40dpi_bySolmelin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PririBex5_40dpi_bySolmelin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PririBex5_withShadow_50dpi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PririBex5_withShadow_50dpi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PririBex6_margin_96dpi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PririBex6-margin-96dpi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PririBex7_margin_96dpi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PririBex7_margin_96dpi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PririBex8_96dpi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PririBex8_96dpi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_white_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_white_background", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property orange_transparent_75px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("orange_transparent_75px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property solmelin_newlogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("solmelin_newlogo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

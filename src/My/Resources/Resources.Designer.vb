Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(ResourceNames.Lookup(0), GetType(Resources).Assembly)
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
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _259_close_12rollover1() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(32), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _259_close_12rollover2() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(80), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _260_collapse_12rollover1() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(128), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _260_collapse_12rollover2() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(182), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _261_expand_12rollover1() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(236), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _261_expand_12rollover2() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(286), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dalnonix_cb_botton() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(336), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.IO.UnmanagedMemoryStream similar to System.IO.MemoryStream.
        '''</summary>
        Friend ReadOnly Property dalnonix_error() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream(ResourceNames.Lookup(368), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dalnonix_gou() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(392), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dalnonix_skin() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(412), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dalnonix_ss_botton() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(434), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dalnonix_ss_top() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(466), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dalnonix_text() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(492), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dalnonix_text_1() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(514), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.IO.UnmanagedMemoryStream similar to System.IO.MemoryStream.
        '''</summary>
        Friend ReadOnly Property dalnonix_true() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream(ResourceNames.Lookup(540), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cg_timer_left1() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(562), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cg_timer_left2() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(594), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cg_timer_right1() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(626), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cg_timer_right2() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(660), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cg_timer_right3() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(694), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cg_timer_rili() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(728), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property daima0132() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(758), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property daima32() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(780), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DialogBoxErr() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(798), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DialogBoxJiXu() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(826), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DialogBoxOK() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(856), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DialogBoxTiShi() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(882), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property expand_alt_fill() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(914), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property print() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(948), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_minus() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(962), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_plus() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(990), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property u1715() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(1016), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property undo1() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(1030), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property undo2() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(1044), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property yufagaoliang() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(1058), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 保存() As System.Drawing.Bitmap
            Get
                Dim obj As System.Object = ResourceManager.GetObject(ResourceNames.Lookup(1086), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

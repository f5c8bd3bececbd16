Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("UV.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _001_a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001_a", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _001_b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001_b", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _001_c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001_c", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _001_d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001_d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _001_e() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001_e", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _002_a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_a", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _002_b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_b", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _002_c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_c", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _002_d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _002_e() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_e", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _003_a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_003_a", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _003_b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_003_b", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _003_c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_003_c", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _003_d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_003_d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _003_e() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_003_e", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _004_a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_a", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _004_b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_b", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _004_c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_c", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _004_d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _004_e() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_e", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _005_a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_a", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _005_b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_b", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _005_c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_c", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _005_d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _005_e() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_e", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property _7() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_7", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property a_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_47() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_47", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_49() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_49", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_52() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_52", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_53() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_53", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_71() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_71", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a1_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a1_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Garrorex_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Garrorex_logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_47() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_47", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_49() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_49", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_52() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_52", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_53() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_53", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_71() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_71", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b1_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b1_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_47() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_47", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_49() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_49", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_52() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_52", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_53() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_53", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_71() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_71", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c1_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c1_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property camera_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property camera_list_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera_list_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property controls_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("controls_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mellazo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mellazo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_47() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_47", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_49() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_49", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_52() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_52", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_53() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_53", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_71() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_71", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property d1_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d1_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property data_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_47() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_47", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_49() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_49", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_52() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_52", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_53() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_53", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_71() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_71", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property e1_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e1_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property General_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("General_logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_2L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_2L", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_obdalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_obdalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property NCMonitor() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("NCMonitor", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property pan_tilt_control_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pan_tilt_control_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property system_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("system_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ObdaLor16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ObdaLor16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property UltraView() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UltraView", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view_selection_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("view_selection_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ZenbeNix.Resources", GetType(Resources).Assembly)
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
            Set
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
        
        Friend ReadOnly Property _7() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_7", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property _8() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_8", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property a_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_161", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_181() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_181", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_201() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_201", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_261() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_261", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_271() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_271", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_341() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_341", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_361() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_361", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_381() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_381", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_401() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_401", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_51() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_51", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_571() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_571", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_591() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_591", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_621() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_621", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_671() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_671", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_681() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_681", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_691() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_691", resourceCulture)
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
        
        Friend ReadOnly Property a_711() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_711", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_72() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_72", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_751() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_751", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_761() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_761", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_771() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_771", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a_91() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_91", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_161", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_181() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_181", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_201() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_201", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_261() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_261", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_271() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_271", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_341() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_341", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_361() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_361", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_381() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_381", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_401() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_401", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_51() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_51", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_571() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_571", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_591() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_591", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_621() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_621", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_671() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_671", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_681() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_681", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_691() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_691", resourceCulture)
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
        
        Friend ReadOnly Property b_711() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_711", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_72() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_72", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_751() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_751", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_761() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_761", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_771() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_771", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property b_91() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("b_91", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_161", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_181() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_181", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_201() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_201", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_261() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_261", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_271() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_271", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_341() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_341", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_361() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_361", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_381() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_381", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_401() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_401", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_51() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_51", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_571() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_571", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_591() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_591", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_621() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_621", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_671() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_671", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_681() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_681", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_691() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_691", resourceCulture)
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
        
        Friend ReadOnly Property c_711() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_711", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_72() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_72", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_751() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_751", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_761() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_761", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_771() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_771", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property c_91() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_91", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property camera_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property camera_background1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera_background1", resourceCulture)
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
        
        Friend ReadOnly Property controls_background1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("controls_background1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_161", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_181() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_181", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_201() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_201", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_261() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_261", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_271() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_271", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_341() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_341", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_361() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_361", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_381() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_381", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_401() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_401", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_51() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_51", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_571() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_571", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_591() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_591", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_621() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_621", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_671() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_671", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_681() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_681", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_691() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_691", resourceCulture)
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
        
        Friend ReadOnly Property d_711() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_711", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_72() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_72", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_751() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_751", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_761() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_761", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_771() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_771", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property d_91() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("d_91", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property data_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property data_background1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_background1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_161", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_181() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_181", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_201() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_201", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_261() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_261", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_271() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_271", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_341() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_341", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_361() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_361", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_381() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_381", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_401() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_401", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_51() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_51", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_571() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_571", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_59", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_591() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_591", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_62", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_621() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_621", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_67", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_671() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_671", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_681() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_681", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_69", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_691() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_691", resourceCulture)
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
        
        Friend ReadOnly Property e_711() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_711", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_72() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_72", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_75() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_75", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_751() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_751", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_76", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_761() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_761", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_77() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_77", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_771() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_771", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property e_91() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_91", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Icon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property logo_obdalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_obdalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pan_tilt_control_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pan_tilt_control_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pan_tilt_control_background1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pan_tilt_control_background1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property view_selection_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("view_selection_background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property view_selection_background1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("view_selection_background1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Inscripciones.Resources", GetType(Resources).Assembly)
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
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _exit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_exit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A1_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A1_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A2_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A2_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A3_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A3_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFI_CUL_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFI_CUL_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFI_CUL_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFI_CUL_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFI_DIS_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFI_DIS_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFI_DIS_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFI_DIS_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_A1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_A1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_A2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_A2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_A3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_A3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_PINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_PINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_CUL_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_CUL_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_A1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_A1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_A2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_A2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_A3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_A3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_PINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_PINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFIN_DIS_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFIN_DIS_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Alta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Alta", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Aprobada1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Aprobada1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Aprobada2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Aprobada2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Aprobada3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Aprobada3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property B_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Baja() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Baja", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_A1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_A1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_A2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_A2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_A3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_A3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_PINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_PINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BAS_BIO_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BAS_BIO_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property buscar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("buscar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_A1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_A1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_A2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_A2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_A3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_A3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_PINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_PINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_BAS_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_BAS_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_A1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_A1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_A2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_A2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_A3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_A3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_PINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_PINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLI_FUN_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLI_FUN_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property correo_enviar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("correo_enviar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property correo_enviar2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("correo_enviar2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EC_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EC_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EnCurso() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnCurso", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EncursoRev() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EncursoRev", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exit2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("exit2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fondo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fondo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property inscribe1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inscribe1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Inscribe2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Inscribe2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Inscribe3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Inscribe3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property InscripcionxHoras() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InscripcionxHoras", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property InscripcionxMateria() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InscripcionxMateria", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property instrucciones_horario() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("instrucciones_horario", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property instrucciones_mapa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("instrucciones_mapa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property N_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_004_C1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_004_C1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PC_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PC_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PI_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PI_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PINO_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINO_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PorCursar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PorCursar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_A1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_A1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_A2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_A2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_A3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_A3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_PINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_PINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRE_RES_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRE_RES_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PreInscrita() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PreInscrita", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PreInscrita_NoAutorizada() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PreInscrita_NoAutorizada", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PreInscrita2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PreInscrita2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI__SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI__SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_A1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_A1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_A2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_A2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_A3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_A3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_PINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_PINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property QUI_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUI_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_001_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_001_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_002_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_002_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_003_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_003_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_004_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_004_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_018() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_018", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_020_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_020_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_021_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_021_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Común_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Común_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Común_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Común_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Común_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Común_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Común_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Común_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Común_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Común_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Común_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Común_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Común_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Común_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Optativa_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Optativa_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Optativa_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Optativa_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Optativa_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Optativa_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Optativa_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Optativa_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Optativa_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Optativa_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Optativa_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Optativa_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property R_Optativa_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_Optativa_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RC_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RE_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RE_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property regresar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("regresar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property regresar2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("regresar2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property regresar3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("regresar3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property regresar4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("regresar4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property regresar5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("regresar5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property regresar6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("regresar6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RepCur2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RepCur2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Reprobada() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reprobada", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_001_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_001_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_001_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_001_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_001_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_001_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_001_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_001_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_001_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_001_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_001_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_001_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_001_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_001_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_002_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_002_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_002_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_002_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_002_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_002_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_002_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_002_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_002_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_002_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_002_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_002_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_002_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_002_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_003_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_003_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_003_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_003_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_003_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_003_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_003_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_003_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_003_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_003_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_003_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_003_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_003_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_003_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_004_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_004_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_004_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_004_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_004_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_004_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_004_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_004_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_004_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_004_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_004_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_004_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_004_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_004_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_020_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_020_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_020_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_020_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_020_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_020_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_020_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_020_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_020_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_020_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_020_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_020_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_020_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_020_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_021_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_021_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_021_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_021_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_021_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_021_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_021_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_021_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_021_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_021_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_021_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_021_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RR_021_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RR_021_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property salir_n() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salir_n", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property salir_n_menu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salir_n_menu", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property salir_p() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salir_p", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property salir_p1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salir_p1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SD_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SD_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SigNivel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SigNivel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SinDerecho() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SinDerecho", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_001_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_001_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_002_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_002_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_003", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_003_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_003_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_004_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_004_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_020_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_020_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_021() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_021_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_021_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_Común() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_Común", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SN_Optativa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SN_Optativa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_A1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_A1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_A2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_A2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_A3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_A3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_PINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_PINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_SA_EC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_SA_EC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_SA_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_SA_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_SA_PI() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_SA_PI", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_SA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_SA_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_SA_RC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_SA_RC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_SA_RE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_SA_RE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_SA_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_SA_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOC_PRE_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOC_PRE_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ubicar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ubicar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

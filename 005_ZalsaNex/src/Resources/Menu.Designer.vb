Namespace Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Web.Application.StronglyTypedResourceProxyBuilder", "9.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Menu
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources.Menu", Global.System.Reflection.Assembly.Load("App_GlobalResources"))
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property m03() As String
            Get
                Return ResourceManager.GetString("m03", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04() As String
            Get
                Return ResourceManager.GetString("m04", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0401() As String
            Get
                Return ResourceManager.GetString("m0401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040101() As String
            Get
                Return ResourceManager.GetString("m040101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040102() As String
            Get
                Return ResourceManager.GetString("m040102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040103() As String
            Get
                Return ResourceManager.GetString("m040103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04010301() As String
            Get
                Return ResourceManager.GetString("m04010301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402() As String
            Get
                Return ResourceManager.GetString("m0402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040201() As String
            Get
                Return ResourceManager.GetString("m040201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04020101() As String
            Get
                Return ResourceManager.GetString("m04020101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010101() As String
            Get
                Return ResourceManager.GetString("m0402010101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010102() As String
            Get
                Return ResourceManager.GetString("m0402010102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010103() As String
            Get
                Return ResourceManager.GetString("m0402010103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010104() As String
            Get
                Return ResourceManager.GetString("m0402010104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04020102() As String
            Get
                Return ResourceManager.GetString("m04020102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010201() As String
            Get
                Return ResourceManager.GetString("m0402010201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010202() As String
            Get
                Return ResourceManager.GetString("m0402010202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010203() As String
            Get
                Return ResourceManager.GetString("m0402010203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04020103() As String
            Get
                Return ResourceManager.GetString("m04020103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010301() As String
            Get
                Return ResourceManager.GetString("m0402010301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010302() As String
            Get
                Return ResourceManager.GetString("m0402010302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010303() As String
            Get
                Return ResourceManager.GetString("m0402010303", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010304() As String
            Get
                Return ResourceManager.GetString("m0402010304", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04020104() As String
            Get
                Return ResourceManager.GetString("m04020104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010401() As String
            Get
                Return ResourceManager.GetString("m0402010401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010402() As String
            Get
                Return ResourceManager.GetString("m0402010402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402010403() As String
            Get
                Return ResourceManager.GetString("m0402010403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040202() As String
            Get
                Return ResourceManager.GetString("m040202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04020201() As String
            Get
                Return ResourceManager.GetString("m04020201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020101() As String
            Get
                Return ResourceManager.GetString("m0402020101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020102() As String
            Get
                Return ResourceManager.GetString("m0402020102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020103() As String
            Get
                Return ResourceManager.GetString("m0402020103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020104() As String
            Get
                Return ResourceManager.GetString("m0402020104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04020202() As String
            Get
                Return ResourceManager.GetString("m04020202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020201() As String
            Get
                Return ResourceManager.GetString("m0402020201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020202() As String
            Get
                Return ResourceManager.GetString("m0402020202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020203() As String
            Get
                Return ResourceManager.GetString("m0402020203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04020203() As String
            Get
                Return ResourceManager.GetString("m04020203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020301() As String
            Get
                Return ResourceManager.GetString("m0402020301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020302() As String
            Get
                Return ResourceManager.GetString("m0402020302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020303() As String
            Get
                Return ResourceManager.GetString("m0402020303", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04020204() As String
            Get
                Return ResourceManager.GetString("m04020204", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020401() As String
            Get
                Return ResourceManager.GetString("m0402020401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020402() As String
            Get
                Return ResourceManager.GetString("m0402020402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0402020403() As String
            Get
                Return ResourceManager.GetString("m0402020403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403() As String
            Get
                Return ResourceManager.GetString("m0403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040302() As String
            Get
                Return ResourceManager.GetString("m040302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04030201() As String
            Get
                Return ResourceManager.GetString("m04030201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020101() As String
            Get
                Return ResourceManager.GetString("m0403020101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020102() As String
            Get
                Return ResourceManager.GetString("m0403020102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020103() As String
            Get
                Return ResourceManager.GetString("m0403020103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020104() As String
            Get
                Return ResourceManager.GetString("m0403020104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020105() As String
            Get
                Return ResourceManager.GetString("m0403020105", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020106() As String
            Get
                Return ResourceManager.GetString("m0403020106", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020107() As String
            Get
                Return ResourceManager.GetString("m0403020107", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020108() As String
            Get
                Return ResourceManager.GetString("m0403020108", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04030202() As String
            Get
                Return ResourceManager.GetString("m04030202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020201() As String
            Get
                Return ResourceManager.GetString("m0403020201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020202() As String
            Get
                Return ResourceManager.GetString("m0403020202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020203() As String
            Get
                Return ResourceManager.GetString("m0403020203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020204() As String
            Get
                Return ResourceManager.GetString("m0403020204", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020205() As String
            Get
                Return ResourceManager.GetString("m0403020205", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020206() As String
            Get
                Return ResourceManager.GetString("m0403020206", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020207() As String
            Get
                Return ResourceManager.GetString("m0403020207", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020208() As String
            Get
                Return ResourceManager.GetString("m0403020208", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020209() As String
            Get
                Return ResourceManager.GetString("m0403020209", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020210() As String
            Get
                Return ResourceManager.GetString("m0403020210", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020211() As String
            Get
                Return ResourceManager.GetString("m0403020211", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020212() As String
            Get
                Return ResourceManager.GetString("m0403020212", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020213() As String
            Get
                Return ResourceManager.GetString("m0403020213", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04030203() As String
            Get
                Return ResourceManager.GetString("m04030203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020301() As String
            Get
                Return ResourceManager.GetString("m0403020301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403020302() As String
            Get
                Return ResourceManager.GetString("m0403020302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04030204() As String
            Get
                Return ResourceManager.GetString("m04030204", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04030205() As String
            Get
                Return ResourceManager.GetString("m04030205", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040303() As String
            Get
                Return ResourceManager.GetString("m040303", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04030301() As String
            Get
                Return ResourceManager.GetString("m04030301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030101() As String
            Get
                Return ResourceManager.GetString("m0403030101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030102() As String
            Get
                Return ResourceManager.GetString("m0403030102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030103() As String
            Get
                Return ResourceManager.GetString("m0403030103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030104() As String
            Get
                Return ResourceManager.GetString("m0403030104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030105() As String
            Get
                Return ResourceManager.GetString("m0403030105", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030106() As String
            Get
                Return ResourceManager.GetString("m0403030106", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030107() As String
            Get
                Return ResourceManager.GetString("m0403030107", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04030302() As String
            Get
                Return ResourceManager.GetString("m04030302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030202() As String
            Get
                Return ResourceManager.GetString("m0403030202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0403030206() As String
            Get
                Return ResourceManager.GetString("m0403030206", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404() As String
            Get
                Return ResourceManager.GetString("m0404", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040401() As String
            Get
                Return ResourceManager.GetString("m040401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040101() As String
            Get
                Return ResourceManager.GetString("m04040101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010101() As String
            Get
                Return ResourceManager.GetString("m0404010101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010102() As String
            Get
                Return ResourceManager.GetString("m0404010102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010103() As String
            Get
                Return ResourceManager.GetString("m0404010103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010104() As String
            Get
                Return ResourceManager.GetString("m0404010104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010105() As String
            Get
                Return ResourceManager.GetString("m0404010105", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010106() As String
            Get
                Return ResourceManager.GetString("m0404010106", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010107() As String
            Get
                Return ResourceManager.GetString("m0404010107", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040102() As String
            Get
                Return ResourceManager.GetString("m04040102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010201() As String
            Get
                Return ResourceManager.GetString("m0404010201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010202() As String
            Get
                Return ResourceManager.GetString("m0404010202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010203() As String
            Get
                Return ResourceManager.GetString("m0404010203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040103() As String
            Get
                Return ResourceManager.GetString("m04040103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040104() As String
            Get
                Return ResourceManager.GetString("m04040104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010401() As String
            Get
                Return ResourceManager.GetString("m0404010401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010402() As String
            Get
                Return ResourceManager.GetString("m0404010402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404010403() As String
            Get
                Return ResourceManager.GetString("m0404010403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040402() As String
            Get
                Return ResourceManager.GetString("m040402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040201() As String
            Get
                Return ResourceManager.GetString("m04040201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404020101() As String
            Get
                Return ResourceManager.GetString("m0404020101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404020102() As String
            Get
                Return ResourceManager.GetString("m0404020102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040202() As String
            Get
                Return ResourceManager.GetString("m04040202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040203() As String
            Get
                Return ResourceManager.GetString("m04040203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040204() As String
            Get
                Return ResourceManager.GetString("m04040204", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040205() As String
            Get
                Return ResourceManager.GetString("m04040205", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404020501() As String
            Get
                Return ResourceManager.GetString("m0404020501", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404020502() As String
            Get
                Return ResourceManager.GetString("m0404020502", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404020503() As String
            Get
                Return ResourceManager.GetString("m0404020503", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040403() As String
            Get
                Return ResourceManager.GetString("m040403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040301() As String
            Get
                Return ResourceManager.GetString("m04040301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040302() As String
            Get
                Return ResourceManager.GetString("m04040302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040303() As String
            Get
                Return ResourceManager.GetString("m04040303", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040304() As String
            Get
                Return ResourceManager.GetString("m04040304", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040305() As String
            Get
                Return ResourceManager.GetString("m04040305", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040306() As String
            Get
                Return ResourceManager.GetString("m04040306", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040307() As String
            Get
                Return ResourceManager.GetString("m04040307", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404030701() As String
            Get
                Return ResourceManager.GetString("m0404030701", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404030702() As String
            Get
                Return ResourceManager.GetString("m0404030702", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404030703() As String
            Get
                Return ResourceManager.GetString("m0404030703", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404030704() As String
            Get
                Return ResourceManager.GetString("m0404030704", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404030705() As String
            Get
                Return ResourceManager.GetString("m0404030705", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040308() As String
            Get
                Return ResourceManager.GetString("m04040308", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040309() As String
            Get
                Return ResourceManager.GetString("m04040309", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040310() As String
            Get
                Return ResourceManager.GetString("m04040310", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404031001() As String
            Get
                Return ResourceManager.GetString("m0404031001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404031002() As String
            Get
                Return ResourceManager.GetString("m0404031002", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404031003() As String
            Get
                Return ResourceManager.GetString("m0404031003", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040404() As String
            Get
                Return ResourceManager.GetString("m040404", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040401() As String
            Get
                Return ResourceManager.GetString("m04040401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040402() As String
            Get
                Return ResourceManager.GetString("m04040402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040403() As String
            Get
                Return ResourceManager.GetString("m04040403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040404() As String
            Get
                Return ResourceManager.GetString("m04040404", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404040401() As String
            Get
                Return ResourceManager.GetString("m0404040401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404040402() As String
            Get
                Return ResourceManager.GetString("m0404040402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404040403() As String
            Get
                Return ResourceManager.GetString("m0404040403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040405() As String
            Get
                Return ResourceManager.GetString("m04040405", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040406() As String
            Get
                Return ResourceManager.GetString("m04040406", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040407() As String
            Get
                Return ResourceManager.GetString("m04040407", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040408() As String
            Get
                Return ResourceManager.GetString("m04040408", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404040801() As String
            Get
                Return ResourceManager.GetString("m0404040801", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404040802() As String
            Get
                Return ResourceManager.GetString("m0404040802", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404040803() As String
            Get
                Return ResourceManager.GetString("m0404040803", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040405() As String
            Get
                Return ResourceManager.GetString("m040405", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040501() As String
            Get
                Return ResourceManager.GetString("m04040501", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040502() As String
            Get
                Return ResourceManager.GetString("m04040502", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050201() As String
            Get
                Return ResourceManager.GetString("m0404050201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050202() As String
            Get
                Return ResourceManager.GetString("m0404050202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040405020201() As String
            Get
                Return ResourceManager.GetString("m040405020201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040405020202() As String
            Get
                Return ResourceManager.GetString("m040405020202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040405020203() As String
            Get
                Return ResourceManager.GetString("m040405020203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040503() As String
            Get
                Return ResourceManager.GetString("m04040503", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040504() As String
            Get
                Return ResourceManager.GetString("m04040504", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050401() As String
            Get
                Return ResourceManager.GetString("m0404050401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050402() As String
            Get
                Return ResourceManager.GetString("m0404050402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050403() As String
            Get
                Return ResourceManager.GetString("m0404050403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050404() As String
            Get
                Return ResourceManager.GetString("m0404050404", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040505() As String
            Get
                Return ResourceManager.GetString("m04040505", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050501() As String
            Get
                Return ResourceManager.GetString("m0404050501", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050502() As String
            Get
                Return ResourceManager.GetString("m0404050502", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050503() As String
            Get
                Return ResourceManager.GetString("m0404050503", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040507() As String
            Get
                Return ResourceManager.GetString("m04040507", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040508() As String
            Get
                Return ResourceManager.GetString("m04040508", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050801() As String
            Get
                Return ResourceManager.GetString("m0404050801", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050802() As String
            Get
                Return ResourceManager.GetString("m0404050802", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404050803() As String
            Get
                Return ResourceManager.GetString("m0404050803", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040406() As String
            Get
                Return ResourceManager.GetString("m040406", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040601() As String
            Get
                Return ResourceManager.GetString("m04040601", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060101() As String
            Get
                Return ResourceManager.GetString("m0404060101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060102() As String
            Get
                Return ResourceManager.GetString("m0404060102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060103() As String
            Get
                Return ResourceManager.GetString("m0404060103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060104() As String
            Get
                Return ResourceManager.GetString("m0404060104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060105() As String
            Get
                Return ResourceManager.GetString("m0404060105", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060106() As String
            Get
                Return ResourceManager.GetString("m0404060106", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060107() As String
            Get
                Return ResourceManager.GetString("m0404060107", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040602() As String
            Get
                Return ResourceManager.GetString("m04040602", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060201() As String
            Get
                Return ResourceManager.GetString("m0404060201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060202() As String
            Get
                Return ResourceManager.GetString("m0404060202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060203() As String
            Get
                Return ResourceManager.GetString("m0404060203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060204() As String
            Get
                Return ResourceManager.GetString("m0404060204", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060205() As String
            Get
                Return ResourceManager.GetString("m0404060205", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040406020501() As String
            Get
                Return ResourceManager.GetString("m040406020501", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040406020502() As String
            Get
                Return ResourceManager.GetString("m040406020502", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040603() As String
            Get
                Return ResourceManager.GetString("m04040603", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060301() As String
            Get
                Return ResourceManager.GetString("m0404060301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060302() As String
            Get
                Return ResourceManager.GetString("m0404060302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060303() As String
            Get
                Return ResourceManager.GetString("m0404060303", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060304() As String
            Get
                Return ResourceManager.GetString("m0404060304", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040406030401() As String
            Get
                Return ResourceManager.GetString("m040406030401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040406030402() As String
            Get
                Return ResourceManager.GetString("m040406030402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040604() As String
            Get
                Return ResourceManager.GetString("m04040604", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060401() As String
            Get
                Return ResourceManager.GetString("m0404060401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060402() As String
            Get
                Return ResourceManager.GetString("m0404060402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060403() As String
            Get
                Return ResourceManager.GetString("m0404060403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040605() As String
            Get
                Return ResourceManager.GetString("m04040605", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040606() As String
            Get
                Return ResourceManager.GetString("m04040606", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060601() As String
            Get
                Return ResourceManager.GetString("m0404060601", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060602() As String
            Get
                Return ResourceManager.GetString("m0404060602", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404060603() As String
            Get
                Return ResourceManager.GetString("m0404060603", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040407() As String
            Get
                Return ResourceManager.GetString("m040407", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040701() As String
            Get
                Return ResourceManager.GetString("m04040701", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070101() As String
            Get
                Return ResourceManager.GetString("m0404070101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070102() As String
            Get
                Return ResourceManager.GetString("m0404070102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070103() As String
            Get
                Return ResourceManager.GetString("m0404070103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070104() As String
            Get
                Return ResourceManager.GetString("m0404070104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070105() As String
            Get
                Return ResourceManager.GetString("m0404070105", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070106() As String
            Get
                Return ResourceManager.GetString("m0404070106", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070107() As String
            Get
                Return ResourceManager.GetString("m0404070107", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040702() As String
            Get
                Return ResourceManager.GetString("m04040702", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070201() As String
            Get
                Return ResourceManager.GetString("m0404070201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070202() As String
            Get
                Return ResourceManager.GetString("m0404070202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070203() As String
            Get
                Return ResourceManager.GetString("m0404070203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070204() As String
            Get
                Return ResourceManager.GetString("m0404070204", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070205() As String
            Get
                Return ResourceManager.GetString("m0404070205", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040407020501() As String
            Get
                Return ResourceManager.GetString("m040407020501", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040407020502() As String
            Get
                Return ResourceManager.GetString("m040407020502", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040703() As String
            Get
                Return ResourceManager.GetString("m04040703", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070301() As String
            Get
                Return ResourceManager.GetString("m0404070301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070302() As String
            Get
                Return ResourceManager.GetString("m0404070302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070303() As String
            Get
                Return ResourceManager.GetString("m0404070303", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070304() As String
            Get
                Return ResourceManager.GetString("m0404070304", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040407030401() As String
            Get
                Return ResourceManager.GetString("m040407030401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040407030402() As String
            Get
                Return ResourceManager.GetString("m040407030402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040704() As String
            Get
                Return ResourceManager.GetString("m04040704", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070401() As String
            Get
                Return ResourceManager.GetString("m0404070401", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070402() As String
            Get
                Return ResourceManager.GetString("m0404070402", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070403() As String
            Get
                Return ResourceManager.GetString("m0404070403", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070404() As String
            Get
                Return ResourceManager.GetString("m0404070404", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040705() As String
            Get
                Return ResourceManager.GetString("m04040705", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070501() As String
            Get
                Return ResourceManager.GetString("m0404070501", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070502() As String
            Get
                Return ResourceManager.GetString("m0404070502", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070503() As String
            Get
                Return ResourceManager.GetString("m0404070503", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040706() As String
            Get
                Return ResourceManager.GetString("m04040706", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040707() As String
            Get
                Return ResourceManager.GetString("m04040707", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070701() As String
            Get
                Return ResourceManager.GetString("m0404070701", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070702() As String
            Get
                Return ResourceManager.GetString("m0404070702", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404070703() As String
            Get
                Return ResourceManager.GetString("m0404070703", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040408() As String
            Get
                Return ResourceManager.GetString("m040408", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040801() As String
            Get
                Return ResourceManager.GetString("m04040801", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080101() As String
            Get
                Return ResourceManager.GetString("m0404080101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080102() As String
            Get
                Return ResourceManager.GetString("m0404080102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080103() As String
            Get
                Return ResourceManager.GetString("m0404080103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040408010301() As String
            Get
                Return ResourceManager.GetString("m040408010301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040408010302() As String
            Get
                Return ResourceManager.GetString("m040408010302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040802() As String
            Get
                Return ResourceManager.GetString("m04040802", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080201() As String
            Get
                Return ResourceManager.GetString("m0404080201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080202() As String
            Get
                Return ResourceManager.GetString("m0404080202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080203() As String
            Get
                Return ResourceManager.GetString("m0404080203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040408020301() As String
            Get
                Return ResourceManager.GetString("m040408020301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040408020302() As String
            Get
                Return ResourceManager.GetString("m040408020302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04040803() As String
            Get
                Return ResourceManager.GetString("m04040803", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080301() As String
            Get
                Return ResourceManager.GetString("m0404080301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080302() As String
            Get
                Return ResourceManager.GetString("m0404080302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0404080303() As String
            Get
                Return ResourceManager.GetString("m0404080303", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040408030301() As String
            Get
                Return ResourceManager.GetString("m040408030301", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040408030302() As String
            Get
                Return ResourceManager.GetString("m040408030302", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0405() As String
            Get
                Return ResourceManager.GetString("m0405", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0406() As String
            Get
                Return ResourceManager.GetString("m0406", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0407() As String
            Get
                Return ResourceManager.GetString("m0407", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040701() As String
            Get
                Return ResourceManager.GetString("m040701", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04070101() As String
            Get
                Return ResourceManager.GetString("m04070101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0407010101() As String
            Get
                Return ResourceManager.GetString("m0407010101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0407010102() As String
            Get
                Return ResourceManager.GetString("m0407010102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m0407010103() As String
            Get
                Return ResourceManager.GetString("m0407010103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04070102() As String
            Get
                Return ResourceManager.GetString("m04070102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04070103() As String
            Get
                Return ResourceManager.GetString("m04070103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m04070104() As String
            Get
                Return ResourceManager.GetString("m04070104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040702() As String
            Get
                Return ResourceManager.GetString("m040702", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property m040703() As String
            Get
                Return ResourceManager.GetString("m040703", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

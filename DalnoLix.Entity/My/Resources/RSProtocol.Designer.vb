Namespace My.Resources
    
    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class RSProtocol
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  返回此类使用的缓存 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.Entity.RSProtocol", GetType(RSProtocol).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  使用此强类型资源类，为所有资源查找
        '''  重写当前线程的 CurrentUICulture 属性。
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
        
        Friend Shared ReadOnly Property rCycleItem() As String
            Get
                Return ResourceManager.GetString("rCycleItem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rDisplayHeader() As String
            Get
                Return ResourceManager.GetString("rDisplayHeader", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rExcludedFromScanning() As String
            Get
                Return ResourceManager.GetString("rExcludedFromScanning", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rGeneratedFromEntity() As String
            Get
                Return ResourceManager.GetString("rGeneratedFromEntity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rRWMark() As String
            Get
                Return ResourceManager.GetString("rRWMark", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rUnitConversionID() As String
            Get
                Return ResourceManager.GetString("rUnitConversionID", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

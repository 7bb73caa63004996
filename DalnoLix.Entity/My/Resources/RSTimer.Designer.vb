Namespace My.Resources
    
    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RSTimer
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
        End Sub
        
        '''<summary>
        '''  返回此类使用的缓存的 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.Entity.RSTimer", GetType(RSTimer).Assembly)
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
        
        '''<summary>
        '''  查找 附加数据 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rAdditionalData() As String
            Get
                Return ResourceManager.GetString("rAdditionalData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 创建时间 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rCreationTime() As String
            Get
                Return ResourceManager.GetString("rCreationTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 创建者 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rCreator() As String
            Get
                Return ResourceManager.GetString("rCreator", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 日报 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rDay() As String
            Get
                Return ResourceManager.GetString("rDay", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 小时 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rHour() As String
            Get
                Return ResourceManager.GetString("rHour", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 时间间隔 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rInterval() As String
            Get
                Return ResourceManager.GetString("rInterval", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 上次执行时间 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rLastExecutionTime() As String
            Get
                Return ResourceManager.GetString("rLastExecutionTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 主对象 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rMainGID() As String
            Get
                Return ResourceManager.GetString("rMainGID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 分钟 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rMinute() As String
            Get
                Return ResourceManager.GetString("rMinute", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 月报 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rMonth() As String
            Get
                Return ResourceManager.GetString("rMonth", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 自有对象 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rObjectGID() As String
            Get
                Return ResourceManager.GetString("rObjectGID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 没有 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rOnetime() As String
            Get
                Return ResourceManager.GetString("rOnetime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 没有 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rOnetimeExecutionTime() As String
            Get
                Return ResourceManager.GetString("rOnetimeExecutionTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 备注 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rRemark() As String
            Get
                Return ResourceManager.GetString("rRemark", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 状态 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rStatus() As String
            Get
                Return ResourceManager.GetString("rStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 定时设置 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rTimerConfig() As String
            Get
                Return ResourceManager.GetString("rTimerConfig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 时间点 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rTimerSpecification() As String
            Get
                Return ResourceManager.GetString("rTimerSpecification", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 任务时间 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rTiming() As String
            Get
                Return ResourceManager.GetString("rTiming", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 更新时间 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rUpdateTime() As String
            Get
                Return ResourceManager.GetString("rUpdateTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 更新者 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rUpdateUser() As String
            Get
                Return ResourceManager.GetString("rUpdateUser", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 年报 的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rYear() As String
            Get
                Return ResourceManager.GetString("rYear", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

Namespace My.Resources

    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class GaugeData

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
                    resourceMan = New Global.System.Resources.ResourceManager("DalnoLix.TankMonitor.GaugeData", GetType(GaugeData).Assembly)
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
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fLevel() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fLevel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fMeasureDensity() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fMeasureDensity", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fP1() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fP1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fP2() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fP2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fP3() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fP3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fServoDensity() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fServoDensity", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fShellTemperatures() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fShellTemperatures", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fTemperature() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fTemperature", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fVapourTemp() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fVapourTemp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend Shared ReadOnly Property rsGaugeData_fWaterLevel() As String
            Get
                Return ResourceManager.GetString("rsGaugeData_fWaterLevel", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

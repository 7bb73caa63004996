Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class UnitConfigEntity
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.UnitConfigEntity", GetType(UnitConfigEntity).Assembly)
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
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_天.
        '''</summary>
        Friend Shared ReadOnly Property rsEMTimeSpan_tsDay() As String
            Get
                Return ResourceManager.GetString("rsEMTimeSpan_tsDay", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_小时.
        '''</summary>
        Friend Shared ReadOnly Property rsEMTimeSpan_tsHour() As String
            Get
                Return ResourceManager.GetString("rsEMTimeSpan_tsHour", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_毫秒.
        '''</summary>
        Friend Shared ReadOnly Property rsEMTimeSpan_tsMilliSecond() As String
            Get
                Return ResourceManager.GetString("rsEMTimeSpan_tsMilliSecond", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_分钟.
        '''</summary>
        Friend Shared ReadOnly Property rsEMTimeSpan_tsMinute() As String
            Get
                Return ResourceManager.GetString("rsEMTimeSpan_tsMinute", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_月.
        '''</summary>
        Friend Shared ReadOnly Property rsEMTimeSpan_tsMonth() As String
            Get
                Return ResourceManager.GetString("rsEMTimeSpan_tsMonth", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_秒.
        '''</summary>
        Friend Shared ReadOnly Property rsEMTimeSpan_tsSecond() As String
            Get
                Return ResourceManager.GetString("rsEMTimeSpan_tsSecond", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_年.
        '''</summary>
        Friend Shared ReadOnly Property rsEMTimeSpan_tsYear() As String
            Get
                Return ResourceManager.GetString("rsEMTimeSpan_tsYear", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_密度.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_density() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_density", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_长度.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_length() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_length", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_液位流量.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_levelFlow() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_levelFlow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_分子量.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_molMass() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_molMass", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_无.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_none() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_none", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_压力.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_pressure() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_pressure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_温度.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_temperature() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_temperature", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_时间跨度.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_timeSpan() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_timeSpan", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_体积.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_volume() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_volume", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_体积流量.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_volumeFlow() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_volumeFlow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_重量.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_weight() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_weight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 单位_重量流量.
        '''</summary>
        Friend Shared ReadOnly Property rsEMUnitClass_weightFlow() As String
            Get
                Return ResourceManager.GetString("rsEMUnitClass_weightFlow", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

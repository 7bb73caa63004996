Option Strict On
Namespace My.Resources
	''' <summary>
	'''   A strongly-typed resource class, for looking up localized strings, etc.
	''' </summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
	 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
	Friend Class UnitConfigEntity

		Private Shared resourceMan As Global.System.Resources.ResourceManager

		Private Shared resourceCulture As Global.System.Globalization.CultureInfo

		<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
		Friend Sub New()
			MyBase.New()
		End Sub

		''' <summary>
		'''   Returns the cached ResourceManager instance used by this class.
		''' </summary>
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
		Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
			Get
				If Object.ReferenceEquals(resourceMan, Nothing) Then
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.ShareModule.UnitConfigEntity", GetType(UnitConfigEntity).Assembly)
					resourceMan = temp
				End If
				Return resourceMan
			End Get
		End Property

		''' <summary>
		'''   Overrides the current thread's CurrentUICulture property for all
		'''   resource lookups using this strongly typed resource class.
		''' </summary>
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
		Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
			Get
				Return resourceCulture
			End Get
			Set(ByVal value As Global.System.Globalization.CultureInfo)
				resourceCulture = value
			End Set
		End Property

		Friend Shared ReadOnly Property rsEMTimeSpan_tsDay() As String
			Get
				Return ResourceManager.GetString("rsEMTimeSpan_tsDay", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMTimeSpan_tsHour() As String
			Get
				Return ResourceManager.GetString("rsEMTimeSpan_tsHour", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMTimeSpan_tsMilliSecond() As String
			Get
				Return ResourceManager.GetString("rsEMTimeSpan_tsMilliSecond", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMTimeSpan_tsMinute() As String
			Get
				Return ResourceManager.GetString("rsEMTimeSpan_tsMinute", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMTimeSpan_tsMonth() As String
			Get
				Return ResourceManager.GetString("rsEMTimeSpan_tsMonth", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMTimeSpan_tsSecond() As String
			Get
				Return ResourceManager.GetString("rsEMTimeSpan_tsSecond", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMTimeSpan_tsYear() As String
			Get
				Return ResourceManager.GetString("rsEMTimeSpan_tsYear", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_dcf() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_dcf", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_density() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_density", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_GA() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_GA", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_heatCoefficient() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_heatCoefficient", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_length() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_length", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_levelFlow() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_levelFlow", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_moisture() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_moisture", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_molMass() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_molMass", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_none() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_none", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_percent() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_percent", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_pressure() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_pressure", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_temperature() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_temperature", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_timeSpan() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_timeSpan", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_vcf() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_vcf", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_volume() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_volume", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_volumeFlow() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_volumeFlow", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_weight() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_weight", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rsEMUnitClass_weightFlow() As String
			Get
				Return ResourceManager.GetString("rsEMUnitClass_weightFlow", resourceCulture)
			End Get
		End Property
	End Class
End Namespace

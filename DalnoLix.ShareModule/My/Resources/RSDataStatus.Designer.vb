Option Strict On
Namespace My.Resources
	''' <summary>
	'''   A strongly-typed resource class, for looking up localized strings, etc.
	''' </summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
	 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
	Friend Class RSDataStatus

		Private Shared resourceMan As Global.System.Resources.ResourceManager

		Private Shared resourceCulture As Global.System.Globalization.CultureInfo

		Friend Sub New()
			MyBase.New()
		End Sub

		Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
			Get
				If Object.ReferenceEquals(resourceMan, Nothing) Then
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.ShareModule.RSDataStatus", GetType(RSDataStatus).Assembly)
					resourceMan = temp
				End If
				Return resourceMan
			End Get
		End Property

		Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
			Get
				Return resourceCulture
			End Get
			Set(ByVal value As Global.System.Globalization.CultureInfo)
				resourceCulture = value
			End Set
		End Property

		Friend Shared ReadOnly Property rCannotEmptyInheritObject() As String
			Get
				Return ResourceManager.GetString("rCannotEmptyInheritObject", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rCannotEmptyStateObjectWithCodeFmt() As String
			Get
				Return ResourceManager.GetString("rCannotEmptyStateObjectWithCodeFmt", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rCannotEmptyValueObjectWithCodeFmt() As String
			Get
				Return ResourceManager.GetString("rCannotEmptyValueObjectWithCodeFmt", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rExceedsMax() As String
			Get
				Return ResourceManager.GetString("rExceedsMax", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rExceedsSafeMax() As String
			Get
				Return ResourceManager.GetString("rExceedsSafeMax", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rFixed() As String
			Get
				Return ResourceManager.GetString("rFixed", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rInvalidNumValue() As String
			Get
				Return ResourceManager.GetString("rInvalidNumValue", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rLowerThenMin() As String
			Get
				Return ResourceManager.GetString("rLowerThenMin", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rLowerThenSafeMin() As String
			Get
				Return ResourceManager.GetString("rLowerThenSafeMin", resourceCulture)
			End Get
		End Property

		Friend Shared ReadOnly Property rManual() As String
			Get
				Return ResourceManager.GetString("rManual", resourceCulture)
			End Get
		End Property
	End Class
End Namespace

Option Strict On
Namespace My.Resources
	''' <summary>
	'''   A strongly-typed resource class, for looking up localized strings, etc.
	''' </summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
	 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
	 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
	Friend Module Resources

		Private resourceMan As Global.System.Resources.ResourceManager

		Private resourceCulture As Global.System.Globalization.CultureInfo

		''' <summary>
		'''   Returns the cached ResourceManager instance used by this class.
		''' </summary>
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
		Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
			Get
				If Object.ReferenceEquals(resourceMan, Nothing) Then
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.ShareModule.Resources", GetType(Resources).Assembly)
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
		Friend Property Culture() As Global.System.Globalization.CultureInfo
			Get
				Return resourceCulture
			End Get
			Set(ByVal value As Global.System.Globalization.CultureInfo)
				resourceCulture = value
			End Set
		End Property

		Friend ReadOnly Property rCannotDeserializedFmt() As String
			Get
				Return ResourceManager.GetString("rCannotDeserializedFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rCannotEmptyExtensionClass() As String
			Get
				Return ResourceManager.GetString("rCannotEmptyExtensionClass", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rCannotEmptyObjectFmt() As String
			Get
				Return ResourceManager.GetString("rCannotEmptyObjectFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rCannotUseEmptyGUIDForLongTime() As String
			Get
				Return ResourceManager.GetString("rCannotUseEmptyGUIDForLongTime", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rFailAddDelayCaller() As String
			Get
				Return ResourceManager.GetString("rFailAddDelayCaller", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rInvalidDBConnection() As String
			Get
				Return ResourceManager.GetString("rInvalidDBConnection", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rInvalidHexFormat() As String
			Get
				Return ResourceManager.GetString("rInvalidHexFormat", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rLoading() As System.Drawing.Bitmap
			Get
				Dim obj As Object = ResourceManager.GetObject("rLoading", resourceCulture)
				Return CType(obj, System.Drawing.Bitmap)
			End Get
		End Property

		Friend ReadOnly Property rNotInheritClassFmt() As String
			Get
				Return ResourceManager.GetString("rNotInheritClassFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rObjectTypeErrorFmt() As String
			Get
				Return ResourceManager.GetString("rObjectTypeErrorFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rObjectTypeErrorWithErrCodeFmt() As String
			Get
				Return ResourceManager.GetString("rObjectTypeErrorWithErrCodeFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rParameterNotEnumTypeWithCodeFmt() As String
			Get
				Return ResourceManager.GetString("rParameterNotEnumTypeWithCodeFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rRepair_32px() As System.Drawing.Bitmap
			Get
				Dim obj As Object = ResourceManager.GetObject("rRepair_32px", resourceCulture)
				Return CType(obj, System.Drawing.Bitmap)
			End Get
		End Property

		Friend ReadOnly Property rRepair_48px() As System.Drawing.Bitmap
			Get
				Dim obj As Object = ResourceManager.GetObject("rRepair_48px", resourceCulture)
				Return CType(obj, System.Drawing.Bitmap)
			End Get
		End Property

		Friend ReadOnly Property rsCannotEmptyObjectFmt() As String
			Get
				Return ResourceManager.GetString("rsCannotEmptyObjectFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsCannotEmptyObjecWithErrCodetFmt() As String
			Get
				Return ResourceManager.GetString("rsCannotEmptyObjecWithErrCodetFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsCannotUpgradeableReadLockFmt() As String
			Get
				Return ResourceManager.GetString("rsCannotUpgradeableReadLockFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsCannotWriterLockFmt() As String
			Get
				Return ResourceManager.GetString("rsCannotWriterLockFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsFail() As String
			Get
				Return ResourceManager.GetString("rsFail", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsLoadCIUUnitConfigInfo() As String
			Get
				Return ResourceManager.GetString("rsLoadCIUUnitConfigInfo", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsLoadUIUnitConfigInfo() As String
			Get
				Return ResourceManager.GetString("rsLoadUIUnitConfigInfo", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsLoadUnitConfigInfo() As String
			Get
				Return ResourceManager.GetString("rsLoadUnitConfigInfo", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsOnlySupportEnumFmt() As String
			Get
				Return ResourceManager.GetString("rsOnlySupportEnumFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rsUnitCannotConvertToUnknownUnitFmt() As String
			Get
				Return ResourceManager.GetString("rsUnitCannotConvertToUnknownUnitFmt", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rThreadLockTimeout() As String
			Get
				Return ResourceManager.GetString("rThreadLockTimeout", resourceCulture)
			End Get
		End Property

		Friend ReadOnly Property rUnsupportOutputType() As String
			Get
				Return ResourceManager.GetString("rUnsupportOutputType", resourceCulture)
			End Get
		End Property
	End Module
End Namespace

' Two enums, importance levels and communication channel types, whose members carry resource keys
' in EnumDefind through SRDescriptionAttribute.
Imports Lorvinix.ShareModule

''' <summary>
''' Values are distinct powers of two (1, 2, 4, 8), so they can be combined with Or; zero names no
''' level.
''' </summary>
Public Enum EMImportanceDegree
	<SRDescriptionAttribute(GetType(EnumDefind), "rsEMImportanceDegree_idLowImportance")>
	idLowImportance = 1

	<SRDescriptionAttribute(GetType(EnumDefind), "rsEMImportanceDegree_idCommon")>
	idCommon = 2

	<SRDescriptionAttribute(GetType(EnumDefind), "rsEMImportanceDegree_idImportance")>
	idImportance = 4

	<SRDescriptionAttribute(GetType(EnumDefind), "rsEMImportanceDegree_idVeryImportance")>
	idVeryImportance = 8
End Enum

Public Enum EMCommChannelType
	<SRDescriptionAttribute(GetType(EnumDefind), "rsEMCommChannelType_main")>
	main = 1

	<SRDescriptionAttribute(GetType(EnumDefind), "rsEMCommChannelType_backup")>
	backup = 2

	<SRDescriptionAttribute(GetType(EnumDefind), "rsEMCommChannelType_virtual")>
	virtual = 4
End Enum

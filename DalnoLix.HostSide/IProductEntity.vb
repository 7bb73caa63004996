' Describes a product record: its GUID, index, display colour, molar and expansion values, a
' vapour-calculation flag, goods classification and status.
Imports DalnoLix.ShareModule

Public Interface IProductEntity
    ''' <summary>
    ''' fMol is a non-nullable Decimal, so every product has a molar value, even if it is zero.
    ''' </summary>
    Property fMol As Decimal
    Property fProductGID As Guid
    Property fProductIndex As Integer
    Property fShowColor As String
    Property fTR As Decimal           '石油产品体胀系数
    Property fUseMolCalcVapour As Boolean

    Property GoodsDescibe As String

    Property GoodsID As String

    Property GoodsSmallKind As String

    Property GoodsStandard As String

    Property GoodsType As EnumProductClass

    Property State As StatusEnum

End Interface

''' <summary>
''' Maps a product record to "ArcGoodsInfos", with extension data of type ProductExtend through the
''' generic base. Through IProductEntity, other code sees the product with GoodsType and State as
''' Integer values; private adapter properties convert them to and from the enums. The key lives in
''' the base mGID. Products sort by fProductIndex and clone shallowly. Display colour is parsed from
''' a hex string and cached.
''' </summary>
<Lorvinix.DBProxy.DBArmor.DBTable("ArcGoodsInfos", True, "")> _
Public Class ProductEntity
    Inherits Lorvinix.DBProxy.DBArmor.EntityFixedNameExtendAbleBase(Of ProductExtend)
    Implements IComparable(Of ProductEntity), ICloneable
    Implements IProductEntity

    ''' <summary>
    ''' Reads and writes the base mGID, so the product GID and the entity identity are one value.
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fProductGID As Guid Implements IProductEntity.fProductGID
        Get
            Return MyBase.mGID
        End Get
        Set(value As Guid)
            MyBase.mGID = value
        End Set
    End Property


    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property GoodsID() As String Implements IProductEntity.GoodsID
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property GoodsType As DalnoLix.ShareModule.EnumProductClass
    ''' <summary>
    ''' Read-only alias of GoodsType under another name.
    ''' </summary>
    Public ReadOnly Property mProductClass As DalnoLix.ShareModule.EnumProductClass
        Get
            Return Me.GoodsType
        End Get
    End Property

    ''' <summary>
    ''' These interface members, along with fTR, fProductIndex, fUseMolCalcVapour and fMol, carry no
    ''' DBField attribute.
    ''' </summary>
    Public Property GoodsSmallKind() As String Implements IProductEntity.GoodsSmallKind
    Public Property GoodsStandard() As String Implements IProductEntity.GoodsStandard
    Public Property GoodsDescibe() As String Implements IProductEntity.GoodsDescibe

    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property monCurrentDensity() As Decimal
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property monCurrentTemperature() As Decimal

    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property Remark() As String
    ''' <summary>
    ''' State carries a NotEqual DBCondition as well as being a field.
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(), Lorvinix.DBProxy.DBArmor.DBCondition("State", Lorvinix.DBProxy.CompareType.NotEqual)>
    Public Property State() As DalnoLix.Contracts.Base.StatusEnum

    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property OperatorID() As String
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property OperateTime() As Date

    Public Property fTR As Decimal Implements IProductEntity.fTR
    Public Property fProductIndex As Integer Implements IProductEntity.fProductIndex
    Public Property fUseMolCalcVapour As Boolean Implements IProductEntity.fUseMolCalcVapour

    Public Property fMol As Decimal Implements IProductEntity.fMol

    <Lorvinix.DBProxy.DBArmor.DBField(mInfo:="Whether to use standard density for static pressure correction")>
    Public Property fCalcPressTOVByRefDensity As Boolean

    <Lorvinix.DBProxy.DBArmor.DBField()> Public Property fLiqVolRatio As Single

    ''' <summary>
    ''' ARGB as eight hex digits; the default "FF00FF00" is opaque green.
    ''' </summary>
    Public Property fShowColor As String = "FF00FF00" Implements IProductEntity.fShowColor
    Public ReadOnly Property mShowColor As System.Drawing.Color
        Get
            If _ShowColor = System.Drawing.Color.Empty Then
                ' Convert.ToInt32 in base 16 reads "FF00FF00" as a negative two's-complement
                ' Int32, and FromArgb splits it into alpha FF, red 00, green FF, blue 00. A string
                ' that is not valid hex throws here.
                _ShowColor = System.Drawing.Color.FromArgb(Convert.ToInt32(Me.fShowColor, 16))
            End If
            Return _ShowColor
        End Get
    End Property
    ''' <summary>
    ''' Cache filled on the first read of mShowColor, so later changes to fShowColor do not change
    ''' the returned colour.
    ''' </summary>
    Dim _ShowColor As System.Drawing.Color = System.Drawing.Color.Empty
    Public Property mTOV As Double
    Public Property mAvailableRoom As Double

    ''' <summary>
    ''' Adapts the interface's Integer GoodsType to the enum property. CType does no range check, so
    ''' an undefined integer is stored as an unnamed enum value.
    ''' </summary>
    Private Property GoodsType1 As Integer Implements IProductEntity.GoodsType
        Get
            Return Me.GoodsType
        End Get
        Set(value As Integer)
            Me.GoodsType = CType(value, DalnoLix.ShareModule.EnumProductClass)
        End Set
    End Property

    ''' <summary>
    ''' Same Integer-to-enum adapter for State, with the same lack of range checking.
    ''' </summary>
    Private Property State1 As Integer Implements IProductEntity.State
        Get
            Return Me.State
        End Get
        Set(value As Integer)
            Me.State = CType(value, DalnoLix.Contracts.Base.StatusEnum)
        End Set
    End Property

    ''' <summary>
    ''' Ascending by fProductIndex; products with the same index compare as 0.
    ''' </summary>
    Function CompareTo(other As ProductEntity) As Integer Implements IComparable(Of ProductEntity).CompareTo
        Return Me.fProductIndex.CompareTo(other.fProductIndex)
    End Function

    ''' <summary>
    ''' MemberwiseClone is shallow: reference-type fields, including those in the base class, are
    ''' shared with the original, while the cached colour is copied.
    ''' </summary>
    Function Clone() As Object Implements ICloneable.Clone
        Return Me.MemberwiseClone()
    End Function
End Class

''' <summary>
''' Extension data for a product, serialized to JSON under OptIn; both density bounds stay Nothing
''' when they are not set.
''' </summary>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class ProductExtend
    Inherits Lorvinix.DBProxy.ExtendBase
    <Newtonsoft.Json.JsonProperty()> Public Property mDensityMax As Decimal?
    <Newtonsoft.Json.JsonProperty()> Public Property mDensityMin As Decimal?
End Class

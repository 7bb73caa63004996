' Maps one product row of ArcGoodsInfos to properties by DBField attributes, with GoodsID as key
' and fProductIndex marked unique. GoodsID and fProductIndex share the checkProductIndexOnModify
' condition with NotEqual and Equal compare types. Products sort by fProductIndex, and the display
' colour is parsed from a stored hex string.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
<DBTableAttribute("ArcGoodsInfos", "")> _
Public Class ProductEntity
    Inherits EntityExtendAbleBase(Of ProductExtend)
    Implements IComparable(Of ProductEntity), Icloneable


    <DBField(), DBCondition("checkProductIndexOnModify", CompareType.NotEqual), DBKey()> Public Property GoodsID() As String


    <DBField()> Public Property GoodsType() As Integer
    Public ReadOnly Property mProductClass() As EnumProductClass
        Get
            ' A plain cast, so a GoodsType with no matching enum member passes through as its
            ' number.
            Return CType(GoodsType, EnumProductClass)
        End Get
    End Property
    <DBField()> Public Property GoodsSmallKind() As String
    <DBField()> Public Property GoodsStandard() As String
    <DBField()> Public Property GoodsDescibe() As String
    <DBField()> Public Property monCurrentDensity() As Decimal

    <DBField()> Public Property monCurrentTemperature() As Decimal

    <DBField()> Public Property Remark() As String
    <DBField()> Public Property State() As Integer
    <DBField()> Public Property OperatorID() As String
    <DBField()> Public Property OperateTime() As Date

    <DBField()> Public Property fTR() As Double
    <DBUnique(), DBCondition("checkProductIndexOnModify", CompareType.Equal), DBField()> Public Property fProductIndex() As Integer

    <DBField(mInfo:="是否使用摩尔质量计算气相质量")> Public Property fUseMolCalcVapour() As Boolean
    <DBField(mInfo:="摩尔值")> Public Property fMol() As Double
    ''' <summary>
    ''' Each new instance gets its own fresh GUID.
    ''' </summary>
    <DBField()> Public Property fProductGID() As Guid = Guid.NewGuid()
    ''' <summary>
    ''' 是否使用标密来作静压修正
    ''' </summary>
    <DBField(mInfo:="是否使用标密来作静压修正")> Public Property fCalcPressTOVByRefDensity() As Boolean


    <DBField()> Public Property fLiqVolRatio() As Single
    ''' <summary>
    ''' Eight hex digits in AARRGGBB order, which is the order mShowColor parses.
    ''' </summary>
    <DBField()> Public Property fShowColor() As String = "FF00FF00"
    Public ReadOnly Property mShowColor() As System.Drawing.Color
        Get
            ' Two hex digits per channel. For example, "FF00FF00" gives a=255, r=0, g=255, b=0. A
            ' string shorter than 8 characters throws from Substring.
            Dim a As Integer = Convert.ToInt32(fShowColor.Substring(0, 2), 16)
            Dim r As Integer = Convert.ToInt32(fShowColor.Substring(2, 2), 16)
            Dim g As Integer = Convert.ToInt32(fShowColor.Substring(4, 2), 16)
            Dim b As Integer = Convert.ToInt32(fShowColor.Substring(6, 2), 16)
            Return Drawing.Color.FromArgb(a, r, g, b)
        End Get
    End Property
    ''' <summary>
    ''' mTOV and mAvailableRoom have no DBField, so they are not read from or written to the table.
    ''' </summary>
    Public Property mTOV As Double
    Public Property mAvailableRoom As Double
#Region "IComparable(Of ProductEntity) 成员"

    ''' <summary>
    ''' Compares by fProductIndex only, so two products with equal indexes compare as 0.
    ''' </summary>
    Public Function CompareTo(ByVal other As ProductEntity) As Integer Implements System.IComparable(Of ProductEntity).CompareTo
        Return Me.fProductIndex.CompareTo(other.fProductIndex)
    End Function

#End Region

#Region "ICloneable 成员"

    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' MemberwiseClone makes a shallow copy, so reference-type members are shared with the
        ' original.
        Return MemberwiseClone()
    End Function

#End Region

End Class
''' <summary>
''' The extend type argument for ProductEntity. It adds no members of its own.
''' </summary>
Public Class ProductExtend
    Inherits ExtendBase


End Class

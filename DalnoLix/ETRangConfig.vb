Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' 物理量范围设置
''' </summary>
<DBTable("TM_Config_Rang")>
Public Class ETRangConfig : Inherits EntityWithRemarkBase : Implements ICloneable
    ''' <summary>
    ''' The condition name "fGID" differs from the property name. Queries by id use that name.
    ''' </summary>
    <DBField(), DBCondition("fGID", CompareType.Equal), DBKey()>
    Public Overrides Property mGID As System.Guid

    ''' <summary>
    ''' fObjectGID and fObjectType share the condition name "fObject", so a lookup by object
    ''' goes by both together.
    ''' </summary>
    <DBField(), DBCondition("fObject", CompareType.Equal), DBIndex(True)>
    Public Property fObjectGID As System.Guid

    <DBField(), DBCondition("fObject", CompareType.Equal), DBIndex(True)>
    Public Property fObjectType As EMObjectType

    <DBField()>
    Public Property fGaugeType As EnumGaugeClass
    ''' <summary>
    ''' 只读字段键
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fKey As String
    ''' <summary>
    ''' 下限
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fMin As Double?

    ''' <summary>
    ''' 安全下限
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fSafeMin As Double?


    ''' <summary>
    ''' 上限
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fMax As Double?

    ''' <summary>
    ''' 安全上限
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fSafeMax As Double?


    ''' <summary>
    ''' 计量单位
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fUnitClass As EMUnitClass

    ''' <summary>
    ''' 容量表导入
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fIsImportData As Boolean

    ''' <summary>
    ''' 数据超时时间
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fOverTime As Integer?

    <DBField()>
    Public Overrides Property mLastTime As Date

    <DBField()>
    Public Overrides Property mLastUser As String

    <DBField()>
    Public Overrides Property mRemark As String


    ''' <summary>
    ''' Builds a new ETRangConfig and fills it through copyTo. Overloads hides the base member
    ''' of the same name.
    ''' </summary>
    Public Overloads Function Clone() As Object Implements System.ICloneable.Clone
        Dim p As New ETRangConfig
        copyTo(p, GetType(ETRangConfig), False, False)
        Return p
    End Function

End Class

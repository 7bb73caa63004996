' Maps tank profile points, multi-point temperature items, servo density items and tank range
' settings to SQL Server tables through DbArmorBase accessors. Each accessor first sets fields on
' its shared mCondition object. It then passes the matching field name to an mFunctions query or
' delete, so the condition must be set before that call. DBLink attributes tie each accessor to a
' parent accessor. The parent entity and transaction arrive in linkSelect or linkDelete, and the
' transaction is copied into mTran so child rows are read or removed inside the parent's
' transaction.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

Imports System.ComponentModel

' A copy of the fuller LTDProfilePoint in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
<DBTable("TMLNG_Profile_Points", False, "LNG模块中使用的Profile中的多点密度和温度")> _
Public Class LTDProfilePoint
    Inherits EntityBase
    Implements ICloneable

    ''' <summary>
    ''' Owning profile's GID, hidden from the property grid; it is both a key part and the condition
    ''' field that the accessor below filters on.
    ''' </summary>
    <Browsable(False)> _
    <DBKey()> _
    <DBField()> _
    <DBCondition("ProfileGID")> _
    Public Property fProfileGID As Guid

    ''' <summary>
    ''' Together with fProfileGID this forms the key, so a profile holds at most one point per
    ''' level; it is also the field marked for ordering.
    ''' </summary>
    <DalnoLix.ShareModule.PropertyLableEditor("mm", 0)> _
    <DBKey()> _
    <DBField()> _
    <DBOrder(True)> _
    <Category("当前点")> <DisplayName("当前点液位")> Public Property fLevel As Double

    <DalnoLix.ShareModule.PropertyLableEditor("℃", 2)> _
    <DBField()> _
    <Category("当前点")> <DisplayName("当前点温度")> Public Property fTem As Double

    <DalnoLix.ShareModule.PropertyLableEditor("㎏/㎥", 1)> _
    <DBField()> _
    <Category("当前点")> <DisplayName("当前点密度")> Public Property fDensity As Double

    ''' <summary>
    ''' Read-only in effect: the value comes from the owning profile and is Nothing while mProfile
    ''' is unset, and the setter discards whatever is assigned.
    ''' </summary>
    <DalnoLix.ShareModule.PropertyLableEditor("℃", 2)> _
    <Category("平均值")> <DisplayName("平均温度")> Public Property fAvgTem As Double?
        Get
            If Me.mProfile IsNot Nothing Then
                Return Me.mProfile.fAvgTem
            Else
                Return Nothing
            End If
        End Get
        Set(value As Double?)

        End Set
    End Property

    <DalnoLix.ShareModule.PropertyLableEditor("㎏/㎥", 1)> _
    <Category("平均值")> <DisplayName("平均密度")> Public Property fAvgDensity As Double?
        Get
            If Me.mProfile IsNot Nothing Then
                Return Me.mProfile.fAvgDensity
            Else
                Return Nothing
            End If
        End Get
        Set(value As Double?)

        End Set
    End Property

    ''' <summary>
    ''' Back-reference to the owning profile; it has no DBField attribute, and both average
    ''' properties read through it.
    ''' </summary>
    Public mProfile As LTDProfile

    ''' <summary>
    ''' The point's own values are copied, but the clone shares the same LTDProfile, so its averages
    ''' come from that shared reference rather than from the assignments of the average properties.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim mEntity As New LTDProfilePoint
        mEntity.fAvgDensity = fAvgDensity
        mEntity.fAvgTem = fAvgTem
        mEntity.fDensity = fDensity
        mEntity.fLevel = fLevel
        mEntity.fProfileGID = fProfileGID
        mEntity.fTem = fTem
        mEntity.mProfile = Me.mProfile
        Return mEntity
    End Function

    Private _disposed As Boolean = False

    ''' <summary>
    ''' The _disposed flag makes repeat calls return at once; the Finally sets the flag even if
    ''' clearing mProfile throws, and only then does the base dispose run.
    ''' </summary>
    Protected Overrides Sub Dispose(pDisposing As Boolean)
        If _disposed Then
            Exit Sub
        End If
        Try
            mProfile = Nothing
        Finally
            _disposed = True
        End Try

        MyBase.Dispose(pDisposing)
    End Sub
End Class
#End If

<DBLink(GetType(LTDProfileDBAccess), "与Profile数据操作类关联")> _
Public Class LTDProfilePointsDBAccess
    Inherits DbArmorBase(Of LTDProfilePoint)
    Implements IHistoryClear

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As LTDProfilePoint
        Return New LTDProfilePoint
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    ''' <summary>
    ''' Only a call from LTDProfileDBAccess is handled: pLinkData is taken as the LTDProfile, its
    ''' points are loaded by GID and stored in its mPoints. If the caller's transaction is Nothing,
    ''' the accessor's current mTran is kept.
    ''' </summary>
    Public Overrides Sub linkSelect(pSource As Object, pLinkData As Object, pTrans As IDbTransaction)
        If TypeOf pSource Is LTDProfileDBAccess Then
            Dim mProfile As LTDProfile = pLinkData
            mCondition.fProfileGID = mProfile.fProfileGID
            If pTrans IsNot Nothing Then mTran = pTrans
            mProfile.mPoints = mFunctions.getListByCondition("ProfileGID")
        End If
    End Sub

    ''' <summary>
    ''' 获取实测数据单点的数值，实时的，当前的
    ''' </summary>
    Public Function getProfilePointByProfileGID(ProfileGID As Guid) As List(Of LTDProfilePoint)
        ' Sets only fProfileGID before querying, so the query filters on that one field.
        mCondition.fProfileGID = ProfileGID
        Return mFunctions.getListByCondition("ProfileGID")
    End Function

    Public Sub clearHistory(pTime As Date) Implements IHistoryClear.clearHistory
    End Sub

    Public Sub clearHistory() Implements IHistoryClear.clearHistory
    End Sub
End Class


<DBLink(GetType(TM_Gauge_ConfigDA), "与配置数据类关联，删除联动")> _
Public Class MultiTemperatureDBAccess
    Inherits DbArmorBase(Of MultiTemperatureItem)
    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As MultiTemperatureItem
        Return New MultiTemperatureItem
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, mTrans As IDbTransaction)
        If TypeOf linkObject Is TM_Gauge_ConfigDA Then
            Dim mEntity As TM_Gauge_Config = pLinkData
            mTran = mTrans
            clearCondition()
            mCondition.fGaugeGID = mEntity.fGID
            mFunctions.deleteByCondition("GaugeGID")
        End If
    End Sub

    ''' <summary>
    ''' 获取其中全部的数据，如果不满16个，补齐
    ''' </summary>
    Public Function getListByGauge(pGaugeGID As Guid) As List(Of MultiTemperatureItem)
        ' The condition is reset first, so a field left set by an earlier call on this accessor
        ' cannot leak into the gauge filter.
        clearCondition()
        mCondition.fGaugeGID = pGaugeGID
        Dim mlist = mFunctions.getListByCondition("GaugeGID")
        ' Pads the result to 16 entries with new items for the gauge, indexed from the current
        ' count. Example: 12 stored rows gain items 12, 13, 14 and 15. Lists of 16 or more are
        ' returned unchanged.
        If mlist.Count < 16 Then
            For i = mlist.Count To 15
                mlist.Add(New MultiTemperatureItem(pGaugeGID, i))
            Next
        End If
        Return mlist
    End Function

    ''' <summary>
    ''' 保存罐中的数据
    ''' </summary>
    Public Sub save(pObjectID As Guid, pList As List(Of MultiTemperatureItem))
        ' An empty or Nothing list returns before the delete, so existing rows survive a save with
        ' nothing to write.
        If pList Is Nothing OrElse pList.Count = 0 Then
            Exit Sub
        End If
        ' Existing rows for the object are deleted before the new list is inserted, so the save
        ' replaces rather than merges.
        mCondition.fGaugeGID = pObjectID
        mFunctions.deleteByCondition("Object")
        Me.insertAllAndSubmit(pList)
    End Sub
End Class

<DBLink(GetType(TM_Gauge_ConfigDA), "与配置数据类关联，删除联动")> _
Public Class ServoMultiDensityDBAccess
    Inherits DbArmorBase(Of ServoDensityItem)
    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ServoDensityItem
        Return New ServoDensityItem
    End Function
    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, mTrans As IDbTransaction)
        If TypeOf linkObject Is TM_Gauge_ConfigDA Then
            Dim mEntity As TM_Gauge_Config = pLinkData
            mTran = mTrans
            clearCondition()
            mCondition.fGaugeGID = mEntity.fGID
            mFunctions.deleteByCondition("GaugeGID")
        End If
    End Sub

    ''' <summary>
    ''' 获取其中全部的数据，如果不满10个，补齐
    ''' </summary>
    Public Function getListByGauge(pGaugeGID As Guid) As List(Of ServoDensityItem)
        clearCondition()
        mCondition.fGaugeGID = pGaugeGID
        Dim mlist = mFunctions.getListByCondition("GaugeGID")
        ' Same padding as the temperature list but to 10 entries. Example: 7 stored rows gain
        ' items 7, 8 and 9.
        If mlist.Count < 10 Then
            For i = mlist.Count To 9
                mlist.Add(New ServoDensityItem(pGaugeGID, i))
            Next
        End If
        Return mlist
    End Function

    ''' <summary>
    ''' 保存罐中的数据
    ''' </summary>
    Public Sub save(pObjectID As Guid, pList As List(Of ServoDensityItem))
        If pList Is Nothing OrElse pList.Count = 0 Then
            Exit Sub
        End If
        mCondition.fGaugeGID = pObjectID
        mFunctions.deleteByCondition("Object")
        Me.insertAllAndSubmit(pList)
    End Sub
End Class


<DBLink(GetType(Config_TankDBAccess), "与罐配置数据类关联")>
<DBLink(GetType(TM_Gauge_ConfigDA), "与仪表配置数据类关联，删除联动")>
Public Class DATankRang
    Inherits DbArmorBase(Of DalnoLix.Entity.ETRangConfig)
    ''' <summary>
    ''' Both parents delete by the same condition: the removed gauge's or tank's fGID goes into
    ''' mGID, and rows matching it are removed within the parent's transaction.
    ''' </summary>
    Public Overrides Sub linkDelete(pLinkObject As Object, pLinkData As Object, mTrans As IDbTransaction)
        If TypeOf pLinkObject Is TM_Gauge_ConfigDA Then
            Dim mEntity As TM_Gauge_Config = pLinkData
            mTran = mTrans
            mCondition.mGID = mEntity.fGID
            mFunctions.deleteByCondition("fGID")
        ElseIf TypeOf pLinkObject Is Config_TankDBAccess Then
            Dim mEntity As DalnoLix.Entity.Config_Tank = pLinkData
            mTran = mTrans
            mCondition.mGID = mEntity.fGID
            mFunctions.deleteByCondition("fGID")
        End If
        ' Sits after the If, so the busy message is raised for any caller, including one matching
        ' neither branch.
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.deleting, "删除范围配置数据")
    End Sub

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As DalnoLix.Entity.ETRangConfig
        Return New DalnoLix.Entity.ETRangConfig
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub
End Class

' Provides the tank configuration accessor, with a query that filters tanks by status and group,
' and the accessor for per-tank static monitoring settings. The tank query builds a NOT IN
' subquery from the SQL text that TankGroupRelationDBAccess returns. The settings accessor deletes
' its rows when a tank is deleted, inside the tank's transaction.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports System.Data.SqlClient
Imports DalnoLix.Entity
Imports DevComponents.Instrumentation

Public Class Config_TankDBAccess
    Inherits Base_TankDBAccess

    Sub New()
        MyBase.New()
    End Sub

    Sub New(pSearchLink As Boolean)
        MyBase.new(pSearchLink)
    End Sub

    ''' <summary>
    ''' Order and conditions are cleared first; the in-use status filter is always added.
    ''' </summary>
    Public Function loadByGroupGID(pGroupGID As Guid) As List(Of DalnoLix.Entity.Config_Tank)
        mDBAgent.clearOrder()
        mDBAgent.clearCondition()

        mCondition.fStatus = DalnoLix.Contracts.Base.StatusEnum.use
        Me.addDefindCondition("fStatus")
        ' An empty group GID returns every in-use tank. Any other GID excludes the tanks listed in
        ' that group through a NOT IN subquery.
        If pGroupGID = Guid.Empty Then
            Return Me.mFunctions.getListByOuterCondition
        Else
            ' Only the subquery's SQL text is needed, so the relation accessor is disposed before
            ' the tank query runs.
            Using mDALink As New TankGroupRelationDBAccess
                mDBAgent.addDBCondition2("fGID", CompareType.NotIn, mDALink.getSqlByGroupGID(pGroupGID))
            End Using
            Return Me.mFunctions.getListByOuterCondition
        End If
    End Function
End Class

''' <summary>
''' 存储静态监测的参数的设置
''' </summary>
<DBLink(GetType(Config_TankDBAccess), "与罐数据关联")>
Public Class TankStillMonitorConfigDBAccess
    Inherits DbArmorBase(Of TankStillMonitorConfig)

    ''' <summary>
    ''' pLinkData is taken as a Config_Tank without checking the sender's type, and that tank's
    ''' settings rows are deleted in the caller's transaction.
    ''' </summary>
    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, mTrans As System.Data.IDbTransaction)
        Dim pTank As DalnoLix.Entity.Config_Tank = pLinkData
        Me.mTran = mTrans
        mCondition.fTankGID = pTank.fGID
        mFunctions.deleteByCondition("fTankGID")
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.deleting, "删除罐静态监测配置数据")
    End Sub

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As TankStillMonitorConfig
        Return New TankStillMonitorConfig
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Function getListByTankGID(pTankGID As Guid) As List(Of TankStillMonitorConfig)
        mDBAgent.clearCondition()
        mCondition.fTankGID = pTankGID
        Return mFunctions.getListByCondition("fTankGID")
    End Function

End Class

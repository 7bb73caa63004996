' Reads and deletes gauge configuration records on SQL Server through the DbArmorBase data layer.
' Most queries build a filter by adding conditions to the shared mDBAgent, then fetch the rows
' with getListByOuterCondition or count them with getCount. getNormalListByTank works differently:
' it sets fields on mCondition and runs the named condition fTankGIDAndNormal. The delete method
' removes linked records and the gauge inside one transaction, and it logs and rethrows any
' failure.
Option Explicit On

Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.DBProxy

Public NotInheritable Class TM_Gauge_ConfigDA
    Inherits Lorvinix.DBProxy.DBArmor.DbArmorBase(Of TM_Gauge_Config)

    Public Sub New(Optional ByVal pSearchLink As Boolean = False)
        ' Always targets SQL Server with the shared connection string; pSearchLink is handed to
        ' the base unchanged.
        MyBase.New(SupportDb.sqlServer, MyHub.mBase.connectionString, pSearchLink, Nothing)
    End Sub
    Public Function getListByStatus(pStatus As DalnoLix.Contracts.Base.StatusEnum) As List(Of TM_Gauge_Config)
        ' The first condition passes LogicType.None because nothing precedes it; later conditions
        ' name the connector that joins them to earlier ones.
        Me.mDBAgent.addConditionB("fState", pStatus, CompareType.Equal, LogicType.None, "")
        Return Me.mFunctions.getListByOuterCondition
    End Function

    Public Function getListByTank(ByVal pTankGID As Guid) As List(Of TM_Gauge_Config)
        Me.mDBAgent.addConditionB("fTankGID", pTankGID, CompareType.Equal, LogicType.None, "")
        Return Me.mFunctions.getListByOuterCondition
    End Function

    Public Function getNormalListByTank(ByVal pTankGID As Guid) As List(Of TM_Gauge_Config)
        ' Instead of adding agent conditions, this fills mCondition and runs the named condition
        ' fTankGIDAndNormal with these values set.
        Me.mCondition.fTankGID = pTankGID
        Me.mCondition.fState = DalnoLix.Contracts.Base.StatusEnum.Normal
        Return Me.mFunctions.getListByCondition("fTankGIDAndNormal")
    End Function
    Public Function getEnrafGaugeListByTank(ByVal pTankGID As Guid) As List(Of TM_Gauge_Config)
        Me.mDBAgent.addConditionB("fTankGID", pTankGID, CompareType.Equal, LogicType.None, "")
        Me.mDBAgent.addConditionB("fState", DalnoLix.Contracts.Base.StatusEnum.Normal, CompareType.Equal, LogicType.And, "")
        ' This AND joins the bracket to the state test, because the first condition inside the
        ' bracket uses LogicType.None. For tank T the filter becomes tank = T AND state = Normal
        ' AND (Enraf OR RosemountA).
        Me.mDBAgent.addLogic(LogicType.And)
        ' The bracket keeps the OR inside the gauge-type test. SQL AND binds tighter than OR, so
        ' without it every RosemountA gauge would match whatever its tank or state.
        Me.mDBAgent.beginBracket()
        Me.mDBAgent.addConditionB("fGaugeType", DalnoLix.ShareModule.EnumGaugeClass.Enraf, CompareType.Equal, LogicType.None, "")
        Me.mDBAgent.addConditionB("fGaugeType", DalnoLix.ShareModule.EnumGaugeClass.RosemountA, CompareType.Equal, LogicType.Or, "")
        Me.mDBAgent.endBracket()
        Return Me.mFunctions.getListByOuterCondition
    End Function
    ''' <summary>
    ''' Same type filter as getEnrafGaugeListByTank, but across all tanks.
    ''' </summary>
    Public Function getEnrafGaugeList() As List(Of TM_Gauge_Config)
        Me.mDBAgent.addConditionB("fState", DalnoLix.Contracts.Base.StatusEnum.Normal, CompareType.Equal, LogicType.None, "")
        Me.mDBAgent.addLogic(LogicType.And)
        Me.mDBAgent.beginBracket()
        Me.mDBAgent.addConditionB("fGaugeType", DalnoLix.ShareModule.EnumGaugeClass.Enraf, CompareType.Equal, LogicType.None, "")
        Me.mDBAgent.addConditionB("fGaugeType", DalnoLix.ShareModule.EnumGaugeClass.RosemountA, CompareType.Equal, LogicType.Or, "")
        Me.mDBAgent.endBracket()
        Return Me.mFunctions.getListByOuterCondition
    End Function
    Public Function getGaugeCountByCommGID(ByVal pCommGID As Guid) As Integer
        ' addCondition2 takes the compare type before the value, unlike addConditionB. The count
        ' includes every gauge with this comm GID, whatever its state.
        Me.mDBAgent.addCondition2("fCommGID", CompareType.Equal, pCommGID, "")
        Return mDBAgent.getCount(mTableName)
    End Function
    Public Overloads Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As DalnoLix.Entity.TM_Gauge_Config
        Return New TM_Gauge_Config
    End Function
    Public Sub delete(pGaugeConfig As TM_Gauge_Config)
        ' Linked records go first and the gauge last, in one transaction, so neither is removed
        ' without the other.
        Me.beginTran()
        Try
            Me.searchLink(False)
            ' Passing mTran runs the linked deletes inside the transaction opened above, so the
            ' rollback below undoes them too.
            Me.callLinkDelete(pGaugeConfig.fGID, Me.mTran)
            Me.deleteAndSubmit(pGaugeConfig, True)
            Me.commitTran()
        Catch ex As Exception
            Me.rollbackTran()
            MyHub.mBase.mDebugLog.writerError(Me, ex, "删除仪表")
            ' Throw rethrows the original exception after rollback and logging, so callers still
            ' see the failure.
            Throw
        End Try
    End Sub

End Class

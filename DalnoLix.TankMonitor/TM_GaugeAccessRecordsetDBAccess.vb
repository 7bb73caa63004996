' Reads and prunes gauge access records in SQL Server. getPageList returns one page of a tank's
' records by begin time, newest first. The clearHistory overloads delete records that ended by a
' cutoff, or truncate the table. Each path resets conditions or uses its own settings on the
' shared mDBAgent before it runs.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports DalnoLix.Base

Public Class TM_GaugeAccessRecordsetDBAccess
    Inherits DbArmorBase(Of TM_GaugeAccessRecordset)
    Implements IHistoryClear

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As TM_GaugeAccessRecordset
        Return New TM_GaugeAccessRecordset
    End Function

    Public Sub New()
        MyBase.New(SupportDb.SQLServer, mBase.connectionString)
    End Sub


    ''' <summary>
    ''' The range is exclusive at pBeginTime and inclusive at pEndTime. The page size comes from the
    ''' global settings, and the previous conditions and order are cleared first so earlier queries
    ''' do not leak in.
    ''' </summary>
    Public Function getPageList(ByVal pTankGID As System.Guid, ByVal pBeginTime As Date, ByVal pEndTime As Date) As List(Of TM_GaugeAccessRecordset)
        With mDBAgent
            .clearCondition()
            .clearOrder()
            .pageSize = mBase.mGlobalProperty.getPageSize
            .addCondition2("fTankGID", CompareType.Equal, pTankGID, String.Empty)
            .addCondition2("fBeginTime", CompareType.Big, pBeginTime, String.Empty)
            .addCondition2("fBeginTime", CompareType.SmallAndEqual, pEndTime, String.Empty)
            .addOrder("fBeginTime", False, mDBAgent.OrderByPriorityType.NotSet)
            Return mFunctions.getPageListByOuterCondition()
        End With

    End Function

    Public Sub clearHistory(ByVal pTime As Date) Implements IHistoryClear.clearHistory
        With mDBAgent
            .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
            .clearCondition()
            ' A record is removed only when its fEndTime is at or before pTime. Records still open
            ' past the cutoff are kept.
            .addConditionB2("fEndTime", CompareType.SmallAndEqual, pTime, LogicType.And, String.Empty)
            .delete()
        End With
    End Sub
    ''' <summary>
    ''' This removes every row, whatever its end time, under the same clear-history timeout.
    ''' </summary>
    Public Sub clearHistory() Implements IHistoryClear.clearHistory
        With mDBAgent
            .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
            .TruncateTable(mTableName)
        End With
    End Sub
End Class

' Keeps gauge reading history rows in SQL Server and prunes them. save first runs the delete named
' "clearHistory" with fSaveTime set one month back, then inserts and submits the new batch. The
' clearHistory overloads either delete by a caller-given cutoff or truncate the whole table, and
' both use the configured clear-history command timeout.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports DalnoLix.Base

Public Class GaugeDataHistoryDBAccess
    Inherits DbArmorBase(Of GaugeDataHistory)
    Implements IHistoryClear

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As GaugeDataHistory
        Return New GaugeDataHistory
    End Function

    Public Sub New()
        MyBase.New(SupportDb.SQLServer, mBase.connectionString)
    End Sub

    Public Sub save(ByVal pHistoryList As List(Of GaugeDataHistory))
        '添加一个月之前所有数据的删除
        mDBAgent.clearCondition()
        ' The cutoff is computed from the current clock on each call. A save made now therefore
        ' uses a value exactly one calendar month before this moment.
        mCondition.fSaveTime = Date.Now.AddMonths(-1)
        mFunctions.deleteByCondition("clearHistory")
        Me.insertAllAndSubmit(pHistoryList)
    End Sub

    Public Sub clearHistory(pTime As Date) Implements IHistoryClear.clearHistory
        clearCondition()
        mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
        mCondition.fSaveTime = pTime
        mFunctions.deleteByCondition("clearHistory")
    End Sub

    Public Sub clearHistory() Implements IHistoryClear.clearHistory
        With mDBAgent
            .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
            ' Unlike the dated overload, this empties the table without any condition.
            .TruncateTable(mTableName)
        End With
    End Sub

End Class

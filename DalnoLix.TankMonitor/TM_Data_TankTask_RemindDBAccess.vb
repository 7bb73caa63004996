' Data access for tank task remind records on SQL Server, with two ways to remove history: a
' conditional delete keyed on a begin time, or emptying the whole table.
Imports Lorvinix.DBProxy
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class TM_Data_TankTask_RemindDBAccess : Inherits DbArmorBase(Of TM_Data_TankTask_Remind)
    Implements IHistoryClear

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As TM_Data_TankTask_Remind
        Return New TM_Data_TankTask_Remind
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, MyHub.mBase.connectionString)

    End Sub

    Public Sub clearHistory(pTime As Date) Implements IHistoryClear.clearHistory
        With Me.mDBAgent
            .mCommandTimeout = MyHub.mBase.mGlobalProperty.mClearHistoryCommandTimeout
            .clearCondition()
            ' The time goes into the shared mCondition, which the named clearHistory condition
            ' then uses for the delete.
            mCondition.fBeginTime = pTime
            mFunctions.deleteByCondition("clearHistory")
        End With
    End Sub

    Public Sub clearHistory() Implements IHistoryClear.clearHistory
        With Me.mDBAgent
            .mCommandTimeout = MyHub.mBase.mGlobalProperty.mClearHistoryCommandTimeout
            ' Truncates the table, removing every row of this entity regardless of time.
            .TruncateTable(mTableName)
        End With
    End Sub
End Class

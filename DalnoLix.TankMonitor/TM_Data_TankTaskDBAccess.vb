' Data access for tank task records on SQL Server, built on DbArmorBase with the connection string
' from MyHub.mBase. Query methods set filter fields on the shared mCondition and sort order on
' mDBAgent, so each one resets conditions before building its query. clearHistory deletes old rows
' under the configured history-clearing timeout.
Imports Lorvinix.DBProxy
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Public Class TM_Data_TankTaskDBAccess : Inherits DbArmorBase(Of TM_Data_TankTask)
    Implements IHistoryClear

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As TM_Data_TankTask
        Return New TM_Data_TankTask
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, MyHub.mBase.connectionString)

    End Sub

    ''' <summary>
    ''' Filters on status Used and an empty fAppGID under the named fEndFlag condition, sorted by
    ''' fBeginTime with the False sort flag.
    ''' </summary>
    Public Function getNotEndList() As List(Of TM_Data_TankTask)
        clearCondition()
        mCondition.fStatus = DalnoLix.Contracts.Base.StatusEnum.Used
        mCondition.fAppGID = Guid.Empty
        Me.mDBAgent.addOrder("fBeginTime", False)
        Return mFunctions.getListByCondition("fEndFlag")
    End Function
    Public Function getNotEndListSql() As String
        clearCondition()
        mDBAgent.clearOrder()

        mCondition.fStatus = DalnoLix.Contracts.Base.StatusEnum.Used
        mCondition.fAppGID = Guid.Empty
        ' Builds a select statement rather than running it, using the same filter and passing
        ' fRemindGID as the subset column.
        Return mFunctions.getSubsetSelectSqlByCondition("fEndFlag", "fRemindGID")
    End Function

    Public Sub clearHistory(pTime As Date) Implements IHistoryClear.clearHistory
        With Me.mDBAgent
            .mCommandTimeout = MyHub.mBase.mGlobalProperty.mClearHistoryCommandTimeout
            .clearCondition()
            ' Deletes every task whose fBeginTime is earlier than two years before the current
            ' local time.
            .addConditionB2("fBeginTime", CompareType.Small, Date.Now.AddYears(-2))
            .delete()
        End With
    End Sub

    Public Sub clearHistory() Implements IHistoryClear.clearHistory

    End Sub
End Class

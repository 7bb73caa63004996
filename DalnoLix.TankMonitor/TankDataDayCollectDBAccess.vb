' Handles the single table of daily collected tank values. It checks whether a calendar day
' already has collected rows, deletes one day, rows older than two years, or rows before a given
' time, and truncates the table. It also reads per-day statistics for about the last month, either
' for one product, for a list of tanks or for all tanks. Day matching converts fSaveTime with SQL
' Server style 112 (yyyyMMdd) and compares it to the same format in .NET, so the time of day is
' ignored.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Public Class TankDataDayCollectDBAccess
    Inherits DbArmorBase(Of TankDataValue)
    Implements IHistoryClear

    Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub
    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As TankDataValue
        Return New TankDataValue
    End Function
    Public Function existCollect(pDateTime As DateTime) As Boolean
        mDBAgent.clearCondition()
        ' Every row saved at any hour on pDateTime's calendar day matches, because both sides are
        ' eight-character yyyyMMdd strings.
        mDBAgent.addCondition2("convert(char(8),fSaveTime,112)", CompareType.Equal, pDateTime.ToString("yyyyMMdd"), "")
        Return mFunctions.getCount(Nothing) > 0
    End Function
    Public Sub clearOldData()
        mDBAgent.clearCondition()
        ' The cutoff is two years back from this moment, not from a year boundary; rows saved
        ' exactly at the cutoff are kept.
        mDBAgent.addCondition2("fSaveTime", CompareType.Small, DateTime.Now.AddYears(-2), "清除前年")
        mFunctions.deleteByCondition(Nothing)
    End Sub
    Public Sub clearOneday(pDateTime As DateTime)
        mDBAgent.clearCondition()
        mDBAgent.addCondition2("convert(char(8),fSaveTime,112)", CompareType.Equal, pDateTime.ToString("yyyyMMdd"), "")
        mFunctions.deleteByCondition(Nothing)
    End Sub

    Public Function getProductData(pProduct As String) As List(Of TankDataValue)
        ' Grouping by the day string makes the statistics query return one row per calendar day.
        mDBAgent.addGroup("convert(char(8),fSaveTime,112) ")
        mDBAgent.addOrder("convert(char(8),fSaveTime,112)", True, 0)
        ' The month-back time and the product name are placed on mCondition and handed to the
        ' named defined condition, which decides how they filter.
        mCondition.fSaveTime = DateTime.Now.AddMonths(-1)
        mCondition.fProductName = pProduct
        addDefindCondition("getProductDataLastMonth")

        Return mStatistics.getListByOuterCondition("AllTank")
    End Function


    Public Function getGroupData(pGroupTankList As List(Of Guid)) As List(Of TankDataValue)
        mDBAgent.clearElement()
        mDBAgent.addGroup("convert(char(8),fSaveTime,112) ")
        mDBAgent.addOrder("convert(char(8),fSaveTime,112)", True, 0)
        ' Rows from exactly one month ago onward are included, restricted to the GIDs passed in
        ' pGroupTankList.
        mDBAgent.addCondition2("fSaveTime", CompareType.BigAndEqual, DateTime.Now.AddMonths(-1), "")
        mDBAgent.addCondition2("fTankGID", CompareType.In, pGroupTankList, "")
        Return mStatistics.getListByOuterCondition("AllTank")
    End Function

    Public Function getAllTankData() As List(Of TankDataValue)

        mCondition.fSaveTime = DateTime.Now.AddMonths(-1)
        addDefindCondition("getAllTankData")

        mDBAgent.addGroup("convert(char(8),fSaveTime,112) ")
        mDBAgent.addOrder("convert(char(8),fSaveTime,112)", True, 0)

        Return mStatistics.getListByOuterCondition("AllTank")
    End Function

    ''' <summary>
    ''' Uses the clear-history timeout, since deletes may be large; rows saved exactly at pTime are
    ''' kept because the comparison is strict.
    ''' </summary>
    Sub clearHistory(pTime As DateTime) Implements IHistoryClear.clearHistory
        With mDBAgent
            .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
            .clearCondition()
            .addConditionB2("fSaveTime", CompareType.Small, pTime, LogicType.And, "")
            .delete()
        End With
    End Sub

    Public Sub clearHistory() Implements IHistoryClear.clearHistory
        With mDBAgent
            .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
            ' Truncation removes every row, whatever its save time.
            .TruncateTable(mTableName)
        End With
    End Sub
End Class

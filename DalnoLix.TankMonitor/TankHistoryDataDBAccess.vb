' Stores tank history in one table per tank, named _tableNamePrex followed by the tank GID. The
' link hooks create or drop that table together with the tank configuration. save batches inserts
' across several tank tables, while load, statisticsTo and both clearHistory overloads walk the
' tank tables one by one. mTableName is shared instance state: each per-tank step sets it first,
' and getTodayList, loadOneHourList and getTrendList query whichever table is current, such as the
' one chosen by the pTankGID constructor. statisticsTo aggregates one day of each tank's history
' into the daily collect table.
Imports System.Text.RegularExpressions
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.ShareModuleV201
<DBLink(GetType(Config_TankDBAccess), "与罐数据关联")>
Public Class TankHistoryDataDBAccess
    Inherits DbArmorBase(Of TankHistoryData)
    Implements IHistoryClear

    Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
        ' This sets the default history timeout at construction; most later methods set a timeout
        ' again before running.
        mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mHistoryNormalCommandTimeout
    End Sub

    ''' <summary>
    ''' A table name is this prefix plus Guid.ToString(), the hyphenated 36-character form, which
    ''' gives each tank its own table.
    ''' </summary>
    Public _tableNamePrex As String = "TM_Tank_Data_History_"


    Sub New(pTankGID As Guid)
        Me.New()
        ' Me.New() runs the base setup and timeout first; only the table name is then switched to
        ' this tank's table.
        mTableName = _tableNamePrex & pTankGID.ToString()
    End Sub

    Public Overrides Sub linkInsert(pLinkSender As Object, pLinkData As Object, pTrans As IDbTransaction)
        Dim pConfig_Tank = CType(pLinkData, DalnoLix.Entity.Config_Tank)
        mTran = pTrans
        Dim pNewTableName = _tableNamePrex & pConfig_Tank.fGID.ToString()
        ' The table is created only if it is missing, so linking the same tank twice does not try
        ' to create it again. The SQL template receives the name through its {0} placeholder.
        If tableExist(pNewTableName).mResult <> EMYesNo.resultYes Then
            Dim pSql As String = String.Format(mBase.db_2018_1_TM_Tank_Data_History_AddTable(), pNewTableName)
            mDBAgent.executeNonQuery(pSql)
        End If
    End Sub

    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, mTrans As IDbTransaction)
        Dim pConfig_Tank = CType(pLinkData, DalnoLix.Entity.Config_Tank)
        mTran = mTrans
        Dim pNewTableName = _tableNamePrex & pConfig_Tank.fGID.ToString()
        ' The table is dropped only if it exists, and the busy notice is raised only when a drop
        ' actually happened.
        If tableExist(pNewTableName).mResult = EMYesNo.resultYes Then
            Dim pSql As String = String.Format(mBase.db_2018_1_TM_Tank_Data_History_DropTable(), pNewTableName)
            mDBAgent.executeNonQuery(pSql)
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.DeleteData, "删除罐历史数据")
        End If
    End Sub


    ''' <summary>
    ''' 近天的某一天
    ''' </summary>
    Public Sub statisticsTo(pDateTime As Date)
        ' Missing base objects, a halted state or lessProfessional make this method return
        ' silently with no statistics.
        If mBase Is Nothing OrElse mBase.mHalt Then Return
        If mBase.mGlobalProperty Is Nothing Then Return
        If mBase.mSNControler.lessProfessional Then Return

        Dim pTankConfigList = mModuleMain.mTankFarm.getTankConfigList()
        If pTankConfigList Is Nothing OrElse pTankConfigList.Count = 0 Then Return
        For Each pTankConfig In pTankConfigList
            Me.mTableName = _tableNamePrex & pTankConfig.fGID.ToString
            ' A tank whose table is gone gets a warning message and is skipped, while the other
            ' tanks are still processed.
            If Not tableExist(mTableName).mResult = EMYesNo.resultYes Then
                mBase.mMessageCenter.addMessage("表格:" & mTableName & "已不存在,可能罐:" & pTankConfig.fTankName & "已被删除，无法执行统计操作", EMMessageStatus.Warning)
                Continue For
            End If
            mDBAgent.clearCondition()
            ' Together with the next condition this forms the half-open day [date, date+1), so a
            ' row at exactly midnight belongs to the following day.
            mDBAgent.addCondition2("fSaveTime", CompareType.BigAndEqual, pDateTime.Date, "")
            mDBAgent.addCondition2("fSaveTime", CompareType.Small, pDateTime.Date.AddDays(1), "")
            mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mHistoryNormalCommandTimeout
            Using pTankDataDayCollectDBAccess As New TankDataDayCollectDBAccess
                ' The collect access is used only for its table name, which becomes the target of
                ' the statistics write, and is disposed right after.
                mStatistics.statisticsToByOuterCondition(pTankDataDayCollectDBAccess.mTableName, "StatisticsTo")
            End Using
        Next


    End Sub

    Public Function getTodayList() As List(Of TankHistoryData)
        ' This sets a half-open window covering today's calendar day on the current mTableName.
        mDBAgent.addCondition2("fSaveTime", CompareType.BigAndEqual, DateTime.Now.Date, "")
        mDBAgent.addCondition2("fSaveTime", CompareType.Small, DateTime.Now.Date.AddDays(1), "")
        Return mFunctions.getListByOuterCondition
    End Function

    Function loadOneHourList() As List(Of TankHistoryData)
        ' The window runs from one hour before now to one hour after now.
        mDBAgent.addCondition2("fSaveTime", CompareType.BigAndEqual, DateTime.Now.AddHours(-1), "")
        mDBAgent.addCondition2("fSaveTime", CompareType.Small, DateTime.Now.AddHours(1), "")
        Return mFunctions.getListByOuterCondition()
    End Function

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As TankHistoryData
        Return New TankHistoryData
    End Function

    Public Sub save(pDataList As DBList(Of TankHistoryData))
        ' Null or empty input returns before any SQL is built or executed.
        If pDataList Is Nothing Then Return
        If pDataList.Count = 0 Then Return
        mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mHistoryNormalCommandTimeout
        mDBAgent.clearSqlString()
        For Each pData In pDataList
            ' Each row picks its table from its own fTankGID, so one batch can write to several
            ' tank tables; mTableName is left at the last row's table.
            Me.mTableName = _tableNamePrex & pData.fTankGID.ToString()
            Dim pHandleResult = mFunctions.createInsertSql(pData)
            ' Rows for which createInsertSql does not return handleOK are left out of the batch.
            If pHandleResult.mResult = EMHandleResult.handleOK Then
                mDBAgent.addSqlString(pHandleResult.mValue)
            End If
        Next
        ' All collected insert statements are sent in a single executeSqlString call after the
        ' loop.
        mDBAgent.executeSqlString(True, False)
    End Sub
    ''' <summary>
    ''' 读取指定应用内的指定时间段的数据
    ''' </summary>
    Public Function load(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date) As SuccessFailResult(Of List(Of TankHistoryData))
        ' An empty or missing GID list is reported as a failure, not as an empty success.
        If pTankGIDList Is Nothing OrElse pTankGIDList.Count = 0 Then
            Return SuccessFailResult(Of List(Of TankHistoryData)).createFailResult("未指定要读取的罐ID")
        End If
        mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mHistoryNormalCommandTimeout
        Dim pRet = New Generic.List(Of TankHistoryData)
        For Each pTankGID In pTankGIDList
            ' Conditions are cleared for every tank, so time and application filters do not pile
            ' up across iterations.
            clearCondition()
            mDBAgent.addBetweenCondition3("fSaveTime", pBeginTime, pEndTime, LogicType.And, False)
            mDBAgent.addCondition2("fAppGID", CompareType.Equal, pAppGID, "应用ID")
            Me.mTableName = _tableNamePrex & pTankGID.ToString()
            ' Results are appended in the order of pTankGIDList, and mTableName is left pointing
            ' at the last tank's table.
            pRet.AddRange(mFunctions.getListByOuterCondition)
        Next
        Return SuccessFailResult(Of List(Of TankHistoryData)).createSuccessResult(pRet)

    End Function

    Public Function getTrendList(pField As String, pBeginTime As DateTime, pEndTime As DateTime) As List(Of HistoryTrendData)
        ' Only a plain identifier is accepted, because pField is placed as a column name into the
        ' select list and the reader lookup; anything else returns an empty list.
        If pField Is Nothing OrElse Not Regex.IsMatch(pField, "^[A-Za-z_][A-Za-z0-9_]*$") Then Return New Generic.List(Of HistoryTrendData)
        ' The result is thinned toward about 2000 points by keeping every pStep-th row.
        Dim pSuggestCount = 2000
        Dim pDataCount As Integer
        Dim pStep = 1
        With mDBAgent
            .mCommandTimeout = mBase.mGlobalProperty.mHistoryNormalCommandTimeout
            .setSelectPrefix("DISTINCT")
            .addSelect(pField)
            .addSelect("fSaveTime")
            .addOrder("fSaveTime", True, 0)
            .addConditionB2("fSaveTime", CompareType.Big, pBeginTime, LogicType.And, "")
            .addConditionB2("fSaveTime", CompareType.Small, pEndTime, LogicType.And, "")

            pDataCount = .getCount(mTableName)
            If pDataCount > pSuggestCount Then
                ' Math.Round rounds midpoints to even: 5000 rows give 2.5, so step 2; 7000 give
                ' 3.5, so step 4; 2000 or fewer keep step 1, so every row is taken.
                pStep = Convert.ToInt32(Math.Round(pDataCount / pSuggestCount))
            End If

            Dim pDataList As New Generic.List(Of HistoryTrendData)
            Try
                Using pDataReader = .read(mTableName)
                ' The countdown starts at pStep, so the first row kept is the pStep-th one.
                Dim pStepCount As Integer = pStep
                While pDataReader.Read
                    pStepCount = pStepCount - 1
                    ' The counter resets only when a non-null value is kept, so if a due row is
                    ' null, the next non-null row is taken instead.
                    If pStepCount <= 0 Then
                        If Not pDataReader.IsDBNull(pDataReader.GetOrdinal(pField)) Then
                            Dim pData As New HistoryTrendData
                            pData.mTime = pDataReader.GetDateTime(pDataReader.GetOrdinal("fSaveTime"))
                            pData.mValue = Convert.ToDouble(pDataReader.GetValue(pDataReader.GetOrdinal(pField)))
                            pDataList.Add(pData)
                            pStepCount = pStep
                        End If
                    End If
                End While
                End Using
            Catch ex As Exception
                ' On a read error a message box is shown and the points gathered so far are still
                ' returned.
                MsgBox("读取数据库时出现错误:" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
            End Try
            Return pDataList
        End With

    End Function

    Public Sub clearHistory(pTime As DateTime) Implements IHistoryClear.clearHistory
        ' Only tanks in the current configuration are pruned, and their tables are not checked for
        ' existence before the delete.
        Dim pTanks = mModuleMain.mTankFarm.getTankConfigList
        If Not pTanks Is Nothing AndAlso pTanks.Count > 0 Then
            For Each pTank In pTanks
                With mDBAgent
                    mTableName = _tableNamePrex & pTank.fGID.ToString
                    .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
                    .clearCondition()
                    .addConditionB2("fSaveTime", CompareType.Small, pTime, LogicType.And, "")
                    .delete()
                End With
            Next
        End If


        With mDBAgent
            ' The table without a GID suffix is pruned only if tableExist reports it, and
            ' mTableName stays set to it after this method.
            mTableName = "TM_Tank_Data_History"
            If tableExist.mResult = EMYesNo.resultYes Then
                .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
                .clearCondition()
                .addConditionB2("fSaveTime", CompareType.Small, pTime, LogicType.And, "")
                .delete()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each configured tank's table is truncated in full; the table without a suffix is not touched
    ''' here.
    ''' </summary>
    Public Sub clearHistory() Implements IHistoryClear.clearHistory
        Dim pTanks = mModuleMain.mTankFarm.getTankConfigList
        If Not pTanks Is Nothing AndAlso pTanks.Count > 0 Then
            For Each pTank In pTanks
                With mDBAgent
                    mTableName = _tableNamePrex & pTank.fGID.ToString
                    .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
                    .TruncateTable(mTableName)
                End With
            Next
        End If

    End Sub
End Class

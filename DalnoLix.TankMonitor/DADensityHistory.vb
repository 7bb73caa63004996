' Keeps one density-history table per configured tank, named by a fixed prefix plus the tank's
' GUID. linkInsert and linkDelete get a Config_Tank as link data: one creates the tank's table if
' it is missing, the other drops it if present. Both first store the passed transaction in mTran.
' The GUID constructor points this access object at one tank's table. clearHistory walks every
' configured tank and either deletes rows up to a time or truncates the whole table.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

<DBLink(GetType(Config_TankDBAccess), "与罐数据关联")>
Public Class DADensityHistory
    Inherits DbArmorBase(Of History_Tank_Density)
    Implements DalnoLix.IHistoryClear

    '处理星型数据结构变更（根据配置表）
    Public Overrides Sub linkInsert(ByVal pLinkSender As Object,
                       ByVal pLinkData As Object,
                       ByVal pTrans As System.Data.IDbTransaction)
        Dim mTank As DalnoLix.Entity.Config_Tank = pLinkData
        mTran = pTrans
        ' Guid.ToString gives the hyphenated 36-character form, which is appended to the fixed
        ' prefix.
        Dim strTableName As String = "TM_Tank_DensityHistory_" & mTank.fGID.ToString

        ' Creation is skipped when the table already exists, so repeating the insert for the same
        ' tank issues no second create.
        If (tableExist(strTableName).mResult = EMYesNo.resultYes) = False Then
            Dim strCmd As String = String.Format(mBase.tm_Tank_DensityHistory_AddTable_2018_1(), strTableName)
            mDBAgent.executeNonQuery(strCmd)
        End If
    End Sub

    Public Overrides Sub linkDelete(ByVal linkObject As Object, ByVal pLinkData As Object, ByVal mTrans As System.Data.IDbTransaction)
        Dim mTank As DalnoLix.Entity.Config_Tank = pLinkData
        mTran = mTrans
        Dim strTableName As String = "TM_Tank_DensityHistory_" & mTank.fGID.ToString
        ' The drop and the busy notice both happen only when the table is found.
        If tableExist(strTableName).mResult = EMYesNo.resultYes Then
            mDBAgent.dropTable(strTableName)
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.正在初始化, "删除罐密度监测历史数据")
        End If
    End Sub

    Sub New()
        MyBase.New(SupportDb.SqlServer, mBase.connectionString)
    End Sub

    Sub New(ByVal pTankGID As Guid)
        MyBase.New(SupportDb.SqlServer, mBase.connectionString)
        ' The parameterless constructor does not set mTableName; this overload binds it to the
        ' given tank's table.
        mTableName = "TM_Tank_DensityHistory_" & pTankGID.ToString
    End Sub

    Sub clearHistory(ByVal pTime As DateTime) Implements DalnoLix.IHistoryClear.clearHistory
        Dim mAllTank As List(Of DalnoLix.Entity.Config_Tank) = mModuleMain.mTankFarm.getTankConfigList()
        ' A null or empty tank list deletes nothing.
        If mAllTank IsNot Nothing AndAlso mAllTank.Count > 0 Then
            With Me.mDBAgent
                For Each mTank In mAllTank
                    ' mTableName is overwritten for each tank, so afterwards it names the last
                    ' tank's table, not the one set by the constructor.
                    mTableName = "TM_Tank_DensityHistory_" & mTank.fGID.ToString
                    .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
                    .clearCondition()
                    ' SmallAndEqual also deletes readings saved exactly at pTime.
                    .addCondition("fSaveTime", CompareType.SmallAndEqual, pTime)
                    .delete()
                Next
            End With
        End If
    End Sub

    Sub clearHistory() Implements DalnoLix.IHistoryClear.clearHistory
        Dim mAllTank As List(Of DalnoLix.Entity.Config_Tank) = mModuleMain.mTankFarm.getTankConfigList()
        If mAllTank IsNot Nothing AndAlso mAllTank.Count > 0 Then
            With Me.mDBAgent
                For Each mTank In mAllTank
                    mTableName = "TM_Tank_DensityHistory_" & mTank.fGID.ToString
                    .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
                    ' Truncation empties the table regardless of save time.
                    .TruncateTable("TM_Tank_DensityHistory_" & mTank.fGID.ToString)
                Next
            End With
        End If
    End Sub

End Class

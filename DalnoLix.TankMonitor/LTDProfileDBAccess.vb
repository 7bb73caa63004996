' Reads LTDProfile rows. linkSelect, called from GaugeLTDDataDBAccess, attaches each gauge's
' newest profile to its GaugeLTDData; getProfileByTank8Time lists a tank's profiles over a time
' window; and the parameterless clearHistory truncates the table.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports DalnoLix.Base

<DBLink(GetType(GaugeLTDDataDBAccess), "与LTD数据操作类关联")>
Public Class LTDProfileDBAccess
    Inherits DbArmorBase(Of LTDProfile)
    Implements DalnoLix.IHistoryClear

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As LTDProfile
        Return New LTDProfile()
    End Function

    Public Overrides Sub linkSelect(ByVal pSource As Object, ByVal pLinkData As Object, ByVal pTrans As System.Data.IDbTransaction)
        If TypeOf pSource Is GaugeLTDDataDBAccess Then
            Dim rData As GaugeLTDData = CType(pLinkData, GaugeLTDData)
            Me.mCondition.fGaugeID = rData.fGaugeGID
            Me.mDBAgent.mTopAmount = 1  '只要最新的，防止数据库失去控制
            ' Without a caller transaction, the existing mTran is kept.
            If pTrans IsNot Nothing Then Me.mTran = pTrans
            rData.mProfile = Me.mFunctions.getOneByCondition("readNewest")
            If rData.mProfile IsNot Nothing Then
                ' The profile is passed on to classes linked to this one, under the same
                ' transaction.
                Me.callLinkSelect(rData.mProfile, pTrans)
            End If
        End If
    End Sub

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, MyHub.mBase.connectionString)
    End Sub

    Public Function getProfileByTank8Time(ByVal pTankGID As Guid, ByVal pMinTime As Date, ByVal pMaxTime As Date) As List(Of LTDProfile)
        ' Both bounds are inclusive and results come back ordered by fBeginTime; for example, a
        ' window of 08:00 to 09:00 includes a profile beginning at exactly 09:00.
        mDBAgent.clearCondition()
        mDBAgent.addCondition2("fBeginTime", CompareType.BigAndEqual, pMinTime)
        mDBAgent.addCondition2("fBeginTime", CompareType.SmallAndEqual, pMaxTime)
        mDBAgent.addCondition2("fTankID", CompareType.Equal, pTankGID)
        mDBAgent.addOrder("fBeginTime")

        Return Me.mFunctions.getListByOuterCondition()
    End Function

#Region "历史数据清理"
    Public Sub clearHistory(ByVal pTime As DateTime) Implements IHistoryClear.clearHistory

    End Sub

    Public Sub clearHistory() Implements DalnoLix.IHistoryClear.clearHistory
        With mDBAgent
            ' The command timeout is set from the global property before the truncate, which
            ' removes every row regardless of time.
            .mCommandTimeout = MyHub.mBase.mGlobalProperty.mClearHistoryCommandTimeout
            .TruncateTable(Me.mTableName)
        End With
    End Sub
#End Region

End Class

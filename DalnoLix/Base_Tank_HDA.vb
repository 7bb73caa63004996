' Stores the height rows that belong to one tank and reads them back. The DBLink attribute ties
' this class to Base_TankDBAccess, and linkDelete removes a tank's rows inside the caller's
' transaction. save writes an edited list in its own transaction. getNear100 and
' getNear100ByVolume each run two paged queries, one above the given value and one below it, then
' merge the results and sort them by height. Every query rebuilds conditions on the shared
' mDBAgent, so calls on one instance must not interleave.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy
<DBLinkAttribute(GetType(Base_TankDBAccess), "与罐数据关联")> _
Public Class Base_Tank_HDA
    Inherits DbArmorBase(Of Config_Tank_H)
#Region "关联操作"
    Public Overrides Sub linkDelete(ByVal pLinkObject As Object, ByVal pLinkData As Object, ByVal mTrans As System.Data.IDbTransaction)
        Dim mConfig_Tank As Config_Tank = CType(pLinkData, Config_Tank)
        mDBAgent.mCommandTimeout = 600
        ' Uses the caller's transaction, so this delete commits or rolls back together with the
        ' tank delete that triggered it.
        mTran = mTrans
        mDBAgent.addCondition2("fTankGID", CompareType.Equal, mConfig_Tank.fGID, "")
        mFunctions.deleteByCondition(Nothing)
    End Sub
#End Region
    Public Sub save(ByVal pTankGID As Guid, ByVal pList As DBList(Of Config_Tank_H))
        beginTran()
        Try
            ' More than 10 deletions means the tank's rows are wiped and the whole list is
            ' inserted again. For example, 11 deleted rows take this path and 10 take the per-row
            ' submit.
            If pList.deleteListCount > 10 Then
                '删除全部，再插入
                mCondition.fTankGID = pTankGID
                mFunctions.deleteByCondition("fTankGID")
                insertAllAndSubmit(pList)
                pList.recycle()
            Else
                submit(pList)
            End If
            commitTran()
        Catch ex As Exception
            ' Rolls back, logs, then rethrows, so the caller still sees the failure.
            rollbackTran()
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            Throw ex
        End Try
    End Sub


    Sub New()
        MyBase.New(SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub
    ''' <summary>
    ''' 获取离容器形状点高度最近的100个
    ''' </summary>
    Public Function getNear100(ByVal fTankGID As Guid, ByVal pLevel As Double) As List(Of Config_Tank_H)
        mDBAgent.clearAll()
        ' A page size of 50 caps each of the two queries at 50 rows, so at most 100 rows come
        ' back.
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.And, "")
        mDBAgent.addConditionB2("fHeight", CompareType.Big, pLevel, LogicType.And, "大于此高度")
        mDBAgent.addOrder("fHeight", True)
        Dim mList As List(Of Config_Tank_H) = mFunctions.getListByOuterCondition()

        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.And, "")
        mDBAgent.addConditionB2("fHeight", CompareType.Small, pLevel, LogicType.And, "小于此高度")
        ' The opposite order flag from the first query takes the 50 rows just below pLevel rather
        ' than the lowest 50.
        mDBAgent.addOrder("fHeight", False)
        Dim mList1 As List(Of Config_Tank_H) = mFunctions.getListByOuterCondition()

        ' The second query may return Nothing, so only a non-empty list is merged.
        If mList1 IsNot Nothing AndAlso mList1.Count > 0 Then
            mList.AddRange(mList1)
        End If
        ' Puts the merged list in height order. For example, [5.1, 5.2] above and [4.9, 4.8] below
        ' become [4.8, 4.9, 5.1, 5.2].
        mList.Sort(AddressOf compareData)
        Return mList
    End Function
    Public Function getNear100ByVolume(ByVal fTankGID As Guid, ByVal pVolume As Double) As List(Of Config_Tank_H)
        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.And, "")
        mDBAgent.addConditionB2("fVolume", CompareType.Big, pVolume, LogicType.And, "大于此体积")
        mDBAgent.addOrder("fVolume", True)
        Dim mList As List(Of Config_Tank_H) = mFunctions.getListByOuterCondition()

        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.And, "")
        mDBAgent.addConditionB2("fVolume", CompareType.Small, pVolume, LogicType.And, "小于此体积")
        ' The same two-sided query as getNear100, done on fVolume.
        mDBAgent.addOrder("fVolume", False)
        Dim mList1 As List(Of Config_Tank_H) = mFunctions.getListByOuterCondition()

        If mList1 IsNot Nothing AndAlso mList1.Count > 0 Then
            mList.AddRange(mList1)
        End If
        ' The sort still uses fHeight through compareData, not fVolume.
        mList.Sort(AddressOf compareData)
        Return mList
    End Function

    Public Function getCount(ByVal fTankGID As Guid) As Integer
        ' Only the conditions are cleared. The order set by an earlier call stays.
        mDBAgent.clearCondition()
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.And, "")
        Return mDBAgent.getCount(mTableName)
    End Function
    ''' <summary>
    ''' Nothing sorts before any row. Otherwise rows compare by fHeight, and equal heights give 0.
    ''' </summary>
    Public Shared Function compareData(ByVal pData1 As Config_Tank_H, ByVal pData2 As Config_Tank_H) As Integer
        If pData1 Is Nothing Then
            If pData2 Is Nothing Then Return 0
            Return -1
        End If
        If pData2 Is Nothing Then Return 1
        If pData1.fHeight = pData2.fHeight Then Return 0
        If pData1.fHeight > pData2.fHeight Then Return 1
        Return -1
    End Function

    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As Config_Tank_H
        Return New Config_Tank_H
    End Function
End Class

' Reads and writes the Config_Tank_P rows that belong to one tank, keyed by fTankGID. The
' DBLinkAttribute ties this class to Base_TankDBAccess, and linkDelete removes a tank's rows
' inside the transaction that deletes the tank. save writes a whole DBList in one transaction of
' its own. getNear100 and getCount query the rows of one tank, and compareData puts the results in
' height order.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy
<DBLinkAttribute(GetType(Base_TankDBAccess), "与罐数据关联")> _
Public Class Base_Tank_PDA
    Inherits DbArmorBase(Of Config_Tank_P)
#Region "关联操作"
    Public Overrides Sub linkDelete(ByVal pLinkObject As Object, ByVal pLinkData As Object, ByVal mTrans As System.Data.IDbTransaction)
        Dim mConfig_Tank As Config_Tank = CType(pLinkData, Config_Tank)
        ' Joins the caller's transaction, so these rows are deleted together with the tank.
        mTran = mTrans
        mDBAgent.addCondition2("fTankGID", CompareType.Equal, mConfig_Tank.fGID, "")
        mFunctions.deleteByCondition(Nothing)
    End Sub
#End Region
    Public Sub save(ByVal pTankGID As Guid, ByVal pList As DBList(Of Config_Tank_P))
        beginTran()
        Try
            ' Same rule as the height table: more than 10 deletes means delete all rows and
            ' reinsert, otherwise submit row by row.
            If pList.deleteListCount > 10 Then
                '删除全部，再插入
                mCondition.fTankGID = pTankGID
                ' Deletes every row of the tank, matched through the fTankGID just set on
                ' mCondition, before the full list is inserted again.
                mFunctions.deleteByCondition("fTankGID")
                insertAllAndSubmit(pList)
                pList.recycle()
            Else
                submit(pList)
            End If
            commitTran()
        Catch ex As Exception
            ' Undoes a partial delete or insert, so the tank keeps its earlier rows.
            rollbackTran()
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            Throw ex
        End Try
    End Sub


    Sub New()
        MyBase.New(SupportDb.SqlServer, MyHub.mBase.connectionString)
        ' The table name is set explicitly here.
        mTableName = "Base_Tank_P"
    End Sub
    ''' <summary>
    ''' 获取离容器形状点高度最近的100个
    ''' </summary>
    Public Function getNear100(ByVal fTankGID As Guid, ByVal pLevel As Double) As List(Of Config_Tank_P)
        mDBAgent.clearCondition()
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.And, "")
        ' Orders by distance from pLevel, so page size 100 keeps the 100 closest heights. For
        ' example, with pLevel 2.5, heights 2.4 and 2.6 (distance 0.1) rank before 3.0 (distance
        ' 0.5).
        mDBAgent.addOrder("ABS(" & pLevel & "-fHeight)", True)
        mDBAgent.pageSize = 100
        Dim mList As List(Of Config_Tank_P) = mFunctions.getListByOuterCondition()
        ' Re-sorts the nearest rows by ascending fHeight, so they are no longer in distance order.
        mList.Sort(AddressOf compareData)
        Return mList
    End Function

    Public Function getCount(ByVal fTankGID As Guid) As Integer
        mDBAgent.clearCondition()
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.And, "")
        Return mDBAgent.getCount(mTableName)
    End Function
    ''' <summary>
    ''' Used as the comparison for List.Sort. For example, heights 1.2 and 3.0 give -1.
    ''' </summary>
    Public Shared Function compareData(ByVal pData1 As Config_Tank_P, ByVal pData2 As Config_Tank_P) As Integer
        If pData1 Is Nothing Then
            If pData2 Is Nothing Then Return 0
            Return -1
        End If
        If pData2 Is Nothing Then Return 1
        If pData1.fHeight = pData2.fHeight Then Return 0
        If pData1.fHeight > pData2.fHeight Then Return 1
        Return -1
    End Function
    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As Config_Tank_P
        Return New Config_Tank_P
    End Function
End Class

' Data access for ModbusItem rows in SQL Server. The DBLink attribute ties it to
' TM_Gauge_ConfigDA, and linkDelete removes every item whose object GUID matches a deleted gauge
' configuration. The list queries filter by object GUID and sort by function code, then value
' address.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy


<DBLinkAttribute(GetType(TM_Gauge_ConfigDA), "与仪表配置类关联，删除联动")>
Public Class TM_ModbusRequestDA
    Inherits DbArmorBase(Of ModbusItem)

    Public Sub New()
        MyBase.New(SupportDb.SQLServer, MyHub.mBase.connectionString)
    End Sub

#Region "继承函数"
    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, mTrans As IDbTransaction)
        If TypeOf (linkObject) Is TM_Gauge_ConfigDA Then
            Dim mInfo As TM_Gauge_Config = CType(pLinkData, TM_Gauge_Config)
            ' mTran is set before deleteObject so that the delete can run inside the caller's
            ' transaction.
            mTran = mTrans
            deleteObject(mInfo.fGID)
        End If
    End Sub


#End Region

#Region "自定函数"
    Public Function getDBListByObject(pObjGID As Guid) As DBList(Of ModbusItem)
        ' The shared agent is cleared first so that conditions and orders from an earlier call do
        ' not carry into this query.
        mDBAgent.clearCondition()
        mCondition.mObjGID = pObjGID
        mDBAgent.addOrder("fFunctionCode", True)
        mDBAgent.addOrder("fValueAddress", True)
        Return mFunctions.getDBListByCondition("Object")
    End Function

    Public Function getListByObject(pObjGID As Guid) As List(Of ModbusItem)
        mDBAgent.clearCondition()
        mCondition.mObjGID = pObjGID
        mDBAgent.addOrder("fFunctionCode", True)
        mDBAgent.addOrder("fValueAddress", True)
        Return mFunctions.getListByCondition("Object")
    End Function

    Public Sub deleteObject(pObjectID As Guid)
        mDBAgent.clearCondition()
        ' This filters rows on fObjectGID equal to pObjectID, so all items of that object are
        ' deleted together.
        mDBAgent.addCondition2("fObjectGID", Lorvinix.DBProxy.CompareType.Equal, pObjectID, "")
        mFunctions.deleteByCondition(Nothing)
    End Sub
#End Region

#Region "转接函数"
    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ModbusItem
        Return New ModbusItem
    End Function
#End Region


End Class

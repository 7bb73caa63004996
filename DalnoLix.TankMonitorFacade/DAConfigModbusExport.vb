' Maintains the Modbus export configuration rows that belong to tanks and gauges. When a linked
' tank or gauge record is deleted, linkDelete removes the export rows that point at that object,
' using the caller's transaction. getTMList reads the tank-monitor rows in two passes, tanks first
' and then gauges, each limited to objects that still exist in their own tables. getTMDict turns
' that list into a lookup keyed by Modbus value address.
Imports Lorvinix.Contracts.DBProxy.V1
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy.DBTools


Imports DalnoLix.Entity
Imports DalnoLix.Contracts.Base
Imports DalnoLix.TankMonitor


<DBLink(GetType(Config_TankDBAccess), "Linkage tank basic data")>
<DBLink(GetType(TM_Gauge_ConfigDA), "Linkage Gauge")>
Public Class DAConfigModbusExport
    Inherits DbArmorBase(Of ETConfigModbusExport)
    ''' <summary>
    ''' Branches on the type of the linked data-access object and casts pLinkData to the matching
    ''' entity. A linked object of any other type does nothing.
    ''' </summary>
    Public Overrides Sub linkDelete(pLinkObject As Object, pLinkData As Object, mTrans As IDbTransaction)
        If TypeOf pLinkObject Is TankMonitor.Base_TankDBAccess Then
            Dim pValue As Entity.Config_Tank = pLinkData
            mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mNormalCommandTimeout
            ' Keeps the caller's transaction so the delete is issued within the same transaction
            ' as the tank deletion that triggered it.
            mTran = mTrans
            ' Together these two conditions match only tank-type export rows whose fObjectGID is
            ' the deleted tank's GID, and deleteByConditionName removes exactly those rows.
            mDBAgent.addCondition2("fObjectType", CompareType.Equal, EMObjectType.tank, "Tank modbus output")
            mDBAgent.addCondition2("fObjectGID", CompareType.Equal, pValue.fGID, "")
            mFunctions.deleteByConditionName(Nothing)
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.eStatusReadData,
                                             String.Format(My.Resources.Resources.rDeleTankModbusOutputConfigDataFmt, pValue.fTankName))
        ElseIf TypeOf pLinkObject Is TM_Gauge_ConfigDA Then
            Dim pValue As TM_Gauge_Config = pLinkData
            mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mNormalCommandTimeout
            mTran = mTrans
            ' Same pattern as the tank branch, but it matches gauge-type rows for the deleted
            ' gauge's GID.
            mDBAgent.addCondition2("fObjectType", CompareType.Equal, EMObjectType.gauge, "Gauge Modbus output")
            mDBAgent.addCondition2("fObjectGID", CompareType.Equal, pValue.fGID, "")
            mFunctions.deleteByConditionName(Nothing)
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.eStatusReadData,
                                             String.Format(My.Resources.Resources.rDeleGaugeModbusOutputConfigDataFmt, pValue.fGaugeName))
        End If
    End Sub
#Region "CtorD"
    Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub
    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ETConfigModbusExport
        Return New ETConfigModbusExport()
    End Function
#End Region
    ''' <summary>
    ''' When two rows share an address, the first one seen wins. Tank rows come before gauge rows in
    ''' the list, so a tank at address 5 hides a gauge at address 5. The SortedList keeps its keys
    ''' in ascending order whatever the list order is. An empty list gives an empty dictionary.
    ''' </summary>
    Public Function getTMDict() As SortedList(Of Integer, ETConfigModbusExport)
        Dim pList As DBList(Of ETConfigModbusExport) = getTMList()
        Dim pDict As New SortedList(Of Integer, ETConfigModbusExport)
        If pList.Count > 0 Then
            For Each pValue As ETConfigModbusExport In pList
                If Not pDict.ContainsKey(pValue.fValueAddress) Then
                    pDict.Add(pValue.fValueAddress, pValue)
                End If
            Next
        End If
        Return pDict
    End Function
    ''' <summary>
    ''' Uses two queries because tank rows and gauge rows need subqueries against different tables.
    ''' The result is the tank rows followed by the gauge rows, not one merged order.
    ''' </summary>
    Public Function getTMList() As DBList(Of ETConfigModbusExport)
        mDBAgent.addOrder("fValueAddress", True)
        mDBAgent.addCondition2("fModuleType", CompareType.Equal, ExtendModuleEnum.TankMonitorFacade, "tankMonitorFacade")
        mDBAgent.addCondition2("fObjectType", CompareType.Equal, EMObjectType.tank, "Tank")
        Using pDA As New Base_TankDBAccess()
            ' The IN subquery takes its GID SQL from the tank access object, so rows whose tank no
            ' longer exists are dropped. The access object only builds the SQL and is disposed
            ' right away.
            mDBAgent.addDBCondition2("fObjectGID", CompareType.In, pDA.mFunctions.getSubsetSelectSqlByConditionName("", "GIDKey"), "")
        End Using
        Dim pList As DBList(Of ETConfigModbusExport) = mFunctions.getDBListByOuterCondition()
        ' Clears the tank conditions so they are not still in place when the gauge conditions are
        ' added.
        clearCondition()
        mDBAgent.addCondition2("fModuleType", CompareType.Equal, ExtendModuleEnum.TankMonitorFacade, "tankMonitorFacade")
        mDBAgent.addCondition2("fObjectType", CompareType.Equal, EMObjectType.gauge, "Gauge")
        Using pDA As New TM_Gauge_ConfigDA(False)
            mDBAgent.addDBCondition2("fObjectGID", CompareType.In, pDA.mFunctions.getSubsetSelectSqlByConditionName("", "GIDKey"), "")
        End Using
        pList.AddRange(mFunctions.getDBListByOuterCondition())
        Return pList
    End Function
End Class

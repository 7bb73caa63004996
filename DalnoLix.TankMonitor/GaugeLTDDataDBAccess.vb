' Loads, creates, deletes and saves GaugeLTDData rows for gauges whose configuration type is LTD,
' keyed by the gauge config's fGID. Creating, repairing and removing rows follows the gauge
' configuration's own insert, update and delete through the link overrides, in the caller's
' transaction for insert and delete. load picks the LTD configs, queries their rows and passes
' each through callLinkSelect, which LTDProfileDBAccess answers by attaching the newest profile.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.Remoting

<DBLink(GetType(TM_Gauge_ConfigDA), "与配置数据类关联，删除联动")>
Public Class GaugeLTDDataDBAccess
    Inherits DbArmorBase(Of GaugeLTDData)

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, MyHub.mBase.connectionString) 'GaugeData字段无相关的状态表,所以不在这类造状态表
    End Sub

    Public Function load(ByVal pGaugeBaseList As List(Of TM_Gauge_Config)) As List(Of GaugeLTDData)

        ' Only LTD configs count. For example, three configs of which two are LTD give a two-GUID
        ' list for the In condition below, and none gives an empty list that is returned without a
        ' query.
        Dim rList As List(Of System.Guid) = pGaugeBaseList.Where(Function(p) p.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.LTD).Select(Function(p) p.fGID).ToList
        If rList Is Nothing OrElse rList.Count <= 0 Then Return New List(Of GaugeLTDData)

        mDBAgent.addCondition2("fGaugeGID", CompareType.In, rList)
        Dim rListData As List(Of GaugeLTDData) = mFunctions.getListByOuterCondition()
        If rListData IsNot Nothing AndAlso rListData.Count > 0 Then
            For Each item As GaugeLTDData In rListData
                Me.callLinkSelect(item)
            Next
        End If
        Return rListData

    End Function


    Public Overrides Sub linkDelete(ByVal linkObject As Object, ByVal pLinkData As Object, ByVal mTrans As System.Data.IDbTransaction)
        ' Acts only for deletes raised by TM_Gauge_ConfigDA, removing the rows whose fGaugeGID
        ' matches that config inside its transaction.
        If TypeOf linkObject Is TM_Gauge_ConfigDA Then
            Dim rData As TM_Gauge_Config = CType(pLinkData, TM_Gauge_Config)
            Me.mTran = mTrans
            Me.mTran = mTrans
            Me.clearCondition()
            Me.mCondition.fGaugeGID = rData.fGID
            mFunctions.deleteByKey()
        End If
    End Sub

    Public Overrides Sub linkInsert(ByVal pLinkSender As Object, ByVal pLinkData As Object, ByVal pTrans As System.Data.IDbTransaction)
        Dim rConfig As TM_Gauge_Config = CType(pLinkData, TM_Gauge_Config)
        ' Non-LTD configs get no row. The new row copies the config's GID, meter address, type and
        ' comm GID, and all five time stamps share one value a day before now, so an insert at
        ' 10:00 dates them 10:00 the previous day; the three statuses start as noneValue.
        If rConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.LTD Then
            Dim rValue As GaugeLTDData = Me.getEmptyData(rConfig.fGaugeType)
            rValue.fGaugeGID = rConfig.fGID
            rValue.fGaugeAddress = rConfig.fMeterAddress
            rValue.fGaugeType = rConfig.fGaugeType
            rValue.fCommGID = rConfig.fCommGID
            With rValue
                rValue.fLevelTime = Date.Now.AddDays(-1)
                .fWaterLevelTime = .fLevelTime
                .fMeasureDensityTime = .fLevelTime
                .fLPTime = .fLevelTime
                .fErrorTime = .fLevelTime
                .fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无液位值")
                .fTemperatureStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无温度值")
                .fGaugeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无仪表状态")
            End With
            ' The row is inserted in the caller's transaction (the gauge config's insert holds it).
            Me.mTran = pTrans
            MyBase.insertAndSubmit(rValue)
        End If
    End Sub

    Public Overrides Sub linkUpdate(ByVal pLinkSender As Object, ByVal pLinkData As Object, ByVal pTrans As System.Data.IDbTransaction)
        Dim rConfig As TM_Gauge_Config = CType(pLinkData, TM_Gauge_Config)
        If rConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.LTD Then
            Me.mCondition.fGaugeGID = rConfig.fGID
            ' A missing row for an LTD config, for example one just switched to LTD, is created
            ' through linkInsert, while an existing row is left untouched.
            If Me.mFunctions.getOneByKey() Is Nothing Then
                linkInsert(pLinkSender, pLinkData, pTrans)
            End If
        End If
    End Sub

    Public Sub save(ByVal pDataList As List(Of GaugeData))
        ' Cast throws InvalidCastException if any item is not a GaugeLTDData. Multi-temperature
        ' values are written first and their flag is cleared, so an unchanged set is not rewritten
        ' by the next save.
        Dim rDataList As New List(Of GaugeLTDData)(pDataList.Cast(Of GaugeLTDData))
        '顺便更新多温度
        Using rMultiTemperDBAccess As New MultiTemperatureDBAccess
            For Each item As GaugeData In rDataList
                If item.mMultiTemperatureUpdated Then
                    rMultiTemperDBAccess.save(item.fGaugeGID, item.mMultiTemperature)
                    item.mMultiTemperatureUpdated = False
                End If
            Next
        End Using
        MyBase.submit(rDataList)
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As GaugeLTDData
        Return New GaugeLTDData()
    End Function

End Class

' Keeps one GaugePLusData row for each level-gauge config, driven by link callbacks from
' TM_Gauge_ConfigDA that run inside the config operation's transaction. An insert seeds the row
' with stale times and "no value" statuses. An update re-creates the row if it is missing, and a
' delete removes it by gauge GID. load reads the rows for the level gauges in a config list. save
' first writes changed multi-temperature sets through MultiTemperatureDBAccess and then submits
' the rows.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports DalnoLix.Base
Imports Lorvinix.ShareModuleV200

<DBLinkAttribute(GetType(TM_Gauge_ConfigDA), "与配置数据类关联，删除联动")> _
Public Class GaugePlusDataDBAccess
    Inherits DbArmorBase(Of GaugePLusData)

    Public Sub New()
        MyBase.New(SupportDb.SQLServer, mBase.connectionString)
    End Sub

    ''' <summary>
    ''' Only level gauges have a plus-data row, so other gauge types are ignored. Updating a config
    ''' inserts the row if it does not exist yet, so the config and its row stay paired.
    ''' </summary>
    Public Overrides Sub linkUpdate(ByVal pLinkSender As Object, ByVal pLinkData As Object, ByVal pTrans As Data.IDbTransaction)
        Dim mGaugeBasedata = CType(pLinkData, TM_Gauge_Config)
        If mGaugeBasedata.fGaugeType <> DalnoLix.ShareModule.EnumGaugeClass.LevelGauge Then
            Exit Sub
        End If
        mCondition.fGaugeGID = mGaugeBasedata.fGID
        ' getOneByKey searches with the fGaugeGID condition set just above.
        If mFunctions.getOneByKey() Is Nothing Then
            linkInsert(pLinkSender, pLinkData, pTrans)
        End If
    End Sub

    Public Overrides Sub linkInsert(ByVal pLinkSender As Object, ByVal pLinkData As Object, ByVal pTrans As Data.IDbTransaction)
        Dim mGaugeBaseData = CType(pLinkData, TM_Gauge_Config)
        If mGaugeBaseData.fGaugeType <> DalnoLix.ShareModule.EnumGaugeClass.LevelGauge Then
            Exit Sub
        End If
        ' The gauge type is passed as the creator value, but getEmptyData ignores it and always
        ' returns a new GaugePLusData.
        Dim mGaugeData = getEmptyData(mGaugeBaseData.fGaugeType)
        With mGaugeBaseData
            mGaugeData.fGaugeGID = .fGID
            mGaugeData.fGaugeAddress = .fMeterAddress
            mGaugeData.fGaugeType = .fGaugeType
            mGaugeData.fCommGID = .fCommGID
        End With

        With mGaugeData
            .fLevelTime = Date.Now.AddDays(-1) '为对应瞬时值设置初始值，保证页面显示没有获取到数据
            .fWaterLevelTime = .fLevelTime
            .fMeasureDensityTime = .fLevelTime
            .fLPTime = .fLevelTime
            .fErrorTime = .fLevelTime

            .fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无液位值")
            .fTemperatureStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无温度值")
            .fGaugeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无仪表状态")
        End With
        ' The row is inserted in the caller's transaction (the gauge config's insert holds it).
        mTran = pTrans
        insertAndSubmit(mGaugeData, False)
    End Sub

    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, mTrans As IDbTransaction)
        ' The delete runs only when the sender is the gauge config data access, and it joins that
        ' sender's transaction.
        If TypeOf linkObject Is TM_Gauge_ConfigDA Then
            Dim mGChange = CType(pLinkData, TM_Gauge_Config)
            mTran = mTrans
            clearCondition()
            mCondition.fGaugeGID = mGChange.fGID
            mFunctions.deleteByKey()
        End If
    End Sub


    Public Function load(ByVal pGaugeBaseList As List(Of TM_Gauge_Config)) As List(Of GaugePLusData)
        ' Non-level gauges are filtered out. For example, a list of three configs with two level
        ' gauges gives an IN condition over those two GIDs.
        Dim mGaugeGIDList = (From p In pGaugeBaseList
                             Where p.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.LevelGauge
                             Select p.fGID).ToList
        ' With no level gauges, the method returns an empty list and no query is sent.
        If mGaugeGIDList Is Nothing OrElse mGaugeGIDList.Count <= 0 Then
            Return New List(Of GaugePLusData)
        End If

        mDBAgent.addCondition2("fGaugeGID", CompareType.In, mGaugeGIDList, String.Empty)
        Return mFunctions.getListByOuterCondition()
    End Function

    ''' <summary>
    ''' 批注保存数据
    ''' </summary>
    ''' <param name="pDataList"></param>
    ''' <remarks></remarks>
    Public Sub save(ByVal pDataList As List(Of GaugeData))
        ' Because the range variable is typed, every GaugeData element is cast, so each one must
        ' actually be a GaugePLusData.
        Dim mVSlist As New List(Of GaugePLusData)(From p As GaugePLusData In pDataList) '存入数据库中
        '-修改保存多温温度修改判断
        Using mTempDA As New MultiTemperatureDBAccess
            For Each pData In mVSlist
                ' The flag is cleared after writing, so an unchanged multi-temperature set is not
                ' saved again on the next call.
                If pData.mMultiTemperatureUpdated = True Then
                    mTempDA.save(pData.fGaugeGID, pData.mMultiTemperature)
                    pData.mMultiTemperatureUpdated = False
                End If
            Next
        End Using
        ' The multi-temperature writes run before this submit and are not inside its transaction.
        submit(mVSlist)
    End Sub


    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As GaugePLusData
        Return New GaugePLusData
    End Function
End Class

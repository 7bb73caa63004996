' Keeps one runtime data row per configured gauge, except gauges of type 厂内 or 站外, which never get
' a row. load reads the rows for a list of configs. linkInsert, linkUpdate and linkDelete receive
' a TM_Gauge_Config and the caller's transaction, and they create, backfill or delete the row
' keyed by fGaugeGID. save writes flagged multi-temperature data through MultiTemperatureDBAccess
' before it submits the rows. The methods share the inherited mCondition and mTran, so each one
' sets its condition or transaction before it calls into mFunctions.
Imports System.Data.SqlClient
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

'''<summary>
''' 服务进程访问仪表的缓存类
'''</summary>
<DBLinkAttribute(GetType(TM_Gauge_ConfigDA), "与配置数据类关联，删除联动")> _
Public Class GaugeDataDBAccess
    Inherits DBArmor.DbArmorBase(Of GaugeData)

    Public Sub New()
        MyBase.New(SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub
    Public Function load(ByVal pGaugeBaseList As List(Of DalnoLix.Entity.TM_Gauge_Config)) As List(Of GaugeData)
        ' Collects the fGID of every config whose type is neither 厂内 nor 站外. For example, three
        ' configs with one 厂内 among them give a list of two GIDs.
        Dim pNoTokenGaugeList = (From p In pGaugeBaseList Where p.fGaugeType <> DalnoLix.ShareModule.EnumGaugeClass.厂内 AndAlso p.fGaugeType <> DalnoLix.ShareModule.EnumGaugeClass.站外 Select p.fGID).ToList
        ' When no gauge qualifies, it returns an empty list and adds no In condition.
        If pNoTokenGaugeList Is Nothing OrElse pNoTokenGaugeList.Count <= 0 Then Return New List(Of GaugeData)
        '获取包含所有非厂内仪表的数据
        mDBAgent.addCondition2("fGaugeGID", CompareType.In, pNoTokenGaugeList, "")

        Return mFunctions.getListByOuterCondition()
    End Function

    Public Overrides Sub linkDelete(ByVal linkObject As Object, ByVal pLinkData As Object, ByVal mTrans As System.Data.IDbTransaction)
        If TypeOf linkObject Is TM_Gauge_ConfigDA Then
            Dim pGAuge As DalnoLix.Entity.TM_Gauge_Config = pLinkData
            ' Stores the caller's transaction in mTran before the delete, and clears earlier
            ' condition values so that only fGaugeGID selects the row to delete.
            mTran = mTrans
            clearCondition()
            mCondition.fGaugeGID = pGAuge.fGID
            mFunctions.deleteByKey()
        End If
    End Sub

    Public Overrides Sub linkInsert(ByVal pLinkSender As Object, ByVal pLinkData As Object, ByVal pTrans As System.Data.IDbTransaction)
        Dim pGaugeConfig = CType(pLinkData, DalnoLix.Entity.TM_Gauge_Config)
        '厂内 站外 没有数据
        If pGaugeConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.厂内 OrElse pGaugeConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.站外 Then Exit Sub
        ' getEmptyData ignores the type passed here and always returns the factory's empty
        ' GaugeData.
        Dim pGaugeData = getEmptyData(pGaugeConfig.fGaugeType)
        pGaugeData.fGaugeGID = pGaugeConfig.fGID
        pGaugeData.fGaugeAddress = pGaugeConfig.fMeterAddress
        pGaugeData.fGaugeType = pGaugeConfig.fGaugeType
        pGaugeData.fCommGID = pGaugeConfig.fCommGID
        With pGaugeData
            ' All five timestamps get the same value, one day before now; a config inserted at
            ' 10:00 gets a row dated 10:00 on the previous day.
            .fLevelTime = Now.AddDays(-1)
            .fWaterLevelTime = pGaugeData.fLevelTime
            .fMeasureDensityTime = .fLevelTime
            .fLPTime = .fLevelTime
            .fErrorTime = .fLevelTime
            ' Level, temperature and gauge status each start as noneValue, with a text naming the
            ' missing value.
            .fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无液位值")
            .fTemperatureStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无温度值")
            .fGaugeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无仪表状态")
        End With
        ' The row is inserted in the caller's transaction (the gauge config's insert holds it).
        mTran = pTrans
        insertAndSubmit(pGaugeData, False)
    End Sub

    Public Overrides Sub linkUpdate(ByVal pLinkSender As Object, ByVal pLinkData As Object, ByVal pTrans As System.Data.IDbTransaction)
        Dim pGaugeConfig = CType(pLinkData, DalnoLix.Entity.TM_Gauge_Config)
        '厂内 站外 没有数据
        If pGaugeConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.厂内 OrElse pGaugeConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.站外 Then Exit Sub
        ' Looks the row up by fGaugeGID. An existing row is left unchanged, and only a missing row
        ' is created through linkInsert.
        mCondition.fGaugeGID = pGaugeConfig.fGID
        '数据不存在,新建
        If mFunctions.getOneByKey Is Nothing Then
            linkInsert(pLinkSender, pLinkData, pTrans)
        End If
    End Sub

    ''' <summary>
    ''' 保存
    ''' </summary>
    ''' <remarks>
    ''' <para>增加多点温度的独立存储模式</para>
    ''' </remarks>
    Public Sub save(ByVal pDataList As List(Of GaugeData))
        Using pTempDBAccess = New MultiTemperatureDBAccess
            For Each pData In pDataList
                If pData.mMultiTemperatureUpdated Then
                    ' Only gauges flagged as changed are written, and the flag is reset so that a
                    ' later save skips them until it is set again.
                    pTempDBAccess.save(pData.fGaugeGID, pData.mMultiTemperature)
                    pData.mMultiTemperatureUpdated = False
                End If
            Next
        End Using
        submit(pDataList)
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As GaugeData
        Return GaugeFactory.getEmptyGaugeData()
    End Function

End Class

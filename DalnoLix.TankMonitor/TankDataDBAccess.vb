' Keeps one realtime data row per tank in step with the tank configuration. When a Config_Tank is
' linked in, createTankEmptyData adds a placeholder row only if none exists yet, and linkDelete
' removes that tank's row. load returns rows only for tanks whose configuration is in Normal
' status, and marks their statuses disconnected once the last level reading is over an hour old.
' Methods build their queries on the shared mCondition and mDBAgent state, so each one resets or
' sets that state before it queries.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
''' <summary>
''' linkInsert and linkDelete cast pLinkData straight to Config_Tank with CType, so any other object
''' type throws InvalidCastException.
''' </summary>
<DBLink(GetType(Config_TankDBAccess), "与罐基础数据关联")>
Public Class TankDataDBAccess
    Inherits DbArmorBase(Of TankData)

    Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub


    Public Overrides Sub linkInsert(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction)
        Dim pConfigTank = CType(pLinkData, DalnoLix.Entity.Config_Tank)
        ' mTran is assigned before createTankEmptyData runs, so the lookup and insert it performs
        ' see the caller's transaction in mTran.
        mTran = pTrans
        ' The returned row is discarded; if a row already exists it is left unchanged.
        createTankEmptyData(pConfigTank)


    End Sub


    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction)
        Dim pConfigTank = CType(pLinkData, DalnoLix.Entity.Config_Tank)
        mTran = pTrans
        ' The key condition is the tank's GID, so deleteByKey removes only this tank's realtime
        ' row.
        mCondition.fTankGID = pConfigTank.fGID
        mFunctions.deleteByKey()
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.DeleteData, "删除罐实时数据")
    End Sub

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As TankData
        Return New TankData

    End Function

    ''' <summary>
    ''' Repeated calls are harmless: an existing row is returned, otherwise a single new row is
    ''' inserted and returned.
    ''' </summary>
    Public Function createTankEmptyData(pConfig As DalnoLix.Entity.Config_Tank) As TankData
        '没有实时数据,插入一个
        clearCondition()
        mCondition.fTankGID = pConfig.fGID

        If mFunctions.existByKey() Then
            ' An existing row comes back as stored; name and group are not refreshed from pConfig.
            Return mFunctions.getOneByKey("")
        Else
            Dim pData = New TankData(True)
            pData.fTankGID = pConfig.fGID
            pData.mTankIndex = pConfig.fTankIndex


            ' Backdating by one hour makes the row stale at once: if it is created at 10:00 with
            ' fLevelTime 09:00, a load at 10:00:01 sees a span just over 1 hour and adds
            ' disconnect flags.
            pData.fLevelTime = DateTime.Now.AddHours(-1)
            pData.fLevelFlowStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect, "无液位值")
            pData.fTemperatureStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect, "无温度值")
            pData.fGaugeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect, "无仪表状态")
            pData.fTankName = pConfig.fTankName
            pData.fProductName = String.Empty
            pData.fGroup = pConfig.fGroup
            pData.fAlertStatus = String.Empty
            pData.fDisconnection = False
            insertAndSubmit(pData, False)
            Return pData
        End If
    End Function

    ''' <summary>
    ''' Passes the list to submit with an empty string and converts the outcome into a
    ''' SuccessFailResult.
    ''' </summary>
    Public Function save(pDataList As List(Of TankData)) As SuccessFailResult
        Return submit(pDataList, "").toSuccessFailResult

    End Function

    Public Overloads Function load() As List(Of TankData)
        Using pConfigTankDBAccess As New Config_TankDBAccess
            '只取有效的罐的实时数据
            mDBAgent.clearElement()
            ' This condition is placed on the configuration access's own agent, so it shapes the
            ' key subquery built on the next line.
            pConfigTankDBAccess.mDBAgent.addCondition2("fStatus", CompareType.Equal, DalnoLix.Contracts.Base.StatusEnum.Normal, "只读取正常状态的")
            ' The IN subquery limits the result to realtime rows whose tank GID belongs to a
            ' Normal configuration; rows of disabled or removed tanks are left out.
            mDBAgent.addDBCondition2("fTankGID", CompareType.In, pConfigTankDBAccess.mFunctions.getKeySelectSqlByCondition(""), "读取Base_Tank里有的")
            Dim pDataList = mFunctions.getListByOuterCondition()
            If Not pDataList Is Nothing AndAlso pDataList.Count > 0 Then
                For Each pData In pDataList
                    Dim pNow = Date.Now
                    Dim pSpan = pNow.Subtract(pData.fLevelTime.Value)
                    ' Strictly over one hour: a reading 90 minutes old gives 1.5 and is flagged,
                    ' while one exactly 60 minutes old is not. The flags change only the returned
                    ' objects and are not written back.
                    If pSpan.TotalHours > 1 Then
                        pData.fP1StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
                        pData.fVapourPresStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
                        pData.fObsDensityStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
                        pData.fVapourTempStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
                        pData.fWaterLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
                        pData.fLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
                        pData.fTemperatureStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
                    End If
                Next
            End If
            ' This can be Nothing or empty if getListByOuterCondition returns that.
            Return pDataList
        End Using



    End Function

End Class

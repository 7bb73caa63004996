Imports System.Runtime.CompilerServices
Imports Lorvinix.ShareModule
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.TankMonitor

''' <summary>
''' The tank monitor's (038) tank farm and data access in the forms the output module calls them:
''' a tank or gauge by its GID as a result (an unknown GID is a fail result naming it), the tanks
''' of the farm as a dictionary, and the tanks and gauges in use.
''' </summary>
Public Module TankMonitorAccess

    <Extension>
    Public Function getTankByGIDWR(pFarm As TankFarm, pTankGID As Guid) As SuccessFailResult(Of TankBase)
        Dim lTank As TankBase = pFarm.getTank(pTankGID)
        If lTank Is Nothing Then Return SuccessFailResult(Of TankBase).createFailResult(String.Format(My.Resources.rNotExistGuidInTankListFmt, pTankGID.ToString()))
        Return SuccessFailResult(Of TankBase).createSuccessResult(lTank)
    End Function

    <Extension>
    Public Function getGaugeByGIDWR(pFarm As TankFarm, pGaugeGID As Guid) As SuccessFailResult(Of GaugeBase)
        Dim lGauge As GaugeBase = pFarm.getGauge(pGaugeGID)
        If lGauge Is Nothing Then Return SuccessFailResult(Of GaugeBase).createFailResult(String.Format(My.Resources.rNotExistGuidInGaugeListFmt, pGaugeGID.ToString()))
        Return SuccessFailResult(Of GaugeBase).createSuccessResult(lGauge)
    End Function

    ''' <summary>
    ''' A copy of the farm's tanks (the farm's own copy, made under its read lock).
    ''' </summary>
    <Extension>
    Public Function getTankDictionaryWR(pFarm As TankFarm) As SuccessFailResult(Of Dictionary(Of Guid, TankBase))
        Return SuccessFailResult(Of Dictionary(Of Guid, TankBase)).createSuccessResult(pFarm.getTankObjectDict())
    End Function

    ''' <summary>
    ''' The tanks in use (fStatus use), as the tank configuration lists them.
    ''' </summary>
    <Extension>
    Public Function getActiveList(pDA As Config_TankDBAccess) As SuccessFailResult(Of DBList(Of Entity.Config_Tank))
        Try
            Return SuccessFailResult(Of DBList(Of Entity.Config_Tank)).createSuccessResult(New DBList(Of Entity.Config_Tank)(pDA.loadByGroupGID(Guid.Empty)))
        Catch ex As Exception
            Return SuccessFailResult(Of DBList(Of Entity.Config_Tank)).createFailResult(ex)
        End Try
    End Function

    ''' <summary>
    ''' The gauges in use (fState normal).
    ''' </summary>
    <Extension>
    Public Function getActiveList(pDA As TM_Gauge_ConfigDA) As SuccessFailResult(Of DBList(Of Entity.TM_Gauge_Config))
        Try
            Return SuccessFailResult(Of DBList(Of Entity.TM_Gauge_Config)).createSuccessResult(New DBList(Of Entity.TM_Gauge_Config)(pDA.getListByStatus(DalnoLix.Contracts.Base.StatusEnum.Normal)))
        Catch ex As Exception
            Return SuccessFailResult(Of DBList(Of Entity.TM_Gauge_Config)).createFailResult(ex)
        End Try
    End Function
End Module

Imports System.Runtime.CompilerServices
Imports Lorvinix.ShareModule
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.TankMonitor

''' <summary>
''' The tank monitor's (DalnoLix.TankMonitor) data access in the forms the output module calls them: the tanks and
''' gauges in use.
''' </summary>
Public Module TankMonitorAccess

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

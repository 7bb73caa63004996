Imports Lorvinix.ShareModuleV200

Partial Public Class TankMonitorMain

    ''' <summary>
    ''' The init of the export executor (TankMonitorExportExecutor), which reads the tanks from the
    ''' database: the module's objects that the tank farm and the export read (config proxy, event,
    ''' units, properties, products, alert), without form, redundancy, polling, view, timer or task.
    ''' </summary>
    Public Function initForExport() As SuccessFailResult
        Try
            MyHub.mModuleMain = Me
            mConfigDataProxy = New ConfigDataProxy
            mConfigDataProxy.init()
            mEvent = New MyEvent
            mEvent.init()
            mUnitManager = CType(MyHub.mBase.mUnitManagerBase, UnitManager)
            mProperty = New MyProperty
            mProperty.init()
            mProductManager = New ProductManager
            mProductManager.init()
            mAlert = New TankAlert
            mAlert.init()
            ' The tank farm links its gauges to the links the protocol manager loads (no protocol runs on a client).
            mProtocolManager = New TankProtocolManager
            mProtocolManager.init()
            _InitResult = SuccessFailResult.mSuccess
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
End Class

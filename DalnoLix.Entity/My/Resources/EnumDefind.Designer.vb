Namespace My.Resources
    
    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class EnumDefind
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  返回此类使用的缓存 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.Entity.EnumDefind", GetType(EnumDefind).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  使用此强类型资源类，为所有资源查找
        '''  重写当前线程的 CurrentUICulture 属性。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property EMNullValueHandle_disableExport() As String
            Get
                Return ResourceManager.GetString("EMNullValueHandle_disableExport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EMNullValueHandle_maxValueExport() As String
            Get
                Return ResourceManager.GetString("EMNullValueHandle_maxValueExport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EMNullValueHandle_minValueExport() As String
            Get
                Return ResourceManager.GetString("EMNullValueHandle_minValueExport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EMNullValueHandle_userDefindExport() As String
            Get
                Return ResourceManager.GetString("EMNullValueHandle_userDefindExport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EMNullValueHandle_zeroExport() As String
            Get
                Return ResourceManager.GetString("EMNullValueHandle_zeroExport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rEnumNotConfigTextInResxFmt() As String
            Get
                Return ResourceManager.GetString("rEnumNotConfigTextInResxFmt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMCommChannelType_backup() As String
            Get
                Return ResourceManager.GetString("rsEMCommChannelType_backup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMCommChannelType_main() As String
            Get
                Return ResourceManager.GetString("rsEMCommChannelType_main", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMCommChannelType_virtual() As String
            Get
                Return ResourceManager.GetString("rsEMCommChannelType_virtual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConnectionBusy_backup() As String
            Get
                Return ResourceManager.GetString("rsEMConnectionBusy_backup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConnectionBusy_clearHistory() As String
            Get
                Return ResourceManager.GetString("rsEMConnectionBusy_clearHistory", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConnectionBusy_disable() As String
            Get
                Return ResourceManager.GetString("rsEMConnectionBusy_disable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConnectionBusy_none() As String
            Get
                Return ResourceManager.GetString("rsEMConnectionBusy_none", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConnectionBusy_restore() As String
            Get
                Return ResourceManager.GetString("rsEMConnectionBusy_restore", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConnectionBusy_shrinkDatabase() As String
            Get
                Return ResourceManager.GetString("rsEMConnectionBusy_shrinkDatabase", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConveyanceType_car() As String
            Get
                Return ResourceManager.GetString("rsEMConveyanceType_car", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConveyanceType_ship() As String
            Get
                Return ResourceManager.GetString("rsEMConveyanceType_ship", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMConveyanceType_train() As String
            Get
                Return ResourceManager.GetString("rsEMConveyanceType_train", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMDensitySource_himsDensity() As String
            Get
                Return ResourceManager.GetString("rsEMDensitySource_himsDensity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMDensitySource_ltdDensity() As String
            Get
                Return ResourceManager.GetString("rsEMDensitySource_ltdDensity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMDensitySource_manualDensity() As String
            Get
                Return ResourceManager.GetString("rsEMDensitySource_manualDensity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMDensitySource_mixDensity() As String
            Get
                Return ResourceManager.GetString("rsEMDensitySource_mixDensity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMDensitySource_otherDensity() As String
            Get
                Return ResourceManager.GetString("rsEMDensitySource_otherDensity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMDensitySource_servoDensity() As String
            Get
                Return ResourceManager.GetString("rsEMDensitySource_servoDensity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMEMLTDProbeRun_DownFast() As String
            Get
                Return ResourceManager.GetString("rsEMEMLTDProbeRun_DownFast", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMEMLTDProbeRun_DownMedium() As String
            Get
                Return ResourceManager.GetString("rsEMEMLTDProbeRun_DownMedium", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMEMLTDProbeRun_DownSlow() As String
            Get
                Return ResourceManager.GetString("rsEMEMLTDProbeRun_DownSlow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMEMLTDProbeRun_emStop() As String
            Get
                Return ResourceManager.GetString("rsEMEMLTDProbeRun_emStop", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMEMLTDProbeRun_UpFast() As String
            Get
                Return ResourceManager.GetString("rsEMEMLTDProbeRun_UpFast", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMEMLTDProbeRun_UpMedium() As String
            Get
                Return ResourceManager.GetString("rsEMEMLTDProbeRun_UpMedium", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMEMLTDProbeRun_UpSlow() As String
            Get
                Return ResourceManager.GetString("rsEMEMLTDProbeRun_UpSlow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMExportDataAttribute_Boolean() As String
            Get
                Return ResourceManager.GetString("rsEMExportDataAttribute_Boolean", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMExportDataAttribute_DateTime() As String
            Get
                Return ResourceManager.GetString("rsEMExportDataAttribute_DateTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMExportDataAttribute_Number() As String
            Get
                Return ResourceManager.GetString("rsEMExportDataAttribute_Number", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMExportDataAttribute_NumberCode() As String
            Get
                Return ResourceManager.GetString("rsEMExportDataAttribute_NumberCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMExportDataAttribute_String() As String
            Get
                Return ResourceManager.GetString("rsEMExportDataAttribute_String", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMGaugeDuty_alarm() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_alarm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMGaugeDuty_ltd() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_ltd", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMGaugeDuty_main() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_main", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMGaugeDuty_second() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_second", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMGaugeDuty_shellTemperature() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_shellTemperature", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMGaugeDuty_third() As String
            Get
                Return ResourceManager.GetString("rsEMGaugeDuty_third", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMImportanceDegree_idCommon() As String
            Get
                Return ResourceManager.GetString("rsEMImportanceDegree_idCommon", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMImportanceDegree_idImportance() As String
            Get
                Return ResourceManager.GetString("rsEMImportanceDegree_idImportance", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMImportanceDegree_idLowImportance() As String
            Get
                Return ResourceManager.GetString("rsEMImportanceDegree_idLowImportance", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMImportanceDegree_idVeryImportance() As String
            Get
                Return ResourceManager.GetString("rsEMImportanceDegree_idVeryImportance", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_add() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_add", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_backup() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_backup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_comm() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_comm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_confirm() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_confirm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_delete() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_delete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_fault() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_fault", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_modify() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_modify", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_security() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_security", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_task() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_task", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_timer() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_timer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_unknown() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_unknown", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_update() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_update", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLogType_view() As String
            Get
                Return ResourceManager.GetString("rsEMLogType_view", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLTDMode_Auto() As String
            Get
                Return ResourceManager.GetString("rsEMLTDMode_Auto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLTDMode_Calibrate() As String
            Get
                Return ResourceManager.GetString("rsEMLTDMode_Calibrate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLTDMode_Manual() As String
            Get
                Return ResourceManager.GetString("rsEMLTDMode_Manual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLTDMode_Profile() As String
            Get
                Return ResourceManager.GetString("rsEMLTDMode_Profile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMLTDMode_TopScan() As String
            Get
                Return ResourceManager.GetString("rsEMLTDMode_TopScan", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMMediaType_ethernetPort() As String
            Get
                Return ResourceManager.GetString("rsEMMediaType_ethernetPort", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMMediaType_opc() As String
            Get
                Return ResourceManager.GetString("rsEMMediaType_opc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMMediaType_serialPort() As String
            Get
                Return ResourceManager.GetString("rsEMMediaType_serialPort", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMMediaType_usbPort() As String
            Get
                Return ResourceManager.GetString("rsEMMediaType_usbPort", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMMessageHandleResult_expire() As String
            Get
                Return ResourceManager.GetString("rsEMMessageHandleResult_expire", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMMessageHandleResult_userCancel() As String
            Get
                Return ResourceManager.GetString("rsEMMessageHandleResult_userCancel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMMessageHandleResult_userDO() As String
            Get
                Return ResourceManager.GetString("rsEMMessageHandleResult_userDO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMMessageHandleResult_userWaiting() As String
            Get
                Return ResourceManager.GetString("rsEMMessageHandleResult_userWaiting", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMModbusFunction_cInvalidValueAddress() As String
            Get
                Return ResourceManager.GetString("rsEMModbusFunction_cInvalidValueAddress", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMTankMount_ceiling() As String
            Get
                Return ResourceManager.GetString("rsEMTankMount_ceiling", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMTankMount_floor() As String
            Get
                Return ResourceManager.GetString("rsEMTankMount_floor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMTankMount_wall() As String
            Get
                Return ResourceManager.GetString("rsEMTankMount_wall", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMTankShellLayer_inside() As String
            Get
                Return ResourceManager.GetString("rsEMTankShellLayer_inside", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEMTankShellLayer_outside() As String
            Get
                Return ResourceManager.GetString("rsEMTankShellLayer_outside", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_ALARM_INVALID() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_ALARM_INVALID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_ALARM_NONE() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_ALARM_NONE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_AlarmFault() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_AlarmFault", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_CHANGE() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_CHANGE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_DATAERROR() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_DATAERROR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_H() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_H", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_HH() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_HH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_L() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_L", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_LL() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_LL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumAlertType_TIMEOUT() As String
            Get
                Return ResourceManager.GetString("rsEnumAlertType_TIMEOUT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumCommTimerType_backupDatabase() As String
            Get
                Return ResourceManager.GetString("rsEnumCommTimerType_backupDatabase", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumCommTimerType_updateTankStillMonitorBase() As String
            Get
                Return ResourceManager.GetString("rsEnumCommTimerType_updateTankStillMonitorBase", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumGaugeClass_enrafLeidaGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_enrafLeidaGauge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumGaugeClass_enrafServoGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_enrafServoGauge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumGaugeClass_LTDGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_LTDGauge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumGaugeClass_modbusGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_modbusGauge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumGaugeClass_opcGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_opcGauge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumGaugeClass_plusModbusGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_plusModbusGauge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumGaugeClass_shellTemModbusGauge() As String
            Get
                Return ResourceManager.GetString("rsEnumGaugeClass_shellTemModbusGauge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumProtocolType_enraf_GPU_SerialPort() As String
            Get
                Return ResourceManager.GetString("rsEnumProtocolType_enraf_GPU_SerialPort", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumProtocolType_gpu_TCP() As String
            Get
                Return ResourceManager.GetString("rsEnumProtocolType_gpu_TCP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumProtocolType_gpu_UDP() As String
            Get
                Return ResourceManager.GetString("rsEnumProtocolType_gpu_UDP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumProtocolType_modbus_RTU_SerialPort() As String
            Get
                Return ResourceManager.GetString("rsEnumProtocolType_modbus_RTU_SerialPort", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumProtocolType_modbus_TCP() As String
            Get
                Return ResourceManager.GetString("rsEnumProtocolType_modbus_TCP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumProtocolType_noneConfig() As String
            Get
                Return ResourceManager.GetString("rsEnumProtocolType_noneConfig", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumProtocolType_opc() As String
            Get
                Return ResourceManager.GetString("rsEnumProtocolType_opc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumTankRunState_auto() As String
            Get
                Return ResourceManager.GetString("rsEnumTankRunState_auto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumTankRunState_input() As String
            Get
                Return ResourceManager.GetString("rsEnumTankRunState_input", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumTankRunState_output() As String
            Get
                Return ResourceManager.GetString("rsEnumTankRunState_output", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumTankRunState_still() As String
            Get
                Return ResourceManager.GetString("rsEnumTankRunState_still", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumTankType_ballTank() As String
            Get
                Return ResourceManager.GetString("rsEnumTankType_ballTank", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumTankType_fuDingTank() As String
            Get
                Return ResourceManager.GetString("rsEnumTankType_fuDingTank", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumTankType_gondDingTank() As String
            Get
                Return ResourceManager.GetString("rsEnumTankType_gondDingTank", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsEnumTankType_woTank() As String
            Get
                Return ResourceManager.GetString("rsEnumTankType_woTank", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rWeCustomerTypeEnum_randomCustomer() As String
            Get
                Return ResourceManager.GetString("rWeCustomerTypeEnum_randomCustomer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rWeCustomerTypeEnum_weNormailCustomer() As String
            Get
                Return ResourceManager.GetString("rWeCustomerTypeEnum_weNormailCustomer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rWeCustomerTypeEnum_weSporadicCustomer() As String
            Get
                Return ResourceManager.GetString("rWeCustomerTypeEnum_weSporadicCustomer", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

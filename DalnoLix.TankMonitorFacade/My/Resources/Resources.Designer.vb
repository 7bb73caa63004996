Option Strict On
Option Explicit On

Imports System

' The output module's resources (My.Resources): strings and small images, read from Resources.resx.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DalnoLix.TankMonitorFacade.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property ConfigB_32_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ConfigB_32_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rCopyAdd_32_32_3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rCopyAdd_32_32_3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rDele_32_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rDele_32_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rDelete2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rDelete2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rExit32_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rExit32_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rMeter_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rMeter_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rSave_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rSave_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rTank_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rTank_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rAddressBitCannotObtainDataFmt() As String
            Get
                Return ResourceManager.GetString("rAddressBitCannotObtainDataFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rAddressOccupied() As String
            Get
                Return ResourceManager.GetString("rAddressOccupied", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rAddressOccupiedByAutoRepeated() As String
            Get
                Return ResourceManager.GetString("rAddressOccupiedByAutoRepeated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rAll() As String
            Get
                Return ResourceManager.GetString("rAll", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rAutoAddressConflictsOtherAddress() As String
            Get
                Return ResourceManager.GetString("rAutoAddressConflictsOtherAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCannotEmptyFmt() As String
            Get
                Return ResourceManager.GetString("rCannotEmptyFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCannotEmptyObjectFmt2() As String
            Get
                Return ResourceManager.GetString("rCannotEmptyObjectFmt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCannotStart() As String
            Get
                Return ResourceManager.GetString("rCannotStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCannotStartComm() As String
            Get
                Return ResourceManager.GetString("rCannotStartComm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCloseFmt() As String
            Get
                Return ResourceManager.GetString("rCloseFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCommConfig() As String
            Get
                Return ResourceManager.GetString("rCommConfig", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCommDisconnected() As String
            Get
                Return ResourceManager.GetString("rCommDisconnected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCommPort() As String
            Get
                Return ResourceManager.GetString("rCommPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rConfirmCopyConfigWhenTargetHaveConfigItem() As String
            Get
                Return ResourceManager.GetString("rConfirmCopyConfigWhenTargetHaveConfigItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rConfirmDeleFieldFmt() As String
            Get
                Return ResourceManager.GetString("rConfirmDeleFieldFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rConfirmDeleSelectedRecord() As String
            Get
                Return ResourceManager.GetString("rConfirmDeleSelectedRecord", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rConfirmExitWhenNotSaveData() As String
            Get
                Return ResourceManager.GetString("rConfirmExitWhenNotSaveData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rConfirmExitWhenNotSaveSetting() As String
            Get
                Return ResourceManager.GetString("rConfirmExitWhenNotSaveSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rConfirmOPCExitFmt() As String
            Get
                Return ResourceManager.GetString("rConfirmOPCExitFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rConfirmRestart() As String
            Get
                Return ResourceManager.GetString("rConfirmRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rConfirmSystemConfigComplete() As String
            Get
                Return ResourceManager.GetString("rConfirmSystemConfigComplete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCurrentObjectConfigLost() As String
            Get
                Return ResourceManager.GetString("rCurrentObjectConfigLost", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCurrentObjectNoOutoutItemConfigured() As String
            Get
                Return ResourceManager.GetString("rCurrentObjectNoOutoutItemConfigured", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDBOutputEnable() As String
            Get
                Return ResourceManager.GetString("rDBOutputEnable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDBOutputShutdown() As String
            Get
                Return ResourceManager.GetString("rDBOutputShutdown", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDBOutputShutdownEnd() As String
            Get
                Return ResourceManager.GetString("rDBOutputShutdownEnd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDatabase() As String
            Get
                Return ResourceManager.GetString("rDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDeleGaugeModbusOutputConfigDataFmt() As String
            Get
                Return ResourceManager.GetString("rDeleGaugeModbusOutputConfigDataFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDeleTankModbusOutputConfigDataFmt() As String
            Get
                Return ResourceManager.GetString("rDeleTankModbusOutputConfigDataFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDetectedIllegalDataFmt2() As String
            Get
                Return ResourceManager.GetString("rDetectedIllegalDataFmt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDisableDBOutput() As String
            Get
                Return ResourceManager.GetString("rDisableDBOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rDisableModbusOutput() As String
            Get
                Return ResourceManager.GetString("rDisableModbusOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rEmptyOrSpace() As String
            Get
                Return ResourceManager.GetString("rEmptyOrSpace", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rEnableDBOutput() As String
            Get
                Return ResourceManager.GetString("rEnableDBOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rEnableModbusOutput() As String
            Get
                Return ResourceManager.GetString("rEnableModbusOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrCommCannotOpendFmt() As String
            Get
                Return ResourceManager.GetString("rErrCommCannotOpendFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrCommCannotOpendFmt2() As String
            Get
                Return ResourceManager.GetString("rErrCommCannotOpendFmt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrDBOutput() As String
            Get
                Return ResourceManager.GetString("rErrDBOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrDBOutputFmt() As String
            Get
                Return ResourceManager.GetString("rErrDBOutputFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrImportSettings() As String
            Get
                Return ResourceManager.GetString("rErrImportSettings", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrOPCConfig() As String
            Get
                Return ResourceManager.GetString("rErrOPCConfig", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrOPCOutputTargetType() As String
            Get
                Return ResourceManager.GetString("rErrOPCOutputTargetType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrRestart() As String
            Get
                Return ResourceManager.GetString("rErrRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrorRestartComm() As String
            Get
                Return ResourceManager.GetString("rErrorRestartComm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedDBOutputRestart() As String
            Get
                Return ResourceManager.GetString("rFailedDBOutputRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedDBOutputStart() As String
            Get
                Return ResourceManager.GetString("rFailedDBOutputStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedInit() As String
            Get
                Return ResourceManager.GetString("rFailedInit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedLoadModbusOutputConfig() As String
            Get
                Return ResourceManager.GetString("rFailedLoadModbusOutputConfig", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedModbusOutputModuleInit() As String
            Get
                Return ResourceManager.GetString("rFailedModbusOutputModuleInit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedModbusOutputModuleStart() As String
            Get
                Return ResourceManager.GetString("rFailedModbusOutputModuleStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedModbusOutputRestart() As String
            Get
                Return ResourceManager.GetString("rFailedModbusOutputRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedOPCOutputStart() As String
            Get
                Return ResourceManager.GetString("rFailedOPCOutputStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFailedOPCRestart() As String
            Get
                Return ResourceManager.GetString("rFailedOPCRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rFileNotExistFmt() As String
            Get
                Return ResourceManager.GetString("rFileNotExistFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rIncorrectAddressBit() As String
            Get
                Return ResourceManager.GetString("rIncorrectAddressBit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rInfoAutoRepeatItemFmt3() As String
            Get
                Return ResourceManager.GetString("rInfoAutoRepeatItemFmt3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rInfoDeleTankOPCOutputConfigData() As String
            Get
                Return ResourceManager.GetString("rInfoDeleTankOPCOutputConfigData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rInfoNotExitOPC() As String
            Get
                Return ResourceManager.GetString("rInfoNotExitOPC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rInfoOPCConfigChanged() As String
            Get
                Return ResourceManager.GetString("rInfoOPCConfigChanged", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rItemNameOccupied() As String
            Get
                Return ResourceManager.GetString("rItemNameOccupied", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rMaxExceedRange() As String
            Get
                Return ResourceManager.GetString("rMaxExceedRange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rMinExceedRange() As String
            Get
                Return ResourceManager.GetString("rMinExceedRange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rModbusOutputClosed() As String
            Get
                Return ResourceManager.GetString("rModbusOutputClosed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rModbusOutputCosed() As String
            Get
                Return ResourceManager.GetString("rModbusOutputCosed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rModbusOutputCosing() As String
            Get
                Return ResourceManager.GetString("rModbusOutputCosing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rModbusOutputInit() As String
            Get
                Return ResourceManager.GetString("rModbusOutputInit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rModbusOutputStart() As String
            Get
                Return ResourceManager.GetString("rModbusOutputStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rModuleName() As String
            Get
                Return ResourceManager.GetString("rModuleName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedFileInCrrentDirectory() As String
            Get
                Return ResourceManager.GetString("rNeedFileInCrrentDirectory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedLogin() As String
            Get
                Return ResourceManager.GetString("rNeedLogin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedModifyAddress() As String
            Get
                Return ResourceManager.GetString("rNeedModifyAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedSelectAnotherTank() As String
            Get
                Return ResourceManager.GetString("rNeedSelectAnotherTank", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedSelectGauge() As String
            Get
                Return ResourceManager.GetString("rNeedSelectGauge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedSelectObjectForCopy() As String
            Get
                Return ResourceManager.GetString("rNeedSelectObjectForCopy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedSelectOutputItem() As String
            Get
                Return ResourceManager.GetString("rNeedSelectOutputItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedSelectTank() As String
            Get
                Return ResourceManager.GetString("rNeedSelectTank", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedSelectTarget() As String
            Get
                Return ResourceManager.GetString("rNeedSelectTarget", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNoCommData() As String
            Get
                Return ResourceManager.GetString("rNoCommData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNotConfigDBOutput() As String
            Get
                Return ResourceManager.GetString("rNotConfigDBOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNotConfigModbusOutput() As String
            Get
                Return ResourceManager.GetString("rNotConfigModbusOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNotExistGuidInGaugeListFmt() As String
            Get
                Return ResourceManager.GetString("rNotExistGuidInGaugeListFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNotExistGuidInTankListFmt() As String
            Get
                Return ResourceManager.GetString("rNotExistGuidInTankListFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOPCCloseClientConnectFmt() As String
            Get
                Return ResourceManager.GetString("rOPCCloseClientConnectFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOPCDisconnectClient() As String
            Get
                Return ResourceManager.GetString("rOPCDisconnectClient", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOPCInitFailFmt() As String
            Get
                Return ResourceManager.GetString("rOPCInitFailFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOPCOutputCosing() As String
            Get
                Return ResourceManager.GetString("rOPCOutputCosing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOPCServerClosed() As String
            Get
                Return ResourceManager.GetString("rOPCServerClosed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOffsetOutRangeWhenAddByteStream() As String
            Get
                Return ResourceManager.GetString("rOffsetOutRangeWhenAddByteStream", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOpenAgain() As String
            Get
                Return ResourceManager.GetString("rOpenAgain", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOutputExecFmt() As String
            Get
                Return ResourceManager.GetString("rOutputExecFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rOutputModuleCannotStart() As String
            Get
                Return ResourceManager.GetString("rOutputModuleCannotStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rPause() As String
            Get
                Return ResourceManager.GetString("rPause", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rRightDefine() As String
            Get
                Return ResourceManager.GetString("rRightDefine", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rStart() As String
            Get
                Return ResourceManager.GetString("rStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rStartFmt() As String
            Get
                Return ResourceManager.GetString("rStartFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rStartListening() As String
            Get
                Return ResourceManager.GetString("rStartListening", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rSystemTimerNotInit() As String
            Get
                Return ResourceManager.GetString("rSystemTimerNotInit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rTankDeleted() As String
            Get
                Return ResourceManager.GetString("rTankDeleted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rTankMonitorNotRunning() As String
            Get
                Return ResourceManager.GetString("rTankMonitorNotRunning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rTargetFieldNotExist() As String
            Get
                Return ResourceManager.GetString("rTargetFieldNotExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rThreadLockReadLockTimeoutFmt2() As String
            Get
                Return ResourceManager.GetString("rThreadLockReadLockTimeoutFmt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rUnableDisplay() As String
            Get
                Return ResourceManager.GetString("rUnableDisplay", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rUnableReplication() As String
            Get
                Return ResourceManager.GetString("rUnableReplication", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rUnableSendData() As String
            Get
                Return ResourceManager.GetString("rUnableSendData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rUserDefindExceedRange() As String
            Get
                Return ResourceManager.GetString("rUserDefindExceedRange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsClose() As String
            Get
                Return ResourceManager.GetString("rsClose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsDeleteModbusTank() As String
            Get
                Return ResourceManager.GetString("rsDeleteModbusTank", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsDeleteOPCTank() As String
            Get
                Return ResourceManager.GetString("rsDeleteOPCTank", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsInterrupt() As String
            Get
                Return ResourceManager.GetString("rsInterrupt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsRegain() As String
            Get
                Return ResourceManager.GetString("rsRegain", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsRunning() As String
            Get
                Return ResourceManager.GetString("rsRunning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsUnknow() As String
            Get
                Return ResourceManager.GetString("rsUnknow", resourceCulture)
            End Get
        End Property

    End Module
End Namespace

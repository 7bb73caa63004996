Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.Main.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bgindexline() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bgindexline", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CodeHeaderTitle() As String
            Get
                Return ResourceManager.GetString("CodeHeaderTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property icoTANK() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icoTANK", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rAbout_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAbout_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rAlert_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlert_48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rAppHaveProblem() As String
            Get
                Return ResourceManager.GetString("rAppHaveProblem", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rAppInitBegin() As String
            Get
                Return ResourceManager.GetString("rAppInitBegin", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rAppInitCompleteAndStartApp() As String
            Get
                Return ResourceManager.GetString("rAppInitCompleteAndStartApp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rAppStartFailed() As String
            Get
                Return ResourceManager.GetString("rAppStartFailed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rAppStartFailedAndExitApp() As String
            Get
                Return ResourceManager.GetString("rAppStartFailedAndExitApp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rCalc_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rCalc_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rCannotStartBeforeInit() As String
            Get
                Return ResourceManager.GetString("rCannotStartBeforeInit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rCanotEmptyWithCode() As String
            Get
                Return ResourceManager.GetString("rCanotEmptyWithCode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rCar_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rCar_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rClient() As String
            Get
                Return ResourceManager.GetString("rClient", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rClose_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rClose_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rCloseAllForm() As String
            Get
                Return ResourceManager.GetString("rCloseAllForm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rCloseExtendModule() As String
            Get
                Return ResourceManager.GetString("rCloseExtendModule", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rComm_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rComm_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rComm_Connect_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rComm_Connect_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rComm_Disconnect_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rComm_Disconnect_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rComm_Fail_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rComm_Fail_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rComm_In_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rComm_In_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rComm_Out_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rComm_Out_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rComplete() As String
            Get
                Return ResourceManager.GetString("rComplete", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmExitApp() As String
            Get
                Return ResourceManager.GetString("rConfirmExitApp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmIgnoreExceptionFmt() As String
            Get
                Return ResourceManager.GetString("rConfirmIgnoreExceptionFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmRestartProgram() As String
            Get
                Return ResourceManager.GetString("rConfirmRestartProgram", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rCustomer_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rCustomer_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rDatabase_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rDatabase_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rDatabaseBackup_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rDatabaseBackup_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rDatabaseBusy() As String
            Get
                Return ResourceManager.GetString("rDatabaseBusy", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rDatabaseClear_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rDatabaseClear_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rDatabaseConnection_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rDatabaseConnection_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rDataSave() As String
            Get
                Return ResourceManager.GetString("rDataSave", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rDepartment_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rDepartment_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rEmptyOrSpace() As String
            Get
                Return ResourceManager.GetString("rEmptyOrSpace", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rErrOccurred() As String
            Get
                Return ResourceManager.GetString("rErrOccurred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rErrorStartModuleFmt() As String
            Get
                Return ResourceManager.GetString("rErrorStartModuleFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rErrReadMultiLangConfig() As String
            Get
                Return ResourceManager.GetString("rErrReadMultiLangConfig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rFail_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rFail_48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rFailedSysInit() As String
            Get
                Return ResourceManager.GetString("rFailedSysInit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rFailure() As String
            Get
                Return ResourceManager.GetString("rFailure", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rGlobalException() As String
            Get
                Return ResourceManager.GetString("rGlobalException", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rHelp_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rHelp_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rHelpAlert_16px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rHelpAlert_16px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rHelpFail_16px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rHelpFail_16px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rHelpSuccess_16px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rHelpSuccess_16px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rInfoClearDB() As String
            Get
                Return ResourceManager.GetString("rInfoClearDB", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rInfoSystemStartExit() As String
            Get
                Return ResourceManager.GetString("rInfoSystemStartExit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rInit_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rInit_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rInitInnerModule() As String
            Get
                Return ResourceManager.GetString("rInitInnerModule", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rInitTankMonitorModule() As String
            Get
                Return ResourceManager.GetString("rInitTankMonitorModule", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rInitTMOutputModule() As String
            Get
                Return ResourceManager.GetString("rInitTMOutputModule", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rLaterCloseSystem() As String
            Get
                Return ResourceManager.GetString("rLaterCloseSystem", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rLNGVersionNoMatchAuthorized() As String
            Get
                Return ResourceManager.GetString("rLNGVersionNoMatchAuthorized", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rLog_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rLog_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rLogoutUser() As String
            Get
                Return ResourceManager.GetString("rLogoutUser", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rMainUINotInit() As String
            Get
                Return ResourceManager.GetString("rMainUINotInit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rMAXVersionNoMatchAuthorized() As String
            Get
                Return ResourceManager.GetString("rMAXVersionNoMatchAuthorized", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rMonitor_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rMonitor_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rNeedLogin() As String
            Get
                Return ResourceManager.GetString("rNeedLogin", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNeedLoginForExitApp() As String
            Get
                Return ResourceManager.GetString("rNeedLoginForExitApp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNeedRestartAfterInit() As String
            Get
                Return ResourceManager.GetString("rNeedRestartAfterInit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNeedRestartAfterResetDBConnection() As String
            Get
                Return ResourceManager.GetString("rNeedRestartAfterResetDBConnection", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNoAuthorExitApp() As String
            Get
                Return ResourceManager.GetString("rNoAuthorExitApp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNotExistHelpFile() As String
            Get
                Return ResourceManager.GetString("rNotExistHelpFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNotFoundValidPlugin() As String
            Get
                Return ResourceManager.GetString("rNotFoundValidPlugin", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rOnlyDBServerCanOperation() As String
            Get
                Return ResourceManager.GetString("rOnlyDBServerCanOperation", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rOptionAddins() As String
            Get
                Return ResourceManager.GetString("rOptionAddins", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rOptionAdvance() As String
            Get
                Return ResourceManager.GetString("rOptionAdvance", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rOptionSafe() As String
            Get
                Return ResourceManager.GetString("rOptionSafe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rOptionView() As String
            Get
                Return ResourceManager.GetString("rOptionView", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rOwner_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rOwner_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rPassword_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rPassword_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rPluginRequireDBType() As String
            Get
                Return ResourceManager.GetString("rPluginRequireDBType", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rPluginRequireDBType2() As String
            Get
                Return ResourceManager.GetString("rPluginRequireDBType2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rProduct_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rProduct_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rRegister_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rRegister_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rsAbout() As String
            Get
                Return ResourceManager.GetString("rsAbout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsChangedSystemOption() As String
            Get
                Return ResourceManager.GetString("rsChangedSystemOption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsChangedSystemOptionAdvance() As String
            Get
                Return ResourceManager.GetString("rsChangedSystemOptionAdvance", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsChangedSystemOptionDataSave() As String
            Get
                Return ResourceManager.GetString("rsChangedSystemOptionDataSave", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsChangedSystemOptionNormal() As String
            Get
                Return ResourceManager.GetString("rsChangedSystemOptionNormal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsChangedSystemOptionPlugin() As String
            Get
                Return ResourceManager.GetString("rsChangedSystemOptionPlugin", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsChangedSystemOptionSafe() As String
            Get
                Return ResourceManager.GetString("rsChangedSystemOptionSafe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsChangedSystemOptionView() As String
            Get
                Return ResourceManager.GetString("rsChangedSystemOptionView", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rSetup_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSetup_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rShip_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rShip_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rsIsLogin() As String
            Get
                Return ResourceManager.GetString("rsIsLogin", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsNeedLogin() As String
            Get
                Return ResourceManager.GetString("rsNeedLogin", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsNoHandler() As String
            Get
                Return ResourceManager.GetString("rsNoHandler", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsNotlogin() As String
            Get
                Return ResourceManager.GetString("rsNotlogin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rSplash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSplash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rSplashMAX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSplashMAX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rsReInitWhenNextExecute() As String
            Get
                Return ResourceManager.GetString("rsReInitWhenNextExecute", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsSettingComplete() As String
            Get
                Return ResourceManager.GetString("rsSettingComplete", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsSettingEnabledAfterRestart() As String
            Get
                Return ResourceManager.GetString("rsSettingEnabledAfterRestart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsSettingRequireReboot() As String
            Get
                Return ResourceManager.GetString("rsSettingRequireReboot", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsShowMainForm() As String
            Get
                Return ResourceManager.GetString("rsShowMainForm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsSystemReady() As String
            Get
                Return ResourceManager.GetString("rsSystemReady", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rStandby() As String
            Get
                Return ResourceManager.GetString("rStandby", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rSuccess_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSuccess_48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rSystemReady() As String
            Get
                Return ResourceManager.GetString("rSystemReady", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rSystemShutdown() As String
            Get
                Return ResourceManager.GetString("rSystemShutdown", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rSystemStart() As String
            Get
                Return ResourceManager.GetString("rSystemStart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rSystemWillExited() As String
            Get
                Return ResourceManager.GetString("rSystemWillExited", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rTank_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTank_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rTankGroup_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTankGroup_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rThreadGlobalException() As String
            Get
                Return ResourceManager.GetString("rThreadGlobalException", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rTime_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTime_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rTitleNormal() As String
            Get
                Return ResourceManager.GetString("rTitleNormal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rTrain_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTrain_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rUnSelectAppModuleAndNotRunDefault() As String
            Get
                Return ResourceManager.GetString("rUnSelectAppModuleAndNotRunDefault", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rUnSelectAppModuleAndStartDefault() As String
            Get
                Return ResourceManager.GetString("rUnSelectAppModuleAndStartDefault", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rUser_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rUser_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rUser_Logout_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rUser_Logout_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rUserNoRightFmt() As String
            Get
                Return ResourceManager.GetString("rUserNoRightFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rVirtual() As String
            Get
                Return ResourceManager.GetString("rVirtual", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str101() As String
            Get
                Return ResourceManager.GetString("str101", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str102() As String
            Get
                Return ResourceManager.GetString("str102", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str103() As String
            Get
                Return ResourceManager.GetString("str103", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str104() As String
            Get
                Return ResourceManager.GetString("str104", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str105() As String
            Get
                Return ResourceManager.GetString("str105", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str106() As String
            Get
                Return ResourceManager.GetString("str106", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str107() As String
            Get
                Return ResourceManager.GetString("str107", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str108() As String
            Get
                Return ResourceManager.GetString("str108", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str109() As String
            Get
                Return ResourceManager.GetString("str109", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str110() As String
            Get
                Return ResourceManager.GetString("str110", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str111() As String
            Get
                Return ResourceManager.GetString("str111", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str11100() As String
            Get
                Return ResourceManager.GetString("str11100", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str112() As String
            Get
                Return ResourceManager.GetString("str112", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str113() As String
            Get
                Return ResourceManager.GetString("str113", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str114() As String
            Get
                Return ResourceManager.GetString("str114", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str115() As String
            Get
                Return ResourceManager.GetString("str115", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str116() As String
            Get
                Return ResourceManager.GetString("str116", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str117() As String
            Get
                Return ResourceManager.GetString("str117", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str118() As String
            Get
                Return ResourceManager.GetString("str118", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str119() As String
            Get
                Return ResourceManager.GetString("str119", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str120() As String
            Get
                Return ResourceManager.GetString("str120", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str121() As String
            Get
                Return ResourceManager.GetString("str121", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str122() As String
            Get
                Return ResourceManager.GetString("str122", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str123() As String
            Get
                Return ResourceManager.GetString("str123", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str124() As String
            Get
                Return ResourceManager.GetString("str124", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str125() As String
            Get
                Return ResourceManager.GetString("str125", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str126() As String
            Get
                Return ResourceManager.GetString("str126", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str127() As String
            Get
                Return ResourceManager.GetString("str127", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str128() As String
            Get
                Return ResourceManager.GetString("str128", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str129() As String
            Get
                Return ResourceManager.GetString("str129", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str130() As String
            Get
                Return ResourceManager.GetString("str130", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str131() As String
            Get
                Return ResourceManager.GetString("str131", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str132() As String
            Get
                Return ResourceManager.GetString("str132", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str133() As String
            Get
                Return ResourceManager.GetString("str133", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str134() As String
            Get
                Return ResourceManager.GetString("str134", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str135() As String
            Get
                Return ResourceManager.GetString("str135", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str136() As String
            Get
                Return ResourceManager.GetString("str136", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str137() As String
            Get
                Return ResourceManager.GetString("str137", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str138() As String
            Get
                Return ResourceManager.GetString("str138", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str139() As String
            Get
                Return ResourceManager.GetString("str139", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str140() As String
            Get
                Return ResourceManager.GetString("str140", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str141() As String
            Get
                Return ResourceManager.GetString("str141", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str142() As String
            Get
                Return ResourceManager.GetString("str142", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str143() As String
            Get
                Return ResourceManager.GetString("str143", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str144() As String
            Get
                Return ResourceManager.GetString("str144", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str145() As String
            Get
                Return ResourceManager.GetString("str145", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str146() As String
            Get
                Return ResourceManager.GetString("str146", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str147() As String
            Get
                Return ResourceManager.GetString("str147", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str148() As String
            Get
                Return ResourceManager.GetString("str148", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str149() As String
            Get
                Return ResourceManager.GetString("str149", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str150() As String
            Get
                Return ResourceManager.GetString("str150", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str151() As String
            Get
                Return ResourceManager.GetString("str151", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str152() As String
            Get
                Return ResourceManager.GetString("str152", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str153() As String
            Get
                Return ResourceManager.GetString("str153", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str154() As String
            Get
                Return ResourceManager.GetString("str154", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str155() As String
            Get
                Return ResourceManager.GetString("str155", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str156() As String
            Get
                Return ResourceManager.GetString("str156", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str157() As String
            Get
                Return ResourceManager.GetString("str157", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str158() As String
            Get
                Return ResourceManager.GetString("str158", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str159() As String
            Get
                Return ResourceManager.GetString("str159", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str160() As String
            Get
                Return ResourceManager.GetString("str160", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property User() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("User", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

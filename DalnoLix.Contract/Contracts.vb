' The contracts between the host-side adapters (DalnoLix.HostSideAdapters, namespace DalnoLix.HostSide) and the add-in-side adapters
' (DalnoLix.AddInSide): only the members that those adapters implement and call. Enums cross as
' Integer, lists as IListContract, other objects as contracts.

''' <summary>
''' The add-in's entry contract: the host finds add-ins through it (AddInStore.FindAddIns with
''' IAddInMainHostView) and drives their life cycle init, start, commands, close.
''' </summary>
<AddInContract()>
Public Interface IAddInMainContract
    Inherits IContract
    Function getMainFormPartDefine() As String
    Sub commandHandle(pCommandName As String, pCommandParameter As String)
    Function getAddInKey() As TwoParameter(Of Guid, String)
    ''' <summary>
    ''' getAlarmManager has no counterpart in IAddInMainAddInView; it exists only on the contract
    ''' side.
    ''' </summary>
    Function getAlarmManager() As IAlarmManagerContract
    Function exportConfig(pConfigJSON As String) As SuccessFailResult
    Function getConfigValueOrDefault(pConfigName As String, pDefaultValue As String) As String
    ''' <summary>
    ''' The host arrives as IHostObjectContract, and the add-in-side adapter wraps it as
    ''' IHostObjectAddInView for the add-in's addInInit.
    ''' </summary>
    Function addInInit(pHost As IHostObjectContract) As SuccessFailResult
    Function addInStart() As SuccessFailResult
    Function canClose() As OKCancelResult
    ''' <summary>
    ''' disposeMe is an ordinary method of the contract and is separate from IContract's
    ''' lifetime-token methods, AcquireLifetimeToken and RevokeLifetimeToken.
    ''' </summary>
    Sub disposeMe()
End Interface

''' <summary>
''' What the host offers an add-in (the host's IHostObjectHostView).
''' </summary>
Public Interface IHostObjectContract
    Inherits IContract
    ''' <summary>
    ''' Each service getter returns another contract, so the add-in reaches the tank farm, the
    ''' connection provider, the user manager and the task manager only through further adapters.
    ''' </summary>
    Function getHostTankFarm() As IHostTankFarmContract
    Function saveConfig(pKeyGID As Guid, pConfigName As String, pConfigJSON As String) As SuccessFailResult
    Function getConnectionProvider() As IConnectionProviderContract
    Sub saveDebugLog(pSender As Object, exp As Exception, pSourceInfo As String)
    Sub saveDebugLog(pSender As Object, pInfo As String, pSourceInfo As String)
    Sub updateControl(pKeyName As String, pControlName As String, pValue As String)
    Function getGlobalProperty(pPropertyName As String) As String
    Function isHalt() As Boolean
    ''' <summary>
    ''' Enum arguments cross as their Integer values. The view's EMLogType and ExtendModuleEnum
    ''' arrive here as pType and pModule, and the host side has to convert them back.
    ''' </summary>
    Sub addUserLog(pType As Integer, pModule As Integer, pLogTitle As String)
    Sub addSystemLog(pType As Integer, pModule As Integer, pLogTitle As String)
    Function getUserManager() As IUserManagerContract
    ''' <summary>
    ''' pType and pShowType carry EMMessageStatus and EMGlobalMessageShowLocation as numbers. The
    ''' default of 30 for pAutoCloseSecond is bound at the call site, so an adapter that calls
    ''' without that argument sends 30.
    ''' </summary>
    Sub addMessage(pMessage As String, pClassGID As Guid, pType As Integer, pShowType As Integer, Optional pAutoCloseSecond As Integer = 30)
    Sub addMessage(pMessage As String, pType As Integer, pShowType As Integer, Optional pAutoCloseSecond As Integer = 30)
    Sub addBoxMessage(pMessage As String, pType As Integer, Optional pAutoCloseSecond As Integer = 30)
    ''' <summary>
    ''' Lists cross as IListContract(Of T), with items that are themselves contracts. System.AddIn's
    ''' CollectionAdapters turn an IList into an IListContract and back again on either side.
    ''' </summary>
    Function getProductList() As IListContract(Of IProductContract)
    Function getTankTaskManager() As ITankTaskManagerContract
End Interface

Public Interface IConnectionProviderContract
    Inherits IContract
    ReadOnly Property connectionString As String
End Interface

Public Interface IAlarmManagerContract
    Inherits IContract
    ''' <summary>
    ''' NewAlert, RemoveAlert and UpdateAlert each receive the whole IAlarmDataContract rather than
    ''' just an identifier.
    ''' </summary>
    Sub NewAlert(pAlarmData As IAlarmDataContract)
    Sub RemoveAlert(pAlarmData As IAlarmDataContract)
    Sub UpdateAlert(pAlarmData As IAlarmDataContract)
End Interface

''' <summary>
''' One alarm (the host's IAlarmDataHostView); source, type and status as Integer.
''' </summary>
Public Interface IAlarmDataContract
    Inherits IContract
    ''' <summary>
    ''' The alarm values are declared as parameterless Functions rather than properties, so each
    ''' value read is a separate call through the contract. fAlertSource, fAlertType and fStatus
    ''' return their enums as Integer.
    ''' </summary>
    Function fGID() As Guid
    Function mAlertCode() As String
    Function fAlertSource() As Integer
    Function fClassGID() As Guid
    Function fObjectName() As String
    Function fObjGID() As Guid
    Function fAlertEntity() As String
    Function fAlertType() As Integer
    Function fAlertSubject() As String
    Function fAlertContent() As String
    Function fAlertValue() As String
    Function fAlertTime() As Date
    Function fAlertUpdateTime() As Date
    Function fCurrentUser() As String
    Function fReplyUser() As String
    ''' <summary>
    ''' freplyTime is a plain Date rather than a Date?, so an alarm always carries some reply time
    ''' value, even when fReplyContent has nothing in it.
    ''' </summary>
    Function freplyTime() As Date
    Function fReplyContent() As String
    Function fStatus() As Integer
End Interface

''' <summary>
''' The host's user manager; it answers Identity and IsInRole too.
''' </summary>
Public Interface IUserManagerContract
    Inherits IContract, System.Security.Principal.IPrincipal
    ''' <summary>
    ''' Because the contract also inherits IPrincipal, an implementer has to supply Identity and
    ''' IsInRole, which IUserManagerAddInView does not expose.
    ''' </summary>
    Function getRightManager() As IRightManagerContract
    Function getUserGID() As Guid
    Function getUserGIDNameDict() As SuccessFailResult(Of Dictionary(Of Guid, String))
    Function getUserGroup() As String
    Function getUserName() As String
    ReadOnly Property isLogin As Boolean
    Function logout(pExitApplication As Boolean) As SuccessFailResult
End Interface

Public Interface IRightManagerContract
    Inherits IContract
    Function addModulRightDefine(pXMLString As String, pModuleName As String) As SuccessFailResult
    Function checkPurview(pRightKey As String) As Boolean
    Sub setControlEnable(pControl As DevComponents.DotNetBar.ButtonItem, Optional pIgnoreEnableState As Boolean = False)
    Sub setControlEnable(pControl As System.Windows.Forms.Control, Optional pIgnoreEnableState As Boolean = False)
End Interface

Public Interface IProductContract
    Inherits IContract
    ''' <summary>
    ''' These are the same members as IProductAddInView, except that GoodsType and State are Integer
    ''' here.
    ''' </summary>
    Property fMol As Double
    Property fProductGID As Guid
    Property fProductIndex As Integer
    Property fShowColor As String
    Property fTR As Double
    Property fUseMolCalcVapour As Boolean
    Property GoodsDescibe As String
    Property GoodsID As String
    Property GoodsSmallKind As String
    Property GoodsStandard As String
    Property GoodsType As Integer
    Property State As Integer
End Interface

Public Interface IHostTankFarmContract
    Inherits IContract
    ''' <summary>
    ''' Each list getter returns an IListContract of the item contract. getHistoryList wraps its
    ''' list inside a SuccessFailResult(Of ...), so the adapter has to take the list out of the
    ''' result before converting it.
    ''' </summary>
    Function getTankDataList() As IListContract(Of ITankDataInfoContract)
    Function getTankConfigList() As IListContract(Of ITankConfigInfoContract)
    Function getTankInfoList() As IListContract(Of ITankInfoContract)
    Function getTankInfoByGID(pObjectGID As Guid) As ITankInfoContract
    ''' <summary>
    ''' getNewTankByGID has the same signature as getTankInfoByGID; any difference between the tank
    ''' objects they return lies only in the implementation.
    ''' </summary>
    Function getNewTankByGID(pObjectGID As Guid) As ITankInfoContract
    Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String)
    Function getHistoryList(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date) As SuccessFailResult(Of IListContract(Of ITankHistoryContract))
End Interface

Public Interface ITankInfoContract
    Inherits IContract
    ''' <summary>
    ''' mConfig and mData are read-only, and each read returns a contract that the adapter wraps in
    ''' the matching add-in view.
    ''' </summary>
    ReadOnly Property mConfig As ITankConfigInfoContract
    ReadOnly Property mData As ITankDataInfoContract
    Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String)
    Function calculate() As SuccessFailResult
End Interface

Public Interface ITankConfigInfoContract
    Inherits IContract
    ''' <summary>
    ''' Config is read-only on this side as well, and mTankStatus carries its StatusEnum as an
    ''' Integer.
    ''' </summary>
    ReadOnly Property emptyLock As Boolean
    ReadOnly Property mHeightAll As Decimal
    ReadOnly Property mHeightHSafe As Decimal
    ReadOnly Property mHeightLSafe As Decimal
    ReadOnly Property mProductGID As Guid
    ReadOnly Property mTankGID As Guid
    ReadOnly Property mTankIndex As Integer
    ReadOnly Property mTankName As String
    ReadOnly Property mTankStatus As Integer
    ReadOnly Property mVolumeAll As Decimal
    ReadOnly Property mVolumeHSafe As Decimal
    ReadOnly Property mVolumeLSafe As Decimal
    ReadOnly Property mVolumeTableVersion As String
    ReadOnly Property mVolumeZeroLevel As Decimal
End Interface

Public Interface ITankDataInfoContract
    Inherits IContract
    ''' <summary>
    ''' Tank data is read-write through the contract, so values set on the add-in side go through
    ''' these properties to the host's object.
    ''' </summary>
    Property mTankGID As Guid
    Property mTankName As String
    Property mProductName As String
    Property mProductIndex As Integer
    Property mLevel As Decimal?
    Property mWaterLevel As Decimal?
    Property mTemperature As Decimal?
    Property fTambient As Decimal?
    Property mObsTemperature As Decimal?
    Property mObsDensity As Decimal?
    Property mRefDensity As Decimal?
    Property mP1 As Decimal?
    Property mP2 As Decimal?
    Property mP3 As Decimal?
    Property fVapourTem As Decimal?
    Property fMoistrue As Decimal?
    Property fGTOV As Decimal?
    Property fHYCorrectionVol As Decimal?
    Property mTOV As Decimal?
    Property mWaterVolume As Decimal?
    Property mGOV As Decimal?
    Property mVCF As Decimal?
    Property mGSV As Decimal?
    Property mNSV As Decimal?
    Property mTGSV As Decimal?
    Property mAvaiableRoom As Decimal?
    Property mAvaiableProduct As Decimal?
    Property mWeightInAir As Decimal?
    Property mWeightInVacuo As Decimal?
    ''' <summary>
    ''' mRunStatus carries an EnumTankWorkState as an Integer.
    ''' </summary>
    Property mRunStatus As Integer
    Property mUpdateTime As Date
    Property fUserData1 As String
    Property fUserData2 As String
    Property fUserData3 As String
End Interface

Public Interface ITankHistoryContract
    Inherits ITankDataInfoContract
    Property fAppGID As Guid
    ''' <summary>
    ''' fSaveType carries the view's EMHistorySaveType as an Integer.
    ''' </summary>
    Property fSaveType As Integer
    Property fSaveTime As Date
End Interface

Public Interface ITankSnapeDataContract
    Inherits ITankHistoryContract
    ReadOnly Property fLevelStatusMessage As String
    Property fMainGID As Guid
    Property fManualEntry As Boolean
    Property fSnapeGID As Guid
    Property fTankGID As Guid
    ''' <summary>
    ''' Clone is declared here directly, because this contract inherits ITankHistoryContract rather
    ''' than ICloneable. It returns Object, so the caller casts the copy back to
    ''' ITankSnapeDataContract.
    ''' </summary>
    Function Clone() As Object
End Interface

Public Interface ITankTaskDataContract
    Inherits IContract
    ''' <summary>
    ''' The begin and end snapshots cross as contracts of their own; further down, fStatus and
    ''' fTaskType are Integer where the view has StatusEnum and EMTankTask.
    ''' </summary>
    Property mBeginSnapeData As ITankSnapeDataContract
    Property mEndSnapeData As ITankSnapeDataContract
    Property fAppGID As Guid
    Property fAutoBegin As Boolean
    Property fAutoEnd As Boolean
    Property fAutoTask As Boolean
    Property fBeginOperator As String
    Property fBeginSubGID As Guid
    Property fBeginTime As Date
    Property fBookAmount As Decimal?
    Property fBookCode As String
    Property fBookByFieldType As String
    Property fContextGID As Guid
    Property fContextTank As String
    Property fEndOperator As String
    Property fEndSubGID As Guid
    ''' <summary>
    ''' fEndTime is a Date? and fRemindGID is a Guid?, and both cross as nullable values.
    ''' </summary>
    Property fEndTime As Date?
    Property fGID As Guid
    Property fGOVChange As Decimal
    Property fGSVChange As Decimal
    Property fLevelChange As Decimal
    Property fMassInAirChange As Decimal
    Property fNSVChange As Decimal
    Property fproductDensityChange As Decimal
    Property fProductName As String
    Property fProductTemChange As Decimal
    Property fRemark As String
    Property fRemindGID As Guid?
    Property fStatus As Integer
    Property fTankGID As Guid
    Property fTankName As String
    Property fTaskObject As String
    Property fTaskPassword As String
    Property fTaskType As Integer
    Property fTaskUserType As String
    Property fTGSVChange As Decimal
    Property fTotalMassChange As Decimal
    Property fUserData1 As String
    Property fUserData2 As String
    Property fUserData3 As String
    ''' <summary>
    ''' The interface ends with fWaste. The view's read-only report readings, such as mLevel and
    ''' mLevelBefore, have no counterpart in this contract.
    ''' </summary>
    Property fWaste As Decimal
End Interface

Public Interface ITankTaskManagerContract
    Inherits IContract
    ''' <summary>
    ''' addTaskByRealData and endTaskByRealData each take the task plus one snapshot: the snapshot
    ''' from before for the first and the one from after for the second.
    ''' </summary>
    Function addTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataContract, pSnapeDataBefore As ITankSnapeDataContract) As SuccessFailResult
    Function endTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataContract, pSnapeDataAfter As ITankSnapeDataContract) As SuccessFailResult
    Function saveTask(pTaskData As ITankTaskDataContract) As SuccessFailResult
    Function calcChange(pTaskData As ITankTaskDataContract) As SuccessFailResult
    Function getLastTaskFromDB(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataContract)
    Function createNewTaskData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataContract)
    Function getSnapeFromDB(pSnapeGID As Guid) As SuccessFailResult(Of ITankSnapeDataContract)
    ''' <summary>
    ''' The snapshot contract is returned directly, with no SuccessFailResult wrapper.
    ''' </summary>
    Function createSnapeFromTankData(pTankData As ITankDataInfoContract) As ITankSnapeDataContract
    ''' <summary>
    ''' pReadLastWhenNotExist is required here, while the add-in view declares it as Optional with a
    ''' default of False.
    ''' </summary>
    Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date, pReadLastWhenNotExist As Boolean) As SuccessFailResult(Of IListContract(Of ITankTaskDataContract))
End Interface

' The add-in views: what an add-in (TellaRen) sees of the host, through the add-in-side adapters
' (DalnoLix.AddInSide). Only the members that those adapters implement and the add-in calls.

''' <summary>
''' The add-in's entry view: the add-in's main class implements it, and the add-in-side adapter
''' hands it to the host as the entry contract.
''' </summary>
<AddInBase()>
Public Interface IAddInMainAddInView
    Function getMainFormPartDefine() As String
    Sub commandHandle(pCommandName As String, pCommandParameter As String)
    Function getAddInKey() As TwoParameter(Of Guid, String)
    Function exportConfig(pConfigJSON As String) As SuccessFailResult
    Function getConfigValueOrDefault(pConfigName As String, pDefaultValue As String) As String
    ''' <summary>
    ''' The host object is handed over here; addInStart takes no arguments.
    ''' </summary>
    Function addInInit(pHost As IHostObjectAddInView) As SuccessFailResult
    Function addInStart() As SuccessFailResult
    Function canClose() As OKCancelResult
    ''' <summary>
    ''' The interface does not inherit IDisposable, so a Using block cannot call disposeMe; whoever
    ''' holds the add-in has to call it explicitly.
    ''' </summary>
    Sub disposeMe()
End Interface

''' <summary>
''' These are the host services as the add-in sees them. Enum parameters here are typed (EMLogType,
''' ExtendModuleEnum, EMMessageStatus, EMGlobalMessageShowLocation), while IHostObjectContract
''' carries each of them as Integer, so the adapters convert between the two forms in both
''' directions.
''' </summary>
Public Interface IHostObjectAddInView
    Function getHostTankFarm() As IHostTankFarmAddInView
    Function saveConfig(pKeyGID As Guid, pConfigName As String, pConfigJSON As String) As SuccessFailResult
    Function getConnectionProvider() As IConnectionProviderAddInView
    ''' <summary>
    ''' The two saveDebugLog overloads differ only in the second argument. One takes an Exception
    ''' and the other takes plain text, and both take the sender and a source description.
    ''' </summary>
    Sub saveDebugLog(pSender As Object, exp As System.Exception, pSourceInfo As String)
    Sub saveDebugLog(pSender As Object, pInfo As String, pSourceInfo As String)
    Sub updateControl(pKeyName As String, pControlName As String, pValue As String)
    Function getGlobalProperty(pPropertyName As String) As String
    Function isHalt() As Boolean
    ''' <summary>
    ''' addUserLog and addSystemLog have the same signature, so only the choice of method tells the
    ''' two logs apart.
    ''' </summary>
    Sub addUserLog(pType As EMLogType, pModule As ExtendModuleEnum, pLogTitle As String)
    Sub addSystemLog(pType As EMLogType, pModule As ExtendModuleEnum, pLogTitle As String)
    Function getUserManager() As IUserManagerAddInView
    ''' <summary>
    ''' pAutoCloseSecond defaults to 30. A Visual Basic optional default is compiled in at the call
    ''' site from the declaration the caller uses, so an add-in that omits the argument sends 30
    ''' from this view. This overload also ties the message to pClassGID; the next one has no Guid.
    ''' </summary>
    Sub addMessage(pMessage As String, pClassGID As Guid, pType As EMMessageStatus, pShowType As EMGlobalMessageShowLocation, Optional pAutoCloseSecond As Integer = 30)
    Sub addMessage(pMessage As String, pType As EMMessageStatus, pShowType As EMGlobalMessageShowLocation, Optional pAutoCloseSecond As Integer = 30)
    ''' <summary>
    ''' Unlike addMessage, this call takes no show location, and it uses the same default of 30
    ''' seconds.
    ''' </summary>
    Sub addBoxMessage(pMessage As String, pType As EMMessageStatus, Optional pAutoCloseSecond As Integer = 30)
    ''' <summary>
    ''' The product list comes back as IList(Of IProductAddInView). The contract carries it as
    ''' IListContract(Of IProductContract), and the adapter turns one into the other.
    ''' </summary>
    Function getProductList() As IList(Of IProductAddInView)
    Function getTankTaskManager() As ITankTaskManagerAddInView
End Interface

Public Interface IConnectionProviderAddInView
    ''' <summary>
    ''' The property is read-only, so the add-in can read the connection string through this view
    ''' but cannot set it.
    ''' </summary>
    ReadOnly Property connectionString As String
End Interface

Public Interface IUserManagerAddInView
    Function getRightManager() As IRightManagerAddInView
    Function getUserGID() As Guid
    ''' <summary>
    ''' The user Guid-to-name dictionary comes wrapped in a SuccessFailResult, so the caller has to
    ''' check the result before using the dictionary.
    ''' </summary>
    Function getUserGIDNameDict() As SuccessFailResult(Of Dictionary(Of Guid, String))
    Function getUserGroup() As String
    Function getUserName() As String
    ReadOnly Property isLogin As Boolean
    Function logout(pExitApplication As Boolean) As SuccessFailResult
End Interface

Public Interface IRightManagerAddInView
    Function addModulRightDefine(pXMLString As String, pModuleName As String) As SuccessFailResult
    Function checkPurview(pRightKey As String) As Boolean
    ''' <summary>
    ''' There are two overloads because a DotNetBar ButtonItem is not a Windows Forms Control. In
    ''' both, pIgnoreEnableState defaults to False.
    ''' </summary>
    Sub setControlEnable(pControl As DevComponents.DotNetBar.ButtonItem, Optional pIgnoreEnableState As Boolean = False)
    Sub setControlEnable(pControl As System.Windows.Forms.Control, Optional pIgnoreEnableState As Boolean = False)
End Interface

Public Interface IProductAddInView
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
    ''' <summary>
    ''' GoodsType is an EnumProductClass and State is a StatusEnum here, while IProductContract
    ''' carries both as Integer. Converting an Integer to a Visual Basic enum accepts any number, so
    ''' a value with no named member still arrives, just unnamed.
    ''' </summary>
    Property GoodsType As EnumProductClass
    Property State As StatusEnum
End Interface

Public Interface IHostTankFarmAddInView
    ''' <summary>
    ''' The three lists give tank data, tank config and the combined tank info. Each
    ''' ITankInfoAddInView exposes mConfig and mData, so getTankInfoList yields both halves for each
    ''' tank.
    ''' </summary>
    Function getTankDataList() As IList(Of ITankDataInfoAddInView)
    Function getTankConfigList() As IList(Of ITankConfigInfoAddInView)
    Function getTankInfoList() As IList(Of ITankInfoAddInView)
    Function getTankInfoByGID(pObjectGID As Guid) As ITankInfoAddInView
    ''' <summary>
    ''' A new tank object for the tank GID (its data can be set and calculated without touching the
    ''' live tank).
    ''' </summary>
    Function getNewTankByGID(pObjectGID As Guid) As ITankInfoAddInView
    ''' <summary>
    ''' This overload names no tank, while ITankInfoAddInView.saveHistoryDataForApp is called on a
    ''' single tank. Both take an app Guid and three user-data strings, which match fUserData1
    ''' through fUserData3 on the tank data.
    ''' </summary>
    Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String)
    ''' <summary>
    ''' History is filtered by app Guid, a list of tank Guids and a begin and end time. It comes
    ''' back inside a SuccessFailResult, and each item extends the tank data with fAppGID, fSaveType
    ''' and fSaveTime.
    ''' </summary>
    Function getHistoryList(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date) As SuccessFailResult(Of IList(Of ITankHistoryAddInView))
End Interface

Public Interface ITankInfoAddInView
    ReadOnly Property mConfig As ITankConfigInfoAddInView
    ReadOnly Property mData As ITankDataInfoAddInView
    Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String)
    ''' <summary>
    ''' calculate takes no arguments, so it can only work from what the tank object already holds;
    ''' its outcome is reported through the SuccessFailResult.
    ''' </summary>
    Function calculate() As SuccessFailResult
End Interface

Public Interface ITankConfigInfoAddInView
    ''' <summary>
    ''' Every config member is read-only, and the sizes and heights are plain Decimal rather than
    ''' the nullable Decimal used by the tank data.
    ''' </summary>
    ReadOnly Property emptyLock As Boolean
    ReadOnly Property mHeightAll As Decimal
    ReadOnly Property mHeightHSafe As Decimal
    ReadOnly Property mHeightLSafe As Decimal
    ReadOnly Property mProductGID As Guid
    ReadOnly Property mTankGID As Guid
    ReadOnly Property mTankIndex As Integer
    ReadOnly Property mTankName As String
    ''' <summary>
    ''' mTankStatus is a StatusEnum here and an Integer in ITankConfigInfoContract.
    ''' </summary>
    ReadOnly Property mTankStatus As StatusEnum
    ReadOnly Property mVolumeAll As Decimal
    ReadOnly Property mVolumeHSafe As Decimal
    ReadOnly Property mVolumeLSafe As Decimal
    ReadOnly Property mVolumeTableVersion As String
    ReadOnly Property mVolumeZeroLevel As Decimal
End Interface

Public Interface ITankDataInfoAddInView
    ''' <summary>
    ''' All readings and volumes below are Decimal?, so Nothing marks a value that is absent. Visual
    ''' Basic arithmetic on nullables gives Nothing if either operand is Nothing: with mTOV = 100
    ''' and mWaterVolume = Nothing, mTOV - mWaterVolume is Nothing, not 100.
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
    ''' mRunStatus is an EnumTankWorkState here and an Integer in the contract.
    ''' </summary>
    Property mRunStatus As EnumTankWorkState
    Property mUpdateTime As Date
    Property fUserData1 As String
    Property fUserData2 As String
    Property fUserData3 As String
End Interface

Public Interface ITankHistoryAddInView
    Inherits ITankDataInfoAddInView
    ''' <summary>
    ''' History adds the app, the save type and the save time to the tank data. fSaveType is an
    ''' EMHistorySaveType here and an Integer in ITankHistoryContract.
    ''' </summary>
    Property fAppGID As Guid
    Property fSaveType As EMHistorySaveType
    Property fSaveTime As Date
End Interface

Public Interface ITankSnapeDataAddInView
    Inherits ITankHistoryAddInView, ICloneable
    ReadOnly Property fLevelStatusMessage As String
    Property fMainGID As Guid
    Property fManualEntry As Boolean
    Property fSnapeGID As Guid
    Property fTankGID As Guid
End Interface

Public Interface ITankTaskDataAddInView
    ''' <summary>
    ''' A task holds a begin snapshot and an end snapshot. The Change properties further down are
    ''' plain settable Decimals, and the task manager's calcChange takes the task data and reports
    ''' through a SuccessFailResult.
    ''' </summary>
    Property mBeginSnapeData As ITankSnapeDataAddInView
    Property mEndSnapeData As ITankSnapeDataAddInView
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
    ''' fEndTime is a Date? and fRemindGID is a Guid?, so either may be Nothing, while fBeginTime
    ''' always holds a Date.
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
    Property fStatus As StatusEnum
    Property fTankGID As Guid
    Property fTankName As String
    Property fTaskObject As String
    Property fTaskPassword As String
    ''' <summary>
    ''' fStatus and fTaskType are typed as StatusEnum and EMTankTask here, and both cross the
    ''' contract as Integer.
    ''' </summary>
    Property fTaskType As EMTankTask
    Property fTaskUserType As String
    Property fTGSVChange As Decimal
    Property fTotalMassChange As Decimal
    Property fUserData1 As String
    Property fUserData2 As String
    Property fUserData3 As String
    Property fWaste As Decimal
    ''' <summary>
    ''' Readings for the reports: the end snapshot's values and, with "Before", the begin
    ''' snapshot's.
    ''' </summary>
    ReadOnly Property mLevel As Decimal?
    ReadOnly Property mTemperature As Decimal?
    ReadOnly Property fVapourTem As Decimal?
    ReadOnly Property mRefDensity As Decimal?
    ReadOnly Property fMoistrue As Decimal?
    ReadOnly Property mVCF As Decimal?
    ReadOnly Property fHYCorrectionVol As Decimal?
    ReadOnly Property fGTOV As Decimal?
    ReadOnly Property mTOV As Decimal?
    ReadOnly Property mWaterVolume As Decimal?
    ReadOnly Property mWeightInAir As Decimal?
    ReadOnly Property mWeightInVacuo As Decimal?
    ''' <summary>
    ''' ITankTaskDataContract declares none of these read-only readings. Across the boundary they
    ''' can therefore come only from mBeginSnapeData and mEndSnapeData.
    ''' </summary>
    ReadOnly Property mLevelBefore As Decimal?
    ReadOnly Property mTemperatureBefore As Decimal?
    ReadOnly Property mRefDensityBefore As Decimal?
    ReadOnly Property mVCFBefore As Decimal?
    ReadOnly Property mTOVBefore As Decimal?
    ReadOnly Property mWeightInAirBefore As Decimal?
    ReadOnly Property fManualEntryBefore As Boolean
    ReadOnly Property fManualEntryAfter As Boolean
End Interface

Public Interface ITankTaskManagerAddInView
    ''' <summary>
    ''' Beginning and ending a task each take the app Guid, the task and one snapshot: the snapshot
    ''' taken before for addTaskByRealData and the one taken after for endTaskByRealData.
    ''' </summary>
    Function addTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataAddInView, pSnapeDataBefore As ITankSnapeDataAddInView) As SuccessFailResult
    Function endTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataAddInView, pSnapeDataAfter As ITankSnapeDataAddInView) As SuccessFailResult
    Function saveTask(pTaskData As ITankTaskDataAddInView) As SuccessFailResult
    Function calcChange(pTaskData As ITankTaskDataAddInView) As SuccessFailResult
    ''' <summary>
    ''' Both getLastTaskFromDB and createNewTaskData are keyed on the app Guid and the tank Guid.
    ''' They return a SuccessFailResult, so the task data is only usable after the caller has
    ''' checked that result.
    ''' </summary>
    Function getLastTaskFromDB(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataAddInView)
    Function createNewTaskData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataAddInView)
    Function getSnapeFromDB(pSnapeGID As Guid) As SuccessFailResult(Of ITankSnapeDataAddInView)
    ''' <summary>
    ''' Unlike the other methods here, this one returns the snapshot directly, with no
    ''' SuccessFailResult around it.
    ''' </summary>
    Function createSnapeFromTankData(pTankData As ITankDataInfoAddInView) As ITankSnapeDataAddInView
    ''' <summary>
    ''' pReadLastWhenNotExist defaults to False here, but ITankTaskManagerContract declares it
    ''' without Optional. The adapter therefore always has to pass a value on explicitly.
    ''' </summary>
    Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date, Optional pReadLastWhenNotExist As Boolean = False) As SuccessFailResult(Of IList(Of ITankTaskDataAddInView))
End Interface

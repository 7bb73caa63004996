' Stands in for the main program's host objects in memory, so the add-in can run against tanks,
' tasks and a user without that program. FakeHost hands out one FakeTankFarm, one FakeTaskManager
' and one FakeUser; the farm and the task manager share the same tank list, so a task created for
' a tank GID finds that farm's tank. FakeTank.calculate turns a tank's live FakeTankData into
' volumes and masses, and FakeTankData.copyTo copies a reading into history records, snapshots and
' scratch tanks. When a task is saved with an end snapshot, FakeTaskManager.saveTask computes the
' level and mass change between its begin and end snapshots.
Imports System.Security.Principal
Imports DalnoLix.Contracts.Main


''' <summary>
''' A host for the add-in without the main program: a tank farm of a few tanks (volume from level
''' over a fixed area, VCF from temperature, mass from reference density), a task manager and a
''' history kept in memory, one logged-in user with every right, and the test database's
''' connection string. Built from the host views (DalnoLix.HostSide) that the host-side adapters call.
''' </summary>
Public Class FakeHost
    Implements IHostObjectHostView, IConnectionProvider

    ''' <summary>
    ''' Declared before mTasks on purpose: field initializers run in declaration order, and mTasks
    ''' is built from this farm, so swapping the two lines would pass Nothing to FakeTaskManager.
    ''' </summary>
    Public ReadOnly mFarm As New FakeTankFarm
    Public ReadOnly mTasks As New FakeTaskManager(mFarm)
    Public ReadOnly mUser As New FakeUser
    ''' <summary>
    ''' Filled by both addUserLog overloads as "type/module: title", so a test can check what the
    ''' add-in logged.
    ''' </summary>
    Public ReadOnly mUserLogs As New List(Of String)
    ''' <summary>
    ''' Filled by both saveDebugLog overloads as "source: text"; the exception overload stores the
    ''' whole exception string, stack trace included.
    ''' </summary>
    Public ReadOnly mDebugLogs As New List(Of String)
    ''' <summary>
    ''' The test database's connection string; every connection this class hands out is built from
    ''' it.
    ''' </summary>
    Public Property ConnectionString As String Implements IConnectionProvider.ConnectionString

    Public Sub New(pConnectionString As String)
        ConnectionString = pConnectionString
    End Sub

    Public Function getHostTankFarm() As IHostTankFarmHostView Implements IHostObjectHostView.getHostTankFarm
        Return mFarm
    End Function
    Public Function getTankTaskManager() As ITankTaskManager Implements IHostObjectHostView.getTankTaskManager
        Return mTasks
    End Function
    Public Function getUserManager() As IUserManager Implements IHostObjectHostView.getUserManager
        Return mUser
    End Function
    ''' <summary>
    ''' The host object doubles as the connection provider, so the add-in's connections come from
    ''' the members at the end of this class.
    ''' </summary>
    Public Function getConnectioProvider() As IConnectionProvider Implements IHostObjectHostView.getConnectioProvider
        Return Me
    End Function
    Public Function getProductList() As IList(Of Global.DalnoLix.HostSide.IProductEntity) Implements IHostObjectHostView.getProductList
        ' A new empty list on each call, so the add-in sees no products and changes to the
        ' returned list do not persist.
        Return New List(Of Global.DalnoLix.HostSide.IProductEntity)
    End Function
    Public Function getMDIForm() As IMDIForm Implements IHostObjectHostView.getMDIForm
        ' No MDI parent exists here; any caller that shows forms through it must cope with
        ' Nothing.
        Return Nothing
    End Function
    Public Function isDalnoLixMaster() As Boolean Implements IHostObjectHostView.isDalnoLixMaster
        Return True
    End Function
    Public Function isDBServer() As Boolean Implements IHostObjectHostView.isDBServer
        Return True
    End Function
    Public Function getGlobalProperty(pPropertyName As String) As String Implements IHostObjectHostView.getGlobalProperty
        Return ""
    End Function
    ''' <summary>
    ''' Writes the add-in's settings to the test database through AppDataProxy, the same store
    ''' AddInFixture reads with getOneOrNewJSON before exportConfig, so saved settings survive a
    ''' later read.
    ''' </summary>
    Public Function saveConfig(pKeyGID As Guid, pConfigName As String, pConfigJSON As String) As SuccessFailResult Implements IHostObjectHostView.saveConfig
        Return AppDataProxy.saveJSONObject(Of AppDataStorageDictionaryConfig)(pKeyGID, pConfigName, pConfigJSON, ConnectionString)
    End Function
    Public Sub updateControl(pKeyName As String, pControlName As String, pValue As String) Implements IHostObjectHostView.updateControl
    End Sub
    Public Sub saveDebugLog(pSender As Object, exp As Exception, pSourceInfo As String) Implements IHostObjectHostView.saveDebugLog
        ' The sender is dropped; only the source info and the exception text are kept.
        mDebugLogs.Add(pSourceInfo & ": " & exp.ToString)
    End Sub
    Public Sub saveDebugLog(pSender As Object, pInfo As String, pSourceInfo As String) Implements IHostObjectHostView.saveDebugLog
        mDebugLogs.Add(pSourceInfo & ": " & pInfo)
    End Sub
    Public Function isHalt() As Boolean Implements IHostObjectHostView.isHalt
        Return False
    End Function
    Public Sub addUserLog(pType As Integer, pModule As Integer, pLogTitle As String) Implements IHostObjectHostView.addUserLog
        mUserLogs.Add(pType & "/" & pModule & ": " & pLogTitle)
    End Sub
    ''' <summary>
    ''' The richer overload keeps only type, module and title (the enums cast to their integer
    ''' values); the user and old/new values are dropped, so both overloads leave entries in the
    ''' same format.
    ''' </summary>
    Public Sub addUserLog(pType As EMLogType, pModule As ExtendModuleEnum, pLogTitle As String, pAccessUser As String, pOldValue As String, pNewValue As String) Implements IHostObjectHostView.addUserLog
        addUserLog(CInt(pType), CInt(pModule), pLogTitle)
    End Sub
    ''' <summary>
    ''' Messages and system logs are discarded; tests see user-facing messages only through message
    ''' boxes.
    ''' </summary>
    Public Sub addSystemLog(pType As Integer, pModule As Integer, pLogTitle As String) Implements IHostObjectHostView.addSystemLog
    End Sub
    Public Sub addMessage(pMessage As String, pClassGID As Guid, pType As Integer, pShowType As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addMessage
    End Sub
    Public Sub addMessage(pMessage As String, pType As Integer, pShowType As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addMessage
    End Sub
    Public Sub addBoxMessage(pMessage As String, pType As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addBoxMessage
    End Sub

    Public Function ConnectionSetup() As Boolean Implements IConnectionProvider.ConnectionSetup
        Return True
    End Function
    Public ReadOnly Property Connection As Data.SqlClient.SqlConnection Implements IConnectionProvider.Connection
        Get
            ' A new, unopened connection on every read of the property; the caller owns it and
            ' must open and close it.
            Return New Data.SqlClient.SqlConnection(ConnectionString)
        End Get
    End Property
    ''' <summary>
    ''' Only closes; the connection object is not disposed here.
    ''' </summary>
    Public Sub CloseNewConnection(pConnection As Data.SqlClient.SqlConnection) Implements IConnectionProvider.CloseNewConnection
        pConnection.Close()
    End Sub
    ''' <summary>
    ''' Opens a fresh connection and wraps it as a success. If the server is unreachable, Open
    ''' throws and the exception reaches the caller instead of a fail result.
    ''' </summary>
    Public Function GetSafeAndActiveConnection() As ISuccessFailResult(Of Data.SqlClient.SqlConnection) Implements IConnectionProvider.GetSafeAndActiveConnection
        Dim tConnection = Connection
        tConnection.Open()
        Return New SuccessFailResult(Of Data.SqlClient.SqlConnection)(EMSuccessFail.resultSuccess, tConnection)
    End Function
End Class

''' <summary>
''' One logged-in operator with every right.
''' </summary>
Public Class FakeUser
    Implements IUserManager, IRightManager

    ''' <summary>
    ''' A new GUID per FakeUser, so the user's GID differs from one test run to the next.
    ''' </summary>
    Public ReadOnly mUserGID As Guid = Guid.NewGuid
    Public Property mUserName As String = "tester"

    Public ReadOnly Property isLogin As Boolean Implements IUserManager.isLogin
        Get
            Return True
        End Get
    End Property
    Public Function getUserGID() As Guid Implements IUserManager.getUserGID
        Return mUserGID
    End Function
    Public Function getUserName() As String Implements IUserManager.getUserName
        Return mUserName
    End Function
    Public Function getUserGroup() As String Implements IUserManager.getUserGroup
        Return "admin"
    End Function
    ''' <summary>
    ''' Logging out changes nothing: isLogin stays True afterwards.
    ''' </summary>
    Public Function logout(exitApplication As Boolean) As ISuccessFailResult Implements IUserManager.logout
        Return SuccessFailResult.mSuccessResult
    End Function
    Public Function getRightManager() As IRightManager Implements IUserManager.getRightManager
        Return Me
    End Function
    ''' <summary>
    ''' A one-entry map from this user's GID to its name, enough for the add-in to resolve its own
    ''' operator.
    ''' </summary>
    Public Function getUserGIDNameDict() As ISuccessFailResult(Of Dictionary(Of Guid, String)) Implements IUserManager.getUserGIDNameDict
        Return New SuccessFailResult(Of Dictionary(Of Guid, String))(EMSuccessFail.resultSuccess, New Dictionary(Of Guid, String) From {{mUserGID, mUserName}})
    End Function
    Public ReadOnly Property Identity As IIdentity Implements IPrincipal.Identity
        Get
            ' A new GenericIdentity on each call, named after mUserName as it is at that moment.
            Return New GenericIdentity(mUserName)
        End Get
    End Property
    Public Function IsInRole(role As String) As Boolean Implements IPrincipal.IsInRole
        Return True
    End Function

    ''' <summary>
    ''' Every right is granted, so this never disables: the control ends enabled when
    ''' pIgnoreEnableState is True and otherwise keeps the state it already had.
    ''' </summary>
    Public Sub setControlEnable(pControl As Control, Optional pIgnoreEnableState As Boolean = False) Implements IRightManager.setControlEnable
        pControl.Enabled = pIgnoreEnableState OrElse pControl.Enabled
    End Sub
    Public Sub setControlEnable(pControl As DevComponents.DotNetBar.ButtonItem, Optional pIgnoreEnableState As Boolean = False) Implements IRightManager.setControlEnable
        pControl.Enabled = pIgnoreEnableState OrElse pControl.Enabled
    End Sub
    ''' <summary>
    ''' Both purview checks always grant, whatever the key.
    ''' </summary>
    Public Function checkPurview(pRightKey As String) As Boolean Implements IRightManager.checkPurview
        Return True
    End Function
    Public Function checkPurviewWR(pRightKey As String) As IYesNoResult Implements IRightManager.checkPurviewWR
        Return YesNoResult.mYesResult
    End Function
    ''' <summary>
    ''' Right definitions are accepted and ignored.
    ''' </summary>
    Public Function addModulRightDefine(pXMLString As String, pModuleName As String) As ISuccessFailResult Implements IRightManager.addModulRightDefine
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' The tanks, and the history the add-in saves (all tanks at once, keyed by its user data).
''' </summary>
Public Class FakeTankFarm
    Implements IHostTankFarmHostView

    ''' <summary>
    ''' The tanks in the order added; their position fixes mTankIndex and the order of every list
    ''' the farm returns.
    ''' </summary>
    Public ReadOnly mTanks As New List(Of FakeTank)
    ''' <summary>
    ''' The saved history of all tanks, appended by FakeTank.saveHistoryDataForApp through
    ''' addHistory.
    ''' </summary>
    Public ReadOnly mHistory As New List(Of FakeTankData)

    ''' <summary>
    ''' The tank's index is its 1-based position (the first tank added gets 1) and its GID is new.
    ''' The live data is calculated before the tank joins the list, so the host views never show an
    ''' uncalculated tank. Example, T02 (80 m², 6000 mm, 25 °C, 850 → 830 kg/m³): 480 m³, VCF
    ''' 0.99575, weight in air 396.181.
    ''' </summary>
    Public Function addTank(pName As String, pArea As Decimal, pLevel As Decimal, pTemperature As Decimal, pRefDensity As Decimal) As FakeTank
        Dim tTank As New FakeTank(New FakeTankConfig With {.mTankGID = Guid.NewGuid, .mTankName = pName, .mTankIndex = mTanks.Count + 1, .mArea = pArea}, Me)
        With tTank.mLiveData
            .mLevel = pLevel
            .mTemperature = pTemperature
            .mRefDensity = pRefDensity
            .mWaterLevel = 0
            ' The reading's time is when the tank was added; nothing here updates it later.
            .mUpdateTime = Now
        End With
        tTank.calculate()
        mTanks.Add(tTank)
        Return tTank
    End Function

    ''' <summary>
    ''' Each tank's live data object itself, not a copy, so the add-in sees later changes to a tank.
    ''' </summary>
    Public Function getTankDataList() As IList(Of ITankDataInfoHostView) Implements IHostTankFarmHostView.getTankDataList
        Return mTanks.Select(Function(p) CType(p.mLiveData, ITankDataInfoHostView)).ToList
    End Function
    Public Function getTankConfigList() As IList(Of ITankConfigInfoHostView) Implements IHostTankFarmHostView.getTankConfigList
        Return mTanks.Select(Function(p) CType(p.mTankConfig, ITankConfigInfoHostView)).ToList
    End Function
    Public Function getTankInfoList() As IList(Of ITankInfoHostView) Implements IHostTankFarmHostView.getTankInfoList
        Return mTanks.Cast(Of ITankInfoHostView).ToList
    End Function
    Public Function getGaugeDataList() As IList(Of Global.DalnoLix.Contracts.TankMonitor.IGaugeDataHostView) Implements IHostTankFarmHostView.getGaugeDataList
        Return New List(Of Global.DalnoLix.Contracts.TankMonitor.IGaugeDataHostView)
    End Function
    Public Function getTankInfoByGID(pObjectGID As Guid) As ITankInfoHostView Implements IHostTankFarmHostView.getTankInfoByGID
        ' Returns Nothing for an unknown GID.
        Return mTanks.FirstOrDefault(Function(p) p.mGID = pObjectGID)
    End Function
    ''' <summary>
    ''' A new tank object over a copy of the live data, for calculating without touching the tank.
    ''' </summary>
    Public Function getNewTankByGID(pObjectGID As Guid) As ITankInfoHostView Implements IHostTankFarmHostView.getNewTankByGID
        ' Finds the tank by GID and builds a second FakeTank that shares the same config object
        ' but owns a copy of the live data, so calculating on the copy (with the add-in's own
        ' level, temperature and density) leaves the farm's tank untouched.
        Dim tTank = mTanks.FirstOrDefault(Function(p) p.mGID = pObjectGID)
        ' An unknown GID gives Nothing, not a failure result.
        If tTank Is Nothing Then Return Nothing
        Dim tNew As New FakeTank(tTank.mTankConfig, Me)
        tTank.mLiveData.copyTo(tNew.mLiveData)
        Return tNew
    End Function
    ''' <summary>
    ''' Saves every tank, not just one, each record carrying the same app GID and user data; each
    ''' tank stamps its own Now, so save times within one call can differ by a few ticks.
    ''' </summary>
    Public Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) Implements IHostTankFarmHostView.saveHistoryDataForApp
        For Each tTank In mTanks
            tTank.saveHistoryDataForApp(pAppGID, pUserData1, pUserData2, pUserData3)
        Next
    End Sub
    ''' <summary>
    ''' Filters by app GID, tank GIDs and save time, both ends inclusive; the result keeps insertion
    ''' order and is always a success, possibly empty.
    ''' </summary>
    Public Function getHistoryList(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date) As SuccessFailResult(Of IList(Of ITankHistoryHostView)) Implements IHostTankFarmHostView.getHistoryList
        Dim tList As IList(Of ITankHistoryHostView) = mHistory.Where(Function(p) p.fAppGID = pAppGID AndAlso pTankGIDList.Contains(p.mTankGID) AndAlso p.fSaveTime >= pBeginTime AndAlso p.fSaveTime <= pEndTime).Cast(Of ITankHistoryHostView).ToList
        Return New SuccessFailResult(Of IList(Of ITankHistoryHostView))(EMSuccessFail.resultSuccess, tList)
    End Function

    ''' <summary>
    ''' Friend so that only tanks in this assembly append to the history.
    ''' </summary>
    Friend Sub addHistory(pData As FakeTankData)
        mHistory.Add(pData)
    End Sub
End Class

''' <summary>
''' Tank settings. Heights are in mm (20000 = 20 m), and mVolumeAll is area × 20 m, so a 50 m² tank
''' holds 1000 m³. Properties without initializers stay at their defaults (empty GUID, zero volumes,
''' False).
''' </summary>
Public Class FakeTankConfig
    Implements ITankConfigInfoHostView

    ''' <summary>
    ''' Cross-section in m²: volume (m³) = level (mm) / 1000 × area.
    ''' </summary>
    Public mArea As Decimal
    Public Property mTankGID As Guid Implements ITankConfigInfoHostView.mTankGID
    Public Property mTankName As String Implements ITankConfigInfoHostView.mTankName
    Public Property mTankIndex As Integer Implements ITankConfigInfoHostView.mTankIndex
    Public ReadOnly Property mProductGID As Guid Implements ITankConfigInfoHostView.mProductGID
    Public ReadOnly Property mVolumeAll As Decimal Implements ITankConfigInfoHostView.mVolumeAll
        Get
            ' The full volume is the area times the 20 m full height, matching mHeightAll.
            Return mArea * 20
        End Get
    End Property
    Public ReadOnly Property mVolumeHSafe As Decimal Implements ITankConfigInfoHostView.mVolumeHSafe
    Public ReadOnly Property mVolumeLSafe As Decimal Implements ITankConfigInfoHostView.mVolumeLSafe
    Public ReadOnly Property mVolumeZeroLevel As Decimal Implements ITankConfigInfoHostView.mVolumeZeroLevel
    Public ReadOnly Property mHeightAll As Decimal = 20000 Implements ITankConfigInfoHostView.mHeightAll
    ''' <summary>
    ''' The 18000 and 500 mm safe heights are the same values FakeTank reports as its max and min
    ''' safe heights.
    ''' </summary>
    Public ReadOnly Property mHeightHSafe As Decimal = 18000 Implements ITankConfigInfoHostView.mHeightHSafe
    Public ReadOnly Property mHeightLSafe As Decimal = 500 Implements ITankConfigInfoHostView.mHeightLSafe
    Public ReadOnly Property mVolumeTableVersion As String = "1" Implements ITankConfigInfoHostView.mVolumeTableVersion
    Public ReadOnly Property mTankStatus As StatusEnum = StatusEnum.g_eNatural Implements ITankConfigInfoHostView.mTankStatus
    Public ReadOnly Property emptyLock As Boolean Implements ITankConfigInfoHostView.emptyLock
End Class

''' <summary>
''' A tank: a config plus one live data object; it calculates its own readings and writes history
''' into the farm that created it.
''' </summary>
Public Class FakeTank
    Implements ITankInfoHostView

    Public ReadOnly mTankConfig As FakeTankConfig
    Public ReadOnly mLiveData As New FakeTankData
    Private ReadOnly _Farm As FakeTankFarm

    ''' <summary>
    ''' Copies GID and name from the config into the live data and fixes the product name; all tanks
    ''' carry that same product.
    ''' </summary>
    Public Sub New(pConfig As FakeTankConfig, pFarm As FakeTankFarm)
        mTankConfig = pConfig
        _Farm = pFarm
        mLiveData.mTankGID = pConfig.mTankGID
        mLiveData.mTankName = pConfig.mTankName
        mLiveData.mProductName = "0# diesel"
    End Sub

    Public ReadOnly Property mConfig As ITankConfigInfoHostView Implements ITankInfoHostView.mConfig
        Get
            Return mTankConfig
        End Get
    End Property
    Public ReadOnly Property mData As ITankDataInfoHostView Implements ITankInfoHostView.mData
        Get
            Return mLiveData
        End Get
    End Property
    Public ReadOnly Property mMeasureType As String = "manual" Implements ITankInfoHostView.mMeasureType
    Public ReadOnly Property mGID As Guid Implements ITankInfoHostView.mGID
        Get
            Return mTankConfig.mTankGID
        End Get
    End Property
    Public ReadOnly Property mTankName As String Implements ITankInfoHostView.mTankName
        Get
            Return mTankConfig.mTankName
        End Get
    End Property
    ''' <summary>
    ''' Both the true and the set run state come from the live data's mRunStatus, which starts as
    ''' still.
    ''' </summary>
    Public Function getRunStatusTruly() As EnumTankWorkState Implements ITankInfoHostView.getRunStatusTruly
        Return mLiveData.mRunStatus
    End Function
    Public ReadOnly Property mRunStateSet As EnumTankWorkState Implements ITankInfoHostView.mRunStateSet
        Get
            Return mLiveData.mRunStatus
        End Get
    End Property
    Public ReadOnly Property mTankMinSafeHeight As Double = 500 Implements ITankInfoHostView.mTankMinSafeHeight
    Public ReadOnly Property mTankMaxSafeHeight As Double = 18000 Implements ITankInfoHostView.mTankMaxSafeHeight
    ''' <summary>
    ''' Left unset (Nothing): no servo measurement time is ever given.
    ''' </summary>
    Public ReadOnly Property fServoMeasureTime As Date? Implements ITankInfoHostView.fServoMeasureTime

    ''' <summary>
    ''' Volumes and masses from level, water level, temperature and reference density (kg/m³).
    ''' </summary>
    Public Function calculate() As SuccessFailResult Implements ITankInfoHostView.calculate
        ' Volume is level (mm) / 1000 × area; water is subtracted and VCF is 1 − 0.00085 × (T −
        ' 20), to 5 places. Example, level 10000 mm, area 50, 20 °C, 850 kg/m³: TOV 500, VCF 1,
        ' GSV 500, weight in vacuo 425, weight in air 500 × 848.9 / 1000 = 424.45. At 8000 mm it
        ' gives 339.56.
        With mLiveData
            ' Without a level or a reference density there is nothing to calculate, and the old
            ' results stay in the live data.
            If .mLevel Is Nothing OrElse .mRefDensity Is Nothing Then Return SuccessFailResult.createFailResult("no level or density")
            Dim tTOV As Decimal = .mLevel.Value / 1000D * mTankConfig.mArea
            ' A missing water level counts as 0, so the whole volume is product.
            Dim tWater As Decimal = .mWaterLevel.GetValueOrDefault / 1000D * mTankConfig.mArea
            ' A missing temperature counts as 0 °C, giving VCF 1 − 0.00085 × (−20) = 1.017 rather
            ' than a failure.
            Dim tVCF As Decimal = Math.Round(1D - 0.00085D * (.mTemperature.GetValueOrDefault - 20D), 5)
            .fGTOV = Math.Round(tTOV, 3)
            .mWaterVolume = Math.Round(tWater, 3)
            ' Net of water: with 200 mm water in a 50 m² tank, 10 m³ leave the 500 m³ gross and
            ' TOV becomes 490.
            .mTOV = Math.Round(tTOV - tWater, 3)
            ' No shell or other correction is modelled: the corrected and observed volumes equal
            ' TOV, and NSV and TGSV equal GSV.
            .fHYCorrectionVol = .mTOV
            .fGOV = .mTOV
            .mVCF = tVCF
            .fGSV = Math.Round(.mTOV.Value * tVCF, 3)
            .mNSV = .fGSV
            .mTGSV = .fGSV
            ' Observed density is the reference density times VCF, to 1 place: 830 × 0.99575 =
            ' 826.4725 → 826.5.
            .mObsDensity = Math.Round(.mRefDensity.Value * tVCF, 1)
            .mWeightInVacuo = Math.Round(.fGSV.Value * .mRefDensity.Value / 1000D, 3)
            ' Weight in air subtracts 1.1 kg/m³ from the reference density before multiplying, so
            ' it is always a little below the weight in vacuo (424.45 against 425 for 500 m³ at
            ' 850).
            .mWeightInAir = Math.Round(.fGSV.Value * (.mRefDensity.Value - 1.1D) / 1000D, 3)
            .fGrossWeight = .mWeightInAir
        End With
        Return SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' No events are raised; the add-in's listeners are never called back.
    ''' </summary>
    Public Sub raiseEventTankDataChanged(pValueType As EMTankDataChanged) Implements ITankInfoHostView.raiseEventTankDataChanged
    End Sub
    ''' <summary>
    ''' A history record is a copy of the live data as it is now, stamped with app GID, save time
    ''' and user data; the farm's history list receives it.
    ''' </summary>
    Public Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) Implements ITankInfoHostView.saveHistoryDataForApp
        Dim tHistory As New FakeTankData
        mLiveData.copyTo(tHistory)
        tHistory.fAppGID = pAppGID
        tHistory.fSaveTime = Now
        tHistory.fUserData1 = pUserData1
        tHistory.fUserData2 = pUserData2
        tHistory.fUserData3 = pUserData3
        _Farm.addHistory(tHistory)
    End Sub
    ''' <summary>
    ''' Always "no history" with resultDoNothing; it does not look into the farm's history list.
    ''' </summary>
    Public Function getHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) As SuccessFailResult(Of ITankHistoryHostView) Implements ITankInfoHostView.getHistoryDataForApp
        Return New SuccessFailResult(Of ITankHistoryHostView)(EMSuccessFail.resultDoNothing, "no history")
    End Function
    ''' <summary>
    ''' Manual values are refused without change; tests set readings through the live data or
    ''' through the add-in's own copies.
    ''' </summary>
    Public Function setManualValueForAddin(pValueType As Integer, pNewValue As Decimal) As SuccessFailResult Implements ITankInfoHostView.setManualValueForAddin
        Return SuccessFailResult.mDoNothingResult
    End Function
    Public Function setAllZeroForEmptyFixed() As SuccessFailResult Implements ITankInfoHostView.setAllZeroForEmptyFixed
        Return SuccessFailResult.mDoNothingResult
    End Function
End Class

''' <summary>
''' Tank data; as history and snapshot it carries the save fields too.
''' </summary>
Public Class FakeTankData
    Implements ITankSnapeDataHostView

    ''' <summary>
    ''' The live reading and, through the added f fields, a history record or a task snapshot; one
    ''' class serves all three, so copyTo can move data between them.
    ''' </summary>
    Public Property mTankGID As Guid Implements ITankDataInfoHostView.mTankGID
    Public Property mTankName As String Implements ITankDataInfoHostView.mTankName
    Public Property mProductName As String Implements ITankDataInfoHostView.mProductName
    Public Property mProductIndex As Integer Implements ITankDataInfoHostView.mProductIndex
    Public Property mLevel As Decimal? Implements ITankDataInfoHostView.mLevel
    Public Property mWaterLevel As Decimal? Implements ITankDataInfoHostView.mWaterLevel
    Public Property mTemperature As Decimal? Implements ITankDataInfoHostView.mTemperature
    Public Property fTambient As Decimal? Implements ITankDataInfoHostView.fTambient
    Public Property mObsTemperature As Decimal? Implements ITankDataInfoHostView.mObsTemperature
    Public Property mObsDensity As Decimal? Implements ITankDataInfoHostView.mObsDensity
    Public Property mRefDensity As Decimal? Implements ITankDataInfoHostView.mRefDensity
    Public Property mP1 As Decimal? Implements ITankDataInfoHostView.mP1
    Public Property mP2 As Decimal? Implements ITankDataInfoHostView.mP2
    Public Property mP3 As Decimal? Implements ITankDataInfoHostView.mP3
    Public Property fVapourTem As Decimal? Implements ITankDataInfoHostView.fVapourTem
    Public Property fMoistrue As Decimal? Implements ITankDataInfoHostView.fMoistrue
    Public Property fGTOV As Decimal? Implements ITankDataInfoHostView.fGTOV
    Public Property fHYCorrectionVol As Decimal? Implements ITankDataInfoHostView.fHYCorrectionVol
    Public Property mTOV As Decimal? Implements ITankDataInfoHostView.mTOV
    Public Property mWaterVolume As Decimal? Implements ITankDataInfoHostView.mWaterVolume
    Public Property fGOV As Decimal? Implements ITankDataInfoHostView.fGOV
    Public Property mVCF As Decimal? Implements ITankDataInfoHostView.mVCF
    Public Property fGSV As Decimal? Implements ITankDataInfoHostView.fGSV
    Public Property mNSV As Decimal? Implements ITankDataInfoHostView.mNSV
    Public Property mTGSV As Decimal? Implements ITankDataInfoHostView.mTGSV
    Public Property mAvaiableRoom As Decimal? Implements ITankDataInfoHostView.mAvaiableRoom
    Public Property mAvaiableProduct As Decimal? Implements ITankDataInfoHostView.mAvaiableProduct
    Public Property fGrossWeight As Decimal? Implements ITankDataInfoHostView.fGrossWeight
    Public Property mWeightInAir As Decimal? Implements ITankDataInfoHostView.mWeightInAir
    Public Property mWeightInVacuo As Decimal? Implements ITankDataInfoHostView.mWeightInVacuo
    ''' <summary>
    ''' A new reading starts still, which is also what FakeTank reports as its run state.
    ''' </summary>
    Public Property mRunStatus As EnumTankWorkState = EnumTankWorkState.still Implements ITankDataInfoHostView.mRunStatus
    Public Property mUpdateTime As Date Implements ITankDataInfoHostView.mUpdateTime
    Public Property fUserData1 As String Implements ITankDataInfoHostView.fUserData1
    Public Property fUserData2 As String Implements ITankDataInfoHostView.fUserData2
    Public Property fUserData3 As String Implements ITankDataInfoHostView.fUserData3
    Public Property fAppGID As Guid Implements ITankHistoryHostView.fAppGID
    Public Property fSaveType As EMHistorySaveType Implements ITankHistoryHostView.fSaveType
    Public Property fSaveTime As Date Implements ITankHistoryHostView.fSaveTime
    Public Property fMainGID As Guid Implements ITankSnapeDataHostView.fMainGID
    Public Property fManualEntry As Boolean Implements ITankSnapeDataHostView.fManualEntry
    Public Property fSnapeGID As Guid Implements ITankSnapeDataHostView.fSnapeGID
    Public Property fTankGID As Guid Implements ITankSnapeDataHostView.fTankGID
    ''' <summary>
    ''' Read-only and so skipped by copyTo; every instance keeps "".
    ''' </summary>
    Public ReadOnly Property fLevelStatusMessage As String = "" Implements ITankSnapeDataHostView.fLevelStatusMessage

    ''' <summary>
    ''' Every level reading reports the common status.
    ''' </summary>
    Public Function getLevelStatus() As EMDataStatus Implements ITankDataInfoHostView.getLevelStatus
        Return EMDataStatus.commonStatus
    End Function

    ''' <summary>
    ''' A copy through copyTo, so the snapshot can change without touching the original.
    ''' </summary>
    Public Function cloneSnapeData() As ITankSnapeDataHostView Implements ITankSnapeDataHostView.cloneSnapeData
        Dim tCopy As New FakeTankData
        copyTo(tCopy)
        Return tCopy
    End Function

    ''' <summary>
    ''' Copies every public writable property by reflection, the save and snapshot fields included,
    ''' so a copy also carries the source's GIDs and times until the caller overwrites them. All
    ''' properties are value types, nullables or strings, so the copy shares no mutable state.
    ''' fLevelStatusMessage is read-only and is skipped.
    ''' </summary>
    Public Sub copyTo(pTarget As FakeTankData)
        For Each tProperty In GetType(FakeTankData).GetProperties()
            If tProperty.CanWrite Then tProperty.SetValue(pTarget, tProperty.GetValue(Me))
        Next
    End Sub
End Class

''' <summary>
''' A task record with no logic of its own; FakeTaskManager and the add-in fill its fields.
''' </summary>
Public Class FakeTask
    Implements ITankTaskDataHostView

    Public Property mBeginSnapeData As ITankSnapeDataHostView Implements ITankTaskDataHostView.mBeginSnapeData
    Public Property mEndSnapeData As ITankSnapeDataHostView Implements ITankTaskDataHostView.mEndSnapeData
    Public Property fAutoBegin As Boolean Implements ITankTaskDataHostView.fAutoBegin
    Public Property fAutoEnd As Boolean Implements ITankTaskDataHostView.fAutoEnd
    Public Property fAutoTask As Boolean Implements ITankTaskDataHostView.fAutoTask
    Public Property fBeginOperator As String Implements ITankTaskDataHostView.fBeginOperator
    Public Property fBeginSubGID As Guid Implements ITankTaskDataHostView.fBeginSubGID
    Public Property fBeginTime As Date Implements ITankTaskDataHostView.fBeginTime
    Public Property fBookAmount As Decimal? Implements ITankTaskDataHostView.fBookAmount
    Public Property fBookCode As String Implements ITankTaskDataHostView.fBookCode
    Public Property fBookByFieldType As String Implements ITankTaskDataHostView.fBookByFieldType
    Public Property fContextGID As Guid Implements ITankTaskDataHostView.fContextGID
    Public Property fContextTank As String Implements ITankTaskDataHostView.fContextTank
    Public Property fStatus As StatusEnum Implements ITankTaskDataHostView.fStatus
    Public Property fEndOperator As String Implements ITankTaskDataHostView.fEndOperator
    Public Property fEndSubGID As Guid Implements ITankTaskDataHostView.fEndSubGID
    Public Property fEndTime As Date? Implements ITankTaskDataHostView.fEndTime
    Public Property fGID As Guid Implements ITankTaskDataHostView.fGID
    Public Property fGOVChange As Decimal Implements ITankTaskDataHostView.fGOVChange
    Public Property fGSVChange As Decimal Implements ITankTaskDataHostView.fGSVChange
    Public Property fLevelChange As Decimal Implements ITankTaskDataHostView.fLevelChange
    Public Property fMassInAirChange As Decimal Implements ITankTaskDataHostView.fMassInAirChange
    Public Property fNSVChange As Decimal Implements ITankTaskDataHostView.fNSVChange
    Public Property fproductDensityChange As Decimal Implements ITankTaskDataHostView.fproductDensityChange
    Public Property fProductName As String Implements ITankTaskDataHostView.fProductName
    Public Property fProductTemChange As Decimal Implements ITankTaskDataHostView.fProductTemChange
    Public Property fRemark As String Implements ITankTaskDataHostView.fRemark
    Public Property fRemindGID As Guid? Implements ITankTaskDataHostView.fRemindGID
    Public Property fTankGID As Guid Implements ITankTaskDataHostView.fTankGID
    Public Property fTankName As String Implements ITankTaskDataHostView.fTankName
    Public Property fTaskObject As String Implements ITankTaskDataHostView.fTaskObject
    Public Property fAppGID As Guid Implements ITankTaskDataHostView.fAppGID
    Public Property fTaskPassword As String Implements ITankTaskDataHostView.fTaskPassword
    Public Property fTaskType As EMTankTask Implements ITankTaskDataHostView.fTaskType
    Public Property fTaskUserType As String Implements ITankTaskDataHostView.fTaskUserType
    Public Property fTGSVChange As Decimal Implements ITankTaskDataHostView.fTGSVChange
    Public Property fTotalMassChange As Decimal Implements ITankTaskDataHostView.fTotalMassChange
    Public Property fUserData1 As String Implements ITankTaskDataHostView.fUserData1
    Public Property fUserData2 As String Implements ITankTaskDataHostView.fUserData2
    Public Property fUserData3 As String Implements ITankTaskDataHostView.fUserData3
    Public Property fWaste As Decimal Implements ITankTaskDataHostView.fWaste
End Class

''' <summary>
''' Tasks in memory: the last task of a tank, new tasks, saving (with the mass change between the
''' snapshots), closed tasks by begin time.
''' </summary>
Public Class FakeTaskManager
    Implements ITankTaskManager

    ''' <summary>
    ''' Every task saved, in the order first saved; tests read the last one to check what the add-in
    ''' recorded.
    ''' </summary>
    Public ReadOnly mTaskList As New List(Of FakeTask)
    ''' <summary>
    ''' The same farm as the host's, so new tasks find the tanks the fixture added.
    ''' </summary>
    Private ReadOnly _Farm As FakeTankFarm

    Public Sub New(pFarm As FakeTankFarm)
        _Farm = pFarm
    End Sub

    Public Function getLastTaskFromDB(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView) Implements ITankTaskManager.getLastTaskFromDB
        ' The latest task by begin time for this app and tank; ties keep list order, so the later
        ' saved one wins.
        Dim tTask = mTaskList.Where(Function(p) p.fAppGID = pAppGID AndAlso p.fTankGID = pTankGID).OrderBy(Function(p) p.fBeginTime).LastOrDefault
        ' No task yet gives resultDoNothing, which is not a failure.
        If tTask Is Nothing Then Return New SuccessFailResult(Of ITankTaskDataHostView)(EMSuccessFail.resultDoNothing, "no task")
        Return New SuccessFailResult(Of ITankTaskDataHostView)(EMSuccessFail.resultSuccess, tTask)
    End Function

    ''' <summary>
    ''' The task is only built, not stored: it joins mTaskList when saveTask is called. It starts
    ''' with status g_eNatural, the tank's name and product, and the current time as begin time.
    ''' </summary>
    Public Function createNewTaskData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView) Implements ITankTaskManager.createNewTaskData
        Dim tTank = _Farm.mTanks.FirstOrDefault(Function(p) p.mGID = pTankGID)
        ' An unknown tank is a failure, unlike getLastTaskFromDB's do-nothing.
        If tTank Is Nothing Then Return New SuccessFailResult(Of ITankTaskDataHostView)(EMSuccessFail.resultFail, "no tank")
        Return New SuccessFailResult(Of ITankTaskDataHostView)(EMSuccessFail.resultSuccess, New FakeTask With {
            .fGID = Guid.NewGuid, .fAppGID = pAppGID, .fTankGID = pTankGID, .fTankName = tTank.mTankName,
            .fProductName = tTank.mLiveData.mProductName, .fBeginTime = Now, .fBeginOperator = "tester", .fStatus = StatusEnum.g_eNatural})
    End Function

    Public Function saveTask(pTaskData As ITankTaskDataHostView) As SuccessFailResult Implements ITankTaskManager.saveTask
        ' Needs a FakeTask: any other implementation fails this conversion with an
        ' InvalidCastException.
        Dim tTask As FakeTask = pTaskData
        ' The change is computed only once an end snapshot exists and it came from a different
        ' sub-reading than the begin; with equal sub GIDs the earlier change values stay.
        If pTaskData.mEndSnapeData IsNot Nothing AndAlso pTaskData.fEndSubGID <> pTaskData.fBeginSubGID Then calcChange(pTaskData)
        ' Saving is by reference: saving the same object again updates it in place without a
        ' second entry, but a different object with the same fGID would be added.
        If Not mTaskList.Contains(tTask) Then mTaskList.Add(tTask)
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' End minus begin, so a drop is negative: 339.56 − 424.45 gives a mass change of −84.89. Only
    ''' level and weight in air are computed; the other change fields stay as they are. Both
    ''' snapshots must be set, or this throws.
    ''' </summary>
    Public Function calcChange(pTaskData As ITankTaskDataHostView) As SuccessFailResult Implements ITankTaskManager.calcChange
        With pTaskData
            .fLevelChange = .mEndSnapeData.mLevel.GetValueOrDefault - .mBeginSnapeData.mLevel.GetValueOrDefault
            .fMassInAirChange = .mEndSnapeData.mWeightInAir.GetValueOrDefault - .mBeginSnapeData.mWeightInAir.GetValueOrDefault
        End With
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' The tank data must be a FakeTankData. The snapshot is a full copy with a new snapshot GID,
    ''' the tank's GID and the current time, so later changes to the tank do not reach it.
    ''' </summary>
    Public Function createSnapeFromTankData(pTankData As ITankDataInfoHostView) As ITankSnapeDataHostView Implements ITankTaskManager.createSnapeFromTankData
        Dim tSnape As New FakeTankData
        DirectCast(pTankData, FakeTankData).copyTo(tSnape)
        tSnape.fSnapeGID = Guid.NewGuid
        tSnape.fTankGID = pTankData.mTankGID
        tSnape.fSaveTime = Now
        Return tSnape
    End Function

    Public Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date, pReadLastWhenNotExist As Boolean) As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) Implements ITankTaskManager.getTaskListFromDB
        ' Only tasks with status g_eComplete whose begin time lies in the range, both ends
        ' inclusive, newest first; the result is always a success, possibly empty.
        Dim tList As IList(Of ITankTaskDataHostView) = mTaskList.Where(Function(p) p.fAppGID = pAppGID AndAlso pTankGIDList.Contains(p.fTankGID) AndAlso p.fStatus = StatusEnum.g_eComplete AndAlso p.fBeginTime >= pBeginTime AndAlso p.fBeginTime <= pEndTime).OrderByDescending(Function(p) p.fBeginTime).Cast(Of ITankTaskDataHostView).ToList
        Return New SuccessFailResult(Of IList(Of ITankTaskDataHostView))(EMSuccessFail.resultSuccess, tList)
    End Function

    ''' <summary>
    ''' The members from here on throw NotSupportedException, so any add-in path that reaches them
    ''' fails the test at once.
    ''' </summary>
    Public Function addTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataHostView, pSnapeDataBefore As ITankSnapeDataHostView) As SuccessFailResult Implements ITankTaskManager.addTaskByRealData
        Throw New NotSupportedException
    End Function
    Public Function endTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataHostView, pSnapeDataAfter As ITankSnapeDataHostView) As SuccessFailResult Implements ITankTaskManager.endTaskByRealData
        Throw New NotSupportedException
    End Function
    Public Function submitTask(pTaskData As ITankTaskDataHostView) As SuccessFailResult Implements ITankTaskManager.submitTask
        Throw New NotSupportedException
    End Function
    Public Function endTaskAndCreateAfterTask(pTaskData As ITankTaskDataHostView, Optional pEndSnapeData As ITankSnapeDataHostView = Nothing) As SuccessFailResult Implements ITankTaskManager.endTaskAndCreateAfterTask
        Throw New NotSupportedException
    End Function
    Public Function getTaskFromDB(pTaskGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView) Implements ITankTaskManager.getTaskFromDB
        Throw New NotSupportedException
    End Function
    Public Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pTaskTypeList As List(Of Integer), pBeginTime As Date, pEndTime As Date, pReadLastWhenNotExist As Boolean) As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) Implements ITankTaskManager.getTaskListFromDB
        Throw New NotSupportedException
    End Function
    Public Function getTaskListFromDB(pAppGID As Guid, pTankGID As Guid, pStatusList As List(Of Integer), pReadCount As Integer) As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) Implements ITankTaskManager.getTaskListFromDB
        Throw New NotSupportedException
    End Function
    Public Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pTaskTypeList As List(Of Integer), pStatusList As List(Of Integer)) As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) Implements ITankTaskManager.getTaskListFromDB
        Throw New NotSupportedException
    End Function
    Public Function createEmptyTaskData(pAppGID As Guid, pTankGID As Guid, pTaskType As EMTankTask) As SuccessFailResult(Of ITankTaskDataHostView) Implements ITankTaskManager.createEmptyTaskData
        Throw New NotSupportedException
    End Function
    Public Function getSnapeFromDB(pSnapeGID As Guid) As SuccessFailResult(Of ITankSnapeDataHostView) Implements ITankTaskManager.getSnapeFromDB
        Throw New NotSupportedException
    End Function
    Public Function createSnapeFromTankHistoryData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankSnapeDataHostView) Implements ITankTaskManager.createSnapeFromTankHistoryData
        Throw New NotSupportedException
    End Function
End Class

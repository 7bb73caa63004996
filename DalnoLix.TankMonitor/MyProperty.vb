' Holds the tank monitor module's settings as public fields with declared defaults, and reads them
' from three stores. load takes most values through the base getValue, each with a default. It
' takes the remoting settings from the local register under the module's extend key, and the
' gauge, long-history and analyzer thresholds from the app config's ProductTankMonitor module
' settings. save writes back the register and getValue values, calls saveToDB, and then raises
' ePropertyChanged; the app config values are only read. init sets the property class GUID before
' loading. The two history time spans are built from their minute fields on first read and cached.
Imports DalnoLix.Base
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

Public Class MyProperty
    Inherits PropertyBase

    ''' <summary>
    ''' The reference temperature is stored under "mRefTemperature" with default 20.
    ''' </summary>
    Public mRefTemperature As Decimal = 20
    Public mVacuumMassIsMain As Boolean = False
    Public mTableViewField As String
    Public mHistoryViewField As String
    ''' <summary>
    ''' load and save leave the fields from here through mHandTankCommInterval at their declared
    ''' values; only mCIUWaitMaxSecond among them is read and written.
    ''' </summary>
    Public mAlertPause As Boolean = False
    Public mCIUWaitMaxSecond As Integer = 60
    Public mPressMeasureWaitSecond As Integer = 20
    Public mWaterMeasureWaitSecond As Integer = 1200
    Public mErrorCodeMeasureWaitSecond As Integer = 20
    Public mManualCommandWaitSecond As Integer = 30
    Public mDensityMeasureWaitSecond As Integer = 3600
    Public mTemMeasureWaitSecond As Integer = 60
    Public mNormalTankCommInterval As Integer = 3
    Public mHandTankCommInterval As Integer = 6
    Public mCoerceCloseAlertNeedPassword As Boolean = False
    ''' <summary>
    ''' Kept as a string and read from the app config setting "gaugeZeroValue".
    ''' </summary>
    Public mGaugeZeroValue As String = "999999"
    Public mEnableGaugeHandValue As Boolean = False
    ''' <summary>
    ''' Loaded from the app config key "mLPAnalyzerObsDensityDiffMax", which differs from this
    ''' field's name.
    ''' </summary>
    Public mObsDensityDiffMax As Double = 3
    Public mUpdateLPNeedDataCounterMin As Integer = 500
    Public mEnableLPAnalyzer As Boolean = False
    Public mSoftNotCalcP7 As Boolean = False
    Public mLPAnalyzer_LevelMinLimit As Boolean = False
    Public mLPAnalyzer_LevelMinValue As Decimal = 1

    Public mSaveTimer As Integer = 20
    ''' <summary>
    ''' TimeSpan.Zero here means the span has not been built yet; see
    ''' mSaveActiveDataHistoryTimeSpan.
    ''' </summary>
    Private _SaveActiveDataHistoryTimeSpan As TimeSpan = TimeSpan.Zero
    Public mSaveActiveDataHistoryMinute As Integer = 5
    Private _SaveAllDataHistoryTimeSpan As TimeSpan = TimeSpan.Zero
    Public mSaveAllDataHistoryMinute As Integer = 60
    Public mLongHistoryStaticTankSaveMinuteIntervalMin As Integer = 10
    Public mLongHistoryDynamicTankSaveMinuteIntervalMin As Integer = 1
    Public mSaveTempHistoryInterval As Integer = 10
    ''' <summary>
    ''' Saved as its integer value and read back with mNamal as the default.
    ''' </summary>
    Public mDailyBalanceType As EMDailyBalanceType
    Public mDailyBalanceTimer As Integer
    Public mClientRefreshTimer As Integer = 5

    ''' <summary>
    ''' The remoting fields live in the local register under the extend key, not in the getValue
    ''' store.
    ''' </summary>
    Public mRemotingEnable As Boolean
    Public mRemotingServer As String = "localhost"
    Public mRemotingHostPort As Integer = 2008
    Public mRemotingServerPort As Integer = 2008
    Public mRemotingClientPort As Integer = 2009

    Public mRealReportExportMode As Integer = 2
    Public mRealReportExportFilePath As String
    Public mRealReportExportFileFormat As String


    Public mAutoTaskEnable As Boolean = False
    Public mAutoBeginTaskMinute As Integer = 5
    Public mAutoEndTaskMinute As Integer = 5
    Public mUseTaskManager As Boolean = False

    ''' <summary>
    ''' Persisted under the key "AlertRefreshMinute", not under this field's name.
    ''' </summary>
    Public mAlertClearMinute As Integer = 10
    Public mHandledAlertDelayClear As Boolean = False
    Public mCommAlertKeepOnConnected As Boolean = False

    ''' <summary>
    ''' Each of the three command strings pairs with an enable flag; all six are stored under their
    ''' own field names.
    ''' </summary>
    Public mEnrafGPUExtendCommandUD1 As String
    Public mEnrafGPUExtendCommandUD1Enable As Boolean
    Public mEnrafGPUExtendCommandUD2 As String
    Public mEnrafGPUExtendCommandUD2Enable As Boolean
    Public mEnrafGPUExtendCommandUD3 As String
    Public mEnrafGPUExtendCommandUD3Enable As Boolean

    ''' <summary>
    ''' Built on first read from mSaveActiveDataHistoryMinute (for example, 5 gives 00:05:00) and
    ''' then cached. Later changes to the minute field, including a reload, are not picked up. A
    ''' minute value of 0 yields a zero span, which is rebuilt on every read.
    ''' </summary>
    Public ReadOnly Property mSaveActiveDataHistoryTimeSpan() As TimeSpan
        Get
            If _SaveActiveDataHistoryTimeSpan = TimeSpan.Zero Then
                _SaveActiveDataHistoryTimeSpan = New TimeSpan(0, mSaveActiveDataHistoryMinute, 0)
            End If
            Return _SaveActiveDataHistoryTimeSpan
        End Get
    End Property
    ''' <summary>
    ''' Works like mSaveActiveDataHistoryTimeSpan: 60 minutes gives 01:00:00 and is cached after the
    ''' first read.
    ''' </summary>
    Public ReadOnly Property mSaveAllDataHistoryTimeSpan() As TimeSpan
        Get
            If _SaveAllDataHistoryTimeSpan = TimeSpan.Zero Then
                _SaveAllDataHistoryTimeSpan = New TimeSpan(0, mSaveAllDataHistoryMinute, 0)
            End If
            Return _SaveAllDataHistoryTimeSpan
        End Get
    End Property

    Public Event ePropertyChanged As EventHandler
    ''' <summary>
    ''' Sends Me as sender with empty args; save calls this last, so handlers see values that are
    ''' already persisted.
    ''' </summary>
    Public Sub raiseEventPropertyChanged()
        If ePropertyChangedEvent Is Nothing Then Return
        RaiseEvent ePropertyChanged(Me, EventArgs.Empty)
    End Sub

    Public Overrides Sub init()
        ' The property class is assigned before load, so every lookup that follows runs with it
        ' set.
        mPropertyClass = New Guid("{A95E7544-5B2F-4B3A-9867-6F4BBC91D0DF}")
        load()
    End Sub
    Public Overrides Sub load()
        ' Defaults are passed as strings or as typed values, and each result is assigned to its
        ' typed field by implicit conversion.
        Dim vRegister As LocalRegisterAccess
        With Me
            .mTableViewField = getValue(DalnoLix.Entity.EnumProperty.mtView.ToString(), "")
            .mHistoryViewField = getValue("mHistoryViewField", "")
            ' mCIUWaitMaxSecond uses the name of EnumProperty.mDynamicWaitSecond as its key.
            .mCIUWaitMaxSecond = getValue(DalnoLix.Entity.EnumProperty.mDynamicWaitSecond.ToString(), "60")
            .mCoerceCloseAlertNeedPassword = getValue("mCoerceCloseAlertNeedPassword", False.ToString)
            .mSaveTimer = getValue("mSaveTimer", "20")
            .mSaveAllDataHistoryMinute = getValue("mSaveAllDataHistoryMinute", "60")
            .mSaveActiveDataHistoryMinute = getValue("mSaveActiveDataHistoryMinute", 5)
            .mClientRefreshTimer = getValue("mClientRefreshTimer", "5")
            .mRealReportExportMode = getValue("mRealReportExportMode", "2")
            .mRealReportExportFilePath = getValue("mRealReportExportFilePath", "")
            .mRealReportExportFileFormat = getValue("mRealReportExportFileFormat", "EXCEL")
            .mAutoTaskEnable = getValue("mAutoTaskEnable", False.ToString)
            .mAutoBeginTaskMinute = getValue("mAutoBeginTaskMinute", "5")
            .mAutoEndTaskMinute = getValue("mAutoEndTaskMinute", "5")

            .mRefTemperature = getValue("mRefTemperature", "20")
            .mVacuumMassIsMain = getValue("mVacuumMassIsMain", False.ToString)
            .mUseTaskManager = getValue("mUseTaskManager", False.ToString)
            ' This reads the "AlertRefreshMinute" key, matching save.
            .mAlertClearMinute = getValue("AlertRefreshMinute", "10")
            .mHandledAlertDelayClear = getValue("mHandledAlertDelayClear", False)
            .mCommAlertKeepOnConnected = getValue("mCommAlertKeepOnConnected", False)

            .mEnrafGPUExtendCommandUD1 = getValue("mEnrafGPUExtendCommandUD1", "")
            .mEnrafGPUExtendCommandUD2 = getValue("mEnrafGPUExtendCommandUD2", "")
            .mEnrafGPUExtendCommandUD3 = getValue("mEnrafGPUExtendCommandUD3", "")
            .mEnrafGPUExtendCommandUD1Enable = getValue("mEnrafGPUExtendCommandUD1Enable", False)
            .mEnrafGPUExtendCommandUD2Enable = getValue("mEnrafGPUExtendCommandUD2Enable", False)
            .mEnrafGPUExtendCommandUD3Enable = getValue("mEnrafGPUExtendCommandUD3Enable", False)

            .mDailyBalanceTimer = getValue("mDailyBalanceTimer", 30)
            .mDailyBalanceType = getValue("mDailyBalanceType", EMDailyBalanceType.mNamal)

            .mEnableLPAnalyzer = getValue("mEnableLPAnalyzer", False.ToString)
            .mSoftNotCalcP7 = getValue("mSoftNotCalcP7", False.ToString)
            .mLPAnalyzer_LevelMinLimit = getValue("mLPAnalyzer_LevelMinLimit", False)
            .mLPAnalyzer_LevelMinValue = getValue("mLPAnalyzer_LevelMinValue", 1)
            ' The remoting values come from the local register under the module's extend key; the
            ' defaults are "localhost", 2008, 2008 and 2009.
            vRegister = mBase.mLocalRegister
            .mRemotingEnable = vRegister.getValue(mModuleMain.getExtendKey(), "mRemotingEnable", False.ToString)
            .mRemotingHostPort = vRegister.getValue(mModuleMain.getExtendKey(), "mRemotingHostPort", "2008")
            .mRemotingServer = vRegister.getValue(mModuleMain.getExtendKey(), "mRemotingServer", "localhost")
            .mRemotingServerPort = vRegister.getValue(mModuleMain.getExtendKey(), "mRemotingServerPort", "2008")
            .mRemotingClientPort = vRegister.getValue(mModuleMain.getExtendKey(), "mRemotingClientPort", "2009")

            Dim vAppConfigProxy As DalnoLix.Contracts.Base.IAppConfigProxy
            ' The values below come from the app config, and save never writes them, so changes to
            ' these fields do not outlast a reload.
            vAppConfigProxy = mBase.mAppSetting
            .mGaugeZeroValue = vAppConfigProxy.getModuleSettingValue(DalnoLix.Contracts.Base.ExtendModuleEnum.ProductTankMonitor, "gaugeZeroValue", "999999")
            .mEnableGaugeHandValue = vAppConfigProxy.getModuleSettingValue(DalnoLix.Contracts.Base.ExtendModuleEnum.ProductTankMonitor, "enableGaugeHandValue", "False")
            .mLongHistoryStaticTankSaveMinuteIntervalMin = vAppConfigProxy.getModuleSettingValue(DalnoLix.Contracts.Base.ExtendModuleEnum.ProductTankMonitor, "longHistoryStaticTankSaveMinuteIntervalMin", 10)
            .mLongHistoryDynamicTankSaveMinuteIntervalMin = vAppConfigProxy.getModuleSettingValue(DalnoLix.Contracts.Base.ExtendModuleEnum.ProductTankMonitor, "longHistoryDynamicTankSaveMinuteIntervalMin", 1)
            .mObsDensityDiffMax = vAppConfigProxy.getModuleSettingValue(DalnoLix.Contracts.Base.ExtendModuleEnum.ProductTankMonitor, "mLPAnalyzerObsDensityDiffMax", 3.0#)
            .mUpdateLPNeedDataCounterMin = vAppConfigProxy.getModuleSettingValue(DalnoLix.Contracts.Base.ExtendModuleEnum.ProductTankMonitor, "mUpdateLPNeedDataCounterMin", 500)

        End With
    End Sub
    ''' <summary>
    ''' pSubKey is ignored, and all values are saved as in save().
    ''' </summary>
    Public Overloads Sub save(ByVal pSubKey As String)
        save()
    End Sub

    Public Overrides Sub save()
        Dim vRegister As LocalRegisterAccess
        vRegister = mBase.mLocalRegister
        With Me
            ' Register values are written first, then the getValue store, matching the split in
            ' load.
            vRegister.setValue(mModuleMain.getExtendKey, "mRemotingEnable", .mRemotingEnable)
            vRegister.setValue(mModuleMain.getExtendKey, "mRemotingHostPort", .mRemotingHostPort)
            vRegister.setValue(mModuleMain.getExtendKey, "mRemotingServer", .mRemotingServer)
            vRegister.setValue(mModuleMain.getExtendKey, "mRemotingServerPort", .mRemotingServerPort)
            vRegister.setValue(mModuleMain.getExtendKey, "mRemotingClientPort", .mRemotingClientPort)

            setValue(DalnoLix.Entity.EnumProperty.mtView.ToString, .mTableViewField)
            setValue("mHistoryViewField", .mHistoryViewField)
            setValue(DalnoLix.Entity.EnumProperty.mDynamicWaitSecond.ToString(), .mCIUWaitMaxSecond)
            setValue("mCoerceCloseAlertNeedPassword", .mCoerceCloseAlertNeedPassword)
            setValue("mSaveTimer", .mSaveTimer)
            setValue("mSaveActiveDataHistoryMinute", .mSaveActiveDataHistoryMinute)
            setValue("mSaveAllDataHistoryMinute", .mSaveAllDataHistoryMinute)
            setValue("mClientRefreshTimer", .mClientRefreshTimer)
            setValue("mRealReportExportMode", .mRealReportExportMode)
            setValue("mRealReportExportFilePath", .mRealReportExportFilePath)
            setValue("mRealReportExportFileFormat", .mRealReportExportFileFormat)
            setValue("mAutoTaskEnable", .mAutoTaskEnable)
            setValue("mAutoBeginTaskMinute", .mAutoBeginTaskMinute)
            setValue("mAutoEndTaskMinute", .mAutoEndTaskMinute)

            setValue("mRefTemperature", .mRefTemperature)
            setValue("mVacuumMassIsMain", .mVacuumMassIsMain)
            setValue("mUseTaskManager", .mUseTaskManager)
            setValue("AlertRefreshMinute", .mAlertClearMinute)
            setValue("mHandledAlertDelayClear", .mHandledAlertDelayClear)
            setValue("mCommAlertKeepOnConnected", .mCommAlertKeepOnConnected)
            setValue("mEnrafGPUExtendCommandUD1", .mEnrafGPUExtendCommandUD1)
            setValue("mEnrafGPUExtendCommandUD2", .mEnrafGPUExtendCommandUD2)
            setValue("mEnrafGPUExtendCommandUD3", .mEnrafGPUExtendCommandUD3)
            setValue("mEnrafGPUExtendCommandUD1Enable", .mEnrafGPUExtendCommandUD1Enable)
            setValue("mEnrafGPUExtendCommandUD2Enable", .mEnrafGPUExtendCommandUD2Enable)
            setValue("mEnrafGPUExtendCommandUD3Enable", .mEnrafGPUExtendCommandUD3Enable)

            setValue("mDailyBalanceTimer", .mDailyBalanceTimer)
            ' CInt stores the enum as a number, which load converts back using the enum default.
            setValue("mDailyBalanceType", CInt(.mDailyBalanceType))

            setValue("mEnableLPAnalyzer", .mEnableLPAnalyzer)
            setValue("mSoftNotCalcP7", .mSoftNotCalcP7)
            setValue("mLPAnalyzer_LevelMinLimit", .mLPAnalyzer_LevelMinLimit)
            setValue("mLPAnalyzer_LevelMinValue", .mLPAnalyzer_LevelMinValue)

            ' Called once, after every setValue above has run.
            saveToDB()
        End With
        ' Raised only after saveToDB, so listeners reacting to the change read persisted settings.
        raiseEventPropertyChanged()
    End Sub

#Region "IDisposable Support"
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Clearing the event's backing delegate drops every handler, so this instance no longer
        ' references its subscribers once disposed.
        ePropertyChangedEvent = Nothing
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class

' Defines the argument objects that the program's events carry, plus the global settings object.
' Most argument classes are plain holders whose constructors fill public fields. Several derive
' from MMSEventArgs, so a handler can read mInfo and myValue on any of them. GlobalProperty has
' two paths. init sets the settings class and then calls load, which reads every setting from the
' register store. save writes them back, commits with saveToDB and then raises
' eGlobalPropertyChanged. Two reflection helpers read or save a single setting by its public field
' name.
Imports Lorvinix.Remoting
Imports System.Data.Linq
#Region "未定性类型事件参数"
''' <summary>
''' Carries one value of any type in m. GlobalEvent uses it with T = Type, so a data-changed handler
''' learns which type's data changed.
''' </summary>
Public Class OneTEventArgs(Of T)
    Inherits EventArgs
    Public m As T
    Public Sub New(ByVal p As T)
        Me.m = p
    End Sub
End Class
#End Region
''' <summary>
''' Carries two values of any types, kept in the order the constructor receives them.
''' </summary>
Public Class TwoEventArgs(Of T1, T2)
    Inherits EventArgs
    Public m1 As T1
    Public m2 As T2
    Sub New(ByVal p1 As T1, ByVal p2 As T2)
        m1 = p1
        m2 = p2
    End Sub
End Class
''' <summary>
''' Names the extension module an event concerns. The value goes into the inherited myValue, and
''' mInfo stays Nothing.
''' </summary>
Public Class ModuleEventArgs
    Inherits MMSEventArgs
    Public mModule As ExtendModuleEnum '模块
    Public Sub New(ByVal pModule As ExtendModuleEnum, ByVal pValue As Object)
        mModule = pModule
        myValue = pValue
    End Sub
End Class
''' <summary>
''' Built by GlobalEvent.raiseGlobalTimer from one timer configuration row. The timer GID, object
''' GID and custom data are fixed at construction. Of its own values, only mTimerType can be changed
''' by a handler afterwards. The inherited mInfo and myValue stay Nothing.
''' </summary>
Public Class TimerEventArgs '定时事件
    Inherits MMSEventArgs
    Public mModule As ExtendModuleEnum  '模块
    Private _TimerGID As Guid    'TimerGID
    Private _ObjGID As Guid      '对象GID
    Private _CustomData As String '自定义数据
    Private _TimerType As Integer
    Public ReadOnly Property mTimerGID() As Guid
        Get
            Return _TimerGID
        End Get
    End Property
    Public ReadOnly Property mObjGID() As Guid
        Get
            Return _ObjGID
        End Get
    End Property
    Public ReadOnly Property mCustomData() As String
        Get
            Return _CustomData
        End Get
    End Property
    Public Property mTimerType() As Integer
        Get
            Return _TimerType
        End Get
        Set(ByVal value As Integer)
            _TimerType = value
        End Set
    End Property
    Public Sub New(ByVal pModule As ExtendModuleEnum, ByVal pType As Integer, ByVal pTimerGID As Guid, ByVal pObjGID As Guid, ByVal pCustomData As String)
        mModule = pModule
        _TimerGID = pTimerGID
        _ObjGID = pObjGID
        _CustomData = pCustomData
        _TimerType = pType
    End Sub
End Class
''' <summary>
''' The parameterless constructor leaves mInfo and myValue Nothing, so a subclass sets only the
''' fields it needs.
''' </summary>
Public Class MMSEventArgs
    Inherits EventArgs
    Public mInfo As String
    Public myValue As Object
    Public Sub New()
    End Sub
    Public Sub New(ByVal pInfo As String, ByVal pValue As Object)
        mInfo = pInfo
        myValue = pValue
    End Sub
End Class
''' <summary>
''' Has no filling constructor, so callers set mInfo, minfoStatus and muserData after construction.
''' minfoStatus starts at the enum's zero value.
''' </summary>
Public Class MMSMessageArgs
    Inherits EventArgs
    Public mInfo As String
    Public minfoStatus As EnumMessageStatus
    Public muserData As Object
    Public Sub New()

    End Sub
End Class
''' <summary>
''' The two-argument constructor leaves mInfoStatus at its zero default. GlobalEvent.raiseBusyInfo
''' always builds this with the three-argument form, passing common when its caller gave no status.
''' </summary>
Public Class BusyEventArgs
    Inherits EventArgs
    Public Property mInfo As String
    Public Property mBusyStatus As BusyStatusEnum
    Public Property mInfoStatus As EnumMessageStatus
    Public Sub New(ByVal pBusyStatus As BusyStatusEnum, ByVal pInfo As String)
        mBusyStatus = pBusyStatus
        mInfo = pInfo
    End Sub
    Public Sub New(ByVal pBusyStatus As BusyStatusEnum, ByVal pInfo As String, ByVal pInfoStatus As EnumMessageStatus)
        mBusyStatus = pBusyStatus
        mInfo = pInfo
        mInfoStatus = pInfoStatus
    End Sub
End Class
''' <summary>
''' Each constructor fills more fields than the one before it. Fields that are not passed keep their
''' defaults: mInfo is Nothing, mUserData is 0, and mExtendModule is the enum's zero value.
''' </summary>
Public Class GlobalEventArgs
    Inherits EventArgs
    Public mExtendModule As ExtendModuleEnum
    Public mInfo As String
    Public mEvent As GlobalEventEnum
    Public mUserData As Integer
    Public Sub New(ByVal pEvent As GlobalEventEnum)
        mEvent = pEvent
    End Sub
    Public Sub New(ByVal pEvent As GlobalEventEnum, ByVal pInfo As String)
        mEvent = pEvent
        mInfo = pInfo
    End Sub
    Public Sub New(ByVal pEvent As GlobalEventEnum, ByVal pInfo As String, ByVal pUserData As Integer)
        mEvent = pEvent
        mInfo = pInfo
        mUserData = pUserData
    End Sub
    Public Sub New(ByVal pModule As ExtendModuleEnum, ByVal pEvent As GlobalEventEnum, ByVal pInfo As String, ByVal pUserData As Integer)
        mExtendModule = pModule
        mEvent = pEvent
        mInfo = pInfo
        mUserData = pUserData
    End Sub
End Class
''' <summary>
''' Only mStatus and the inherited mInfo are set here. myValue stays Nothing.
''' </summary>
Public Class RemotingStatusChangeEventArgs
    Inherits MMSEventArgs
    Public mStatus As EnumRemotingStatus
    Public Sub New(ByVal pStatus As EnumRemotingStatus, ByVal pInfo As String)
        mStatus = pStatus
        mInfo = pInfo
    End Sub
End Class
Public Class GlobalStatusChangedEventArgs
    Inherits MMSEventArgs
    Public mGlobalStatus As GlobalStatuChangedEmum
    ''' <summary>
    ''' Sets myValue to a boxed 0 instead of leaving it Nothing, so a handler that converts myValue
    ''' to a number gets 0.
    ''' </summary>
    Public Sub New(ByVal pEvent As GlobalStatuChangedEmum)
        mGlobalStatus = pEvent
        myValue = 0
    End Sub
    Public Sub New(ByVal pEvent As GlobalStatuChangedEmum, ByVal pValue As Object)
        mGlobalStatus = pEvent
        myValue = pValue
    End Sub
End Class
''' <summary>
''' The constructor does not touch mCommChannel. The initializer's 1 therefore holds unless the
''' caller sets the field afterwards, as the four-argument GlobalEvent.raiseCommConnectChanged does
''' with an object initializer.
''' </summary>
Public Class CommConnectChangedArgs
    Inherits EventArgs
    Public mConnected As Boolean
    Public mGID As Guid
    ''' <summary>
    ''' The channel (EMCommChannelType of the share module); main (1) unless the raiser names it.
    ''' </summary>
    Public mCommChannel As Integer = 1
    Public Sub New(ByVal pGID As Guid, ByVal pConnected As Boolean)
        mConnected = pConnected
        mGID = pGID
    End Sub
End Class
''' <summary>
''' Both constructors mark the data as binary (mIsASCII False) and leave mASCIIValue Nothing. A text
''' message needs both fields set after construction. mCommMessageClass starts as send, but every
''' constructor overwrites it with its first argument.
''' </summary>
Public Class CommIOEventArgs
    Inherits EventArgs
    Public mIsASCII As Boolean = False
    Public mCommValue As Byte()
    Public mASCIIValue As String
    Public mCommMessageClass As EMCommMessageClass = EMCommMessageClass.send
    ' The comm config of the channel: DalnoLix's Config_Communication or the entity layer's (DalnoLix.Entity), as the
    ' modules pass it; the monitor reads its mGID.
    Public mCommConfig As Object '通讯配置
    Public mCommUserData As String
    Public Sub New(ByVal pCommMessageClass As EMCommMessageClass, ByVal pValue As Byte(), ByVal pComm As Object)
        mCommMessageClass = pCommMessageClass
        mCommValue = pValue
        mCommConfig = pComm
        mIsASCII = False
    End Sub
    Public Sub New(ByVal pCommMessageClass As EMCommMessageClass, ByVal pValue As Byte(), ByVal pComm As Object, ByVal pUserData As String)
        mCommMessageClass = pCommMessageClass
        mCommValue = pValue
        mCommConfig = pComm
        mIsASCII = False
        mCommUserData = pUserData
    End Sub
End Class
Public Class GlobalMessageEventArgs
    Inherits MMSEventArgs
    Public mMessageType As EnumGlobalMessageShowType
    Public mMessageStatus As EnumMessageStatus
    ''' <summary>
    ''' Where the message is shown, as the show type names it (status bar, toast or message box).
    ''' </summary>
    Public ReadOnly Property mShowLocation As Global.DalnoLix.Contracts.Base.EMGlobalMessageShowLocation
        Get
            ' Only taskPop and messageBox have locations of their own. Any other show type falls
            ' to the status control, so a newly added show type appears in the status control
            ' unless it gets a case here.
            Select Case mMessageType
                Case EnumGlobalMessageShowType.taskPop
                    Return Global.DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.toastNotification
                Case EnumGlobalMessageShowType.messageBox
                    Return Global.DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.messageBox
                Case Else
                    Return Global.DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.statusControl
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Shortcut for a notification: the type is taskPop and the status is common. The text goes
    ''' only into myValue, so mInfo stays Nothing and mShowLocation yields toastNotification.
    ''' </summary>
    Public Sub New(ByVal pValue As String)
        mMessageType = EnumGlobalMessageShowType.taskPop
        myValue = pValue
        mMessageStatus = EnumMessageStatus.common
    End Sub
    ''' <summary>
    ''' Stores the text in both myValue and mInfo, so handlers reading either field see it. For
    ''' example, (messageBox, "x", error) gives mShowLocation = messageBox and mInfo = "x".
    ''' </summary>
    Public Sub New(ByVal pType As EnumGlobalMessageShowType, ByVal pInfo As String, ByVal pStatus As EnumMessageStatus)
        mMessageType = pType
        myValue = pInfo
        mInfo = pInfo
        mMessageStatus = pStatus
    End Sub
End Class
''' <summary>
''' Carries a module, a form index and a close flag. _Close starts False, so only the constructor
''' that takes a Boolean can set it at construction.
''' </summary>
Public Class GlobalViewChangeEventArgs
    Inherits MMSEventArgs
    Private _Module As ExtendModuleEnum
    Public Property mModule() As ExtendModuleEnum
        Get
            Return _Module
        End Get
        Set(ByVal value As ExtendModuleEnum)
            _Module = value
        End Set
    End Property

    Private _FormIndex As Integer
    Public Property mFormIndex() As Integer
        Get
            Return _FormIndex
        End Get
        Set(ByVal value As Integer)
            _FormIndex = value
        End Set
    End Property

    Public Sub New(ByVal pModule As ExtendModuleEnum, ByVal pFormIndex As Integer)
        MyBase.new()
        mModule = pModule
        mFormIndex = pFormIndex
    End Sub
    Private _Close As Boolean = False
    Public Property mClose() As Boolean
        Get
            Return _Close
        End Get
        Set(ByVal value As Boolean)
            _Close = value
        End Set
    End Property
    Public Sub New(ByVal pModule As ExtendModuleEnum, ByVal pFormIndex As Integer, ByVal pClose As Boolean)
        MyBase.new()
        mModule = pModule
        mFormIndex = pFormIndex
        mClose = pClose
    End Sub
    ''' <summary>
    ''' Overload resolution picks this constructor over the Boolean one by the third argument's
    ''' type. It keeps mClose False and passes the text in the inherited myValue.
    ''' </summary>
    Public Sub New(ByVal pModule As ExtendModuleEnum, ByVal pFormIndex As Integer, ByVal pValue As String)
        MyBase.new()
        mModule = pModule
        mFormIndex = pFormIndex
        mClose = False
        myValue = pValue
    End Sub

End Class
#Region "Register的值的变化"
''' <summary>
''' Holds the global settings as public fields with their initial values. load overwrites each field
''' from the store, and its defaults match most of the initializers. Where they differ, a missing
''' key gives the load default. AutoClearLog loads True even though mAutoClearAppLog starts False,
''' and mWarehouseName becomes an empty string instead of Nothing.
''' </summary>
Public Class GlobalProperty
    Inherits PropertyBase
    '是否多页面显示
    Public mMultiView As Boolean = False
    '是否检查权限
    Public mNeedCheckRight As Boolean = False
    '是否自动登出
    Public mAutoLogout As Boolean = False
    Public mAutoLogoutTimeout As Integer = 20
    ''' <summary>
    ''' Seconds a database command may run (the modules' data access), and seconds without data
    ''' after which a communication port counts as silent.
    ''' </summary>
    Public mNormalCommandTimeout As Integer = 30
    Public mCommunicationTimeoutSecond As Integer = 60
    '系统配置好
    Public mSystemConfigOK As Boolean = False
    '在标题上显示用户名
    Public mShowUserTitle As Boolean = False
    Public mCommPageSize As Integer = 100
    '显示指标
    Public mShowIndex As Boolean = False
    Public mIndexImage As String = String.Empty
    ' 自动清除超过一定时间的日志
    Public mAutoClearAppLog As Boolean = False
    Public mLogSaveMonth As Integer = 12
    Public mWarehouseName As String
    ''' <summary>
    ''' Built from the program's folder when the object is created. load passes this path as its own
    ''' default, so a machine that lacks the key keeps it.
    ''' </summary>
    Public mDatabaseBackupFolder As String = My.Application.Info.DirectoryPath & "\Database\DatabaseBackup"
    Public mClearHistoryBeforeMonth As Integer = 12
    Public autoClearHistory As Boolean = True
    Public mWarehouseCode As String = String.Empty
    ''' <summary>
    ''' The program version that last started (GlobalManager.getCurrentVersion), saved at each start.
    ''' </summary>
    Public mApplicationVersion As Long = 0
    ''' <summary>
    ''' The add-in pipeline's folders, set at each start by the program's add-in manager from its
    ''' settings; the default add-in folder lies in the pipeline root.
    ''' </summary>
    Public addInPipeRoot As String
    Public addInDirectory As String
    Public addInDefaultDirectory As String
    ' How many months each kind of record is kept (the data-save options page).
    Public mDebugLogSaveMonth As Integer = 3
    Public mMessageSaveMonth As Integer = 3
    Public mAlarmSaveMonth As Integer = 12
    Public mGaugeAccessSaveMonth As Integer = 12
    Public mDefaultHistorySaveMonth As Integer = 12
    ' The alarm window (the view options page).
    Public mNotShowAlertFormWhenAlertToolboxDisplayed As Boolean = False
    Public mAlertFormAutoClose As Boolean = False
    Public mAlertFormAutoCloseSecond As Integer = 30
    ' The tank monitor's settings: seconds a history read or a history purge may run, the text of
    ' a missing value, the points of a servo density profile and of a multi-point thermometer, the
    ' port options (show the gauges' acknowledgements, restart a silent port), and whether the
    ' tanks take the global ambient temperature.
    Public mHistoryNormalCommandTimeout As Integer = 120
    Public mClearHistoryCommandTimeout As Integer = 600
    Public mNullValueInfo As String = "------"
    Public mServoDensityCount As Integer = 10
    Public mMultiTemperatureCount As Integer = 16
    Public mCom_showACK As Boolean = False
    Public mAutoRestartWhenCommDisconnection As Boolean = False
    Public mAutoRestartDisconnectionMinute As Integer = 10
    Public mDisableGlobalAmbientTem As Boolean = False

    ''' <summary>
    ''' Raised after the settings were saved (save), so that the views show them again.
    ''' </summary>
    Public Event eGlobalPropertyChanged As EventHandler

    ''' <summary>
    ''' The number of rows a paged list reads at a time (the communication page size).
    ''' </summary>
    Public Function getPageSize() As Integer
        Return mCommPageSize
    End Function

    Public Function getWarehouseName() As String
        Return mWarehouseName
    End Function

    Private _fontSizeAdjust As Integer = 0
    ''' <summary>
    ''' The setter raises a change only when the value actually differs. load writes _fontSizeAdjust
    ''' directly, so loading notifies no listener.
    ''' </summary>
    Public Property fontSizeAdjust As Integer
        Set(value As Integer)
            If value <> _fontSizeAdjust Then
                _fontSizeAdjust = value
                SendPropertyChanged("fontSizeAdjust")
            End If
        End Set
        Get
            Return _fontSizeAdjust
        End Get
    End Property
    '保留
    Public autoAirPressure As Boolean = False
    Public airPressure As Double = 101.325
    Public mAmbientTem As Double = 20.0

    Public mLocalLG As Double = 9.80665
    Public mLocalRF As Double = 1.29
    ''' <summary>
    ''' Keys and grades here mirror save. AutoClearLog and mLogSaveMonth go through mDBReg on load
    ''' but through setValue on save, both with no grade.
    ''' </summary>
    ''' <summary>
    ''' The global settings are the ones of no class (Guid.Empty), as DBReg keeps them.
    ''' </summary>
    Public Overrides Sub init()
        mPropertyClass = Guid.Empty
        load()
    End Sub

    ''' <summary>
    ''' Values pass through CBool, CInt or an implicit conversion. A stored text that does not
    ''' convert throws and stops the load part way, so the later fields keep their earlier values.
    ''' loadRegister runs only after all the reads succeed.
    ''' </summary>
    Public Overrides Sub load()
        With Me
            mWarehouseName = .getValue("mWarehouseName", "")
            ' Stored under the key CheckRight rather than the field name, and save writes the same
            ' key.
            mNeedCheckRight = .getValue("CheckRight", "False")
            mAutoLogout = CBool(.getValue("mAutoLogout", Boolean.FalseString))
            mAutoLogoutTimeout = CInt(.getValue("mAutoLogoutTimeout", "20"))
            mSystemConfigOK = CBool(.getValue("mSystemConfigOK", Boolean.FalseString))
            ' The index display and its image are read with the localMachine grade, matching the
            ' grade save writes them with.
            mShowIndex = CBool(MyHub.mBase.mDBReg.getValue("mShowIndex", Boolean.FalseString, DBReg.GradeEnum.localMachine))
            mIndexImage = MyHub.mBase.mDBReg.getValue("mIndexImage", String.Empty, DBReg.GradeEnum.localMachine)
            'AutoClearLog
            mAutoClearAppLog = CBool(MyHub.mBase.mDBReg.getValue("AutoClearLog", Boolean.TrueString))
            mLogSaveMonth = CInt(MyHub.mBase.mDBReg.getValue("mLogSaveMonth", "12"))
            '多页面
            mMultiView = CBool(.getValue("mMultiView", Boolean.FalseString, DBReg.GradeEnum.localMachine))
            ' The current folder is passed as the default, so a missing key keeps the path built
            ' at construction.
            mDatabaseBackupFolder = .getValue("mDatabaseBackupFolder", mDatabaseBackupFolder, DBReg.GradeEnum.localMachine)

            mClearHistoryBeforeMonth = .getValue("mClearHistoryBeforeMonth", 12, DBReg.GradeEnum.localMachine)
            autoClearHistory = .getValue("autoClearHistory", True, DBReg.GradeEnum.localMachine)
            mShowUserTitle = .getValue("mShowUserTitle", False)

            autoAirPressure = .getValue("autoAirPressure", False)
            airPressure = .getValue("airPressure", 101.325)

            mLocalLG = .getValue("mLocalLG", CDbl(9.80665))
            mLocalRF = .getValue("mLocalRF", CDbl(1.29))
            mAmbientTem = .getValue("mAmbientTem", "20.0")
            ' Assigned to the backing field, not the property, so loading raises no fontSizeAdjust
            ' change.
            _fontSizeAdjust = .getValue("fontSizeAdjust", 0)

            mWarehouseCode = .getValue("mWarehouseCode", "")
            mApplicationVersion = CLng(.getValue("mApplicationVersion", "0"))
            mDebugLogSaveMonth = CInt(.getValue("mDebugLogSaveMonth", "3"))
            mMessageSaveMonth = CInt(.getValue("mMessageSaveMonth", "3"))
            mAlarmSaveMonth = CInt(.getValue("mAlarmSaveMonth", "12"))
            mGaugeAccessSaveMonth = CInt(.getValue("mGaugeAccessSaveMonth", "12"))
            mDefaultHistorySaveMonth = CInt(.getValue("mDefaultHistorySaveMonth", "12"))
            mNotShowAlertFormWhenAlertToolboxDisplayed = CBool(.getValue("mNotShowAlertFormWhenAlertToolboxDisplayed", Boolean.FalseString))
            mAlertFormAutoClose = CBool(.getValue("mAlertFormAutoClose", Boolean.FalseString))
            mAlertFormAutoCloseSecond = CInt(.getValue("mAlertFormAutoCloseSecond", "30"))
            mHistoryNormalCommandTimeout = CInt(.getValue("mHistoryNormalCommandTimeout", "120"))
            mClearHistoryCommandTimeout = CInt(.getValue("mClearHistoryCommandTimeout", "600"))
            mNullValueInfo = .getValue("mNullValueInfo", "------")
            mServoDensityCount = CInt(.getValue("mServoDensityCount", "10"))
            mMultiTemperatureCount = CInt(.getValue("mMultiTemperatureCount", "16"))
            mCom_showACK = CBool(.getValue("mCom_showACK", Boolean.FalseString))
            mAutoRestartWhenCommDisconnection = CBool(.getValue("mAutoRestartWhenCommDisconnection", Boolean.FalseString))
            mAutoRestartDisconnectionMinute = CInt(.getValue("mAutoRestartDisconnectionMinute", "10"))
            mDisableGlobalAmbientTem = CBool(.getValue("mDisableGlobalAmbientTem", Boolean.FalseString))
        End With
        loadRegister()
    End Sub


    Public Sub loadRegister()
        Dim lRegister As LocalRegisterAccess = MyHub.mBase.mLocalRegister
        With lRegister

        End With
    End Sub
    ''' <summary>
    ''' Only state 0 stages a value, namely airPressure. Any other state, Nothing included, matches
    ''' no case but still reaches saveToDB. Unlike save, this method raises no
    ''' eGlobalPropertyChanged.
    ''' </summary>
    Public Sub saveSubProperty(ByVal pState As Integer?)

        With Me
            Select Case pState
                Case 0
                    .setValue("airPressure", airPressure)
            End Select
            .saveToDB()
        End With
    End Sub

    ''' <summary>
    ''' Writes every setting under the same key and grade that load reads, then calls saveToDB. Only
    ''' after that does it raise eGlobalPropertyChanged, so listeners run once the store has been
    ''' written.
    ''' </summary>
    Public Overrides Sub save()
        With Me
            .setValue("mWarehouseName", mWarehouseName)
            .setValue("CheckRight", mNeedCheckRight)
            .setValue("mAutoLogout", mAutoLogout)
            .setValue("mAutoLogoutTimeout", mAutoLogoutTimeout)
            .setValue("mSystemConfigOK", mSystemConfigOK)
            .setValue("mShowIndex", mShowIndex, DBReg.GradeEnum.localMachine)
            .setValue("mIndexImage", mIndexImage, DBReg.GradeEnum.localMachine)
            .setValue("AutoClearLog", mAutoClearAppLog)
            .setValue("mLogSaveMonth", mLogSaveMonth)
            .setValue("mMultiView", mMultiView, DBReg.GradeEnum.localMachine)
            .setValue("mDatabaseBackupFolder", mDatabaseBackupFolder, DBReg.GradeEnum.localMachine)

            .setValue("mClearHistoryBeforeMonth", mClearHistoryBeforeMonth, DBReg.GradeEnum.localMachine)

            .setValue("autoClearHistory", autoClearHistory, DBReg.GradeEnum.localMachine)
            .setValue("mShowUserTitle", mShowUserTitle)
            .setValue("autoAirPressure", autoAirPressure)
            .setValue("airPressure", airPressure)
            .setValue("mAmbientTem", mAmbientTem)
            .setValue("mLocalLG", mLocalLG)

            .setValue("mLocalRF", mLocalRF)
            .setValue("fontSizeAdjust", fontSizeAdjust)

            .setValue("mWarehouseCode", mWarehouseCode)
            .setValue("mApplicationVersion", mApplicationVersion)
            .setValue("mDebugLogSaveMonth", mDebugLogSaveMonth)
            .setValue("mMessageSaveMonth", mMessageSaveMonth)
            .setValue("mAlarmSaveMonth", mAlarmSaveMonth)
            .setValue("mGaugeAccessSaveMonth", mGaugeAccessSaveMonth)
            .setValue("mDefaultHistorySaveMonth", mDefaultHistorySaveMonth)
            .setValue("mNotShowAlertFormWhenAlertToolboxDisplayed", mNotShowAlertFormWhenAlertToolboxDisplayed)
            .setValue("mAlertFormAutoClose", mAlertFormAutoClose)
            .setValue("mAlertFormAutoCloseSecond", mAlertFormAutoCloseSecond)
            .setValue("mHistoryNormalCommandTimeout", mHistoryNormalCommandTimeout)
            .setValue("mClearHistoryCommandTimeout", mClearHistoryCommandTimeout)
            .setValue("mNullValueInfo", mNullValueInfo)
            .setValue("mServoDensityCount", mServoDensityCount)
            .setValue("mMultiTemperatureCount", mMultiTemperatureCount)
            .setValue("mCom_showACK", mCom_showACK)
            .setValue("mAutoRestartWhenCommDisconnection", mAutoRestartWhenCommDisconnection)
            .setValue("mAutoRestartDisconnectionMinute", mAutoRestartDisconnectionMinute)
            .setValue("mDisableGlobalAmbientTem", mDisableGlobalAmbientTem)

            .saveToDB()
        End With
        RaiseEvent eGlobalPropertyChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Saves the one setting named pName (its field name, as save stores it), or all of them when
    ''' pName is Nothing or empty.
    ''' </summary>
    ''' <summary>
    ''' The value of the setting named pName (its field name) as text, or pDefaultValue when there is
    ''' no such setting or it holds Nothing.
    ''' </summary>
    Public Function getStringPropertyByName(ByVal pName As String, Optional ByVal pDefaultValue As String = "") As String
        Dim lField As Reflection.FieldInfo = Me.GetType.GetField(pName)
        If lField Is Nothing OrElse lField.GetValue(Me) Is Nothing Then Return pDefaultValue
        Return Convert.ToString(lField.GetValue(Me))
    End Function

    ''' <summary>
    ''' The key written is pName itself, with no grade. save() stores mNeedCheckRight as CheckRight
    ''' and mAutoClearAppLog as AutoClearLog, but saving those two here writes them under their
    ''' field names. A name that is not a public field throws ArgumentException before anything is
    ''' written. eGlobalPropertyChanged is raised only through the empty-name path.
    ''' </summary>
    Public Overloads Sub save(ByVal pName As String)
        If String.IsNullOrEmpty(pName) Then
            save()
            Return
        End If
        Dim lField As Reflection.FieldInfo = Me.GetType.GetField(pName)
        If lField Is Nothing Then Throw New ArgumentException(pName)
        Me.setValue(pName, lField.GetValue(Me))
        Me.saveToDB()
    End Sub

    ''' <summary>
    ''' The view options take effect at once: the global properties report a change of all of
    ''' them, and the views that listen show them again.
    ''' </summary>
    Public Sub updateIntoListView()
        SendPropertyChanged(String.Empty)
    End Sub

End Class
#End Region
#Region "泛型和一个值一个basetext的值"
''' <summary>
''' Adds a key string alongside the text and value that the base class holds. The key is assigned
''' after the base constructor has stored the other two.
''' </summary>
Public Class KeyValueObject(Of T)
    Inherits ValueObject(Of T)
    Public Property mKey As String
    Public Sub New(ByVal pText As String, ByVal pKey As String, ByVal pValue As T)
        MyBase.New(pText, pValue)
        mKey = pKey
    End Sub
End Class
#End Region

' Holds the state that the program and its modules share through one instance: logs, the local
' register, timers, the database manager, the licence controller, the logged-in user, extension
' registries and option pages. init builds these in a fixed order: system timer, local register,
' decrypted connection string, setup guide, computer options, database manager, DBReg, global
' properties, licence check, selected modules, config timer, user. run (or start) then relies on
' those objects. It starts the timers, repeats the licence check and applies the process priority.
' Dispose halts and releases whatever init created.
Imports System.Data.SqlClient
Imports Lorvinix.Remoting


''' <summary>
''' 全局变量基础类,不允许界面元素进行调用
''' </summary>
Public Class GlobalBase
    Implements ICommander
    Public mDebugLog As New MyDebugLog
    Public mAppLog As New MySysLog
    ''' <summary>
    ''' Modules switched on for this computer. readLocalSelectedModule fills this list from the
    ''' local register, and needRunModule consults it.
    ''' </summary>
    Public mLocalSelectedModule As New List(Of ExtendModuleEnum)
    ''' <summary>
    ''' Cached name of the priority class. It is empty until the first get or set, so the local
    ''' register is read only once.
    ''' </summary>
    Private _priorityString As String
    Public Property processPriority() As System.Diagnostics.ProcessPriorityClass
        Get
            ' On the first read the stored name comes from the local register, with High as the
            ' default. Parse ignores case, so "high" is accepted. A stored name that is not a
            ' ProcessPriorityClass member makes Parse throw.
            If String.IsNullOrEmpty(_priorityString) Then
                _priorityString = mLocalRegister.getValue("processPriority", _
                                                          Diagnostics.ProcessPriorityClass.High.ToString)
            End If
            Return CType([Enum].Parse(GetType(System.Diagnostics.ProcessPriorityClass), _priorityString, True), _
                               System.Diagnostics.ProcessPriorityClass)
        End Get
        Set(ByVal value As Diagnostics.ProcessPriorityClass)
            ' The cache and the register are updated together, so later reads return the new value
            ' without going back to the register.
            _priorityString = value.ToString
            mLocalRegister.setValue("processPriority", _priorityString)
        End Set
    End Property
    ''' <summary>
    ''' Setting processPriority does not touch the running process; only this call applies it. run
    ''' calls it as its last step.
    ''' </summary>
    Public Sub applyProcessPriority()
        Dim mPro As Process = System.Diagnostics.Process.GetCurrentProcess()
        mPro.PriorityClass = processPriority
    End Sub


    Public WithEvents mGlobalEvent As New GlobalEvent
    Public mGlobalProperty As New GlobalProperty
    Public ReadOnly Property appTitle() As String
        Get
            Return String.Format("Elbenia MAX III")
        End Get
    End Property
    Public mRestartFlag As Boolean
    ''' <summary>
    ''' Nothing until init creates it. processPriority, machineGID, MyComputerHighPerformance and
    ''' the computer options all go through it, so those members cannot be used before init.
    ''' </summary>
    Public mLocalRegister As LocalRegisterAccess
    Public mViewAssistant As New FormViewManager()
    Protected myBeginDate As Date
    Protected myEndDate As Date

    Public mConfigTimer As CommTimer
    Public mSystemTimer As SystemTimer
    Public mDBManager As DBManager
    Private m_sectionKey As String
    ''' <summary>
    ''' System extensions are keyed by module enum, outer plug-ins by string name.
    ''' getAllExtendModule merges the two.
    ''' </summary>
    Public mySystemExtend As New Dictionary(Of DalnoLix.ExtendModuleEnum, DalnoLix.ICommander)
    Public myOuterExtend As New Dictionary(Of String, DalnoLix.IPluginCommander)
    ''' <summary>
    ''' Lists the system extensions first, then the plug-ins, each in dictionary enumeration order.
    ''' The list is empty when both dictionaries are empty.
    ''' </summary>
    Public Function getAllExtendModule() As List(Of Object)
        Dim mResult As New List(Of Object)
        Dim mm As Dictionary(Of DalnoLix.ExtendModuleEnum, DalnoLix.ICommander).ValueCollection = mySystemExtend.Values
        Dim m1 As DalnoLix.ICommander
        For Each m1 In mm
            mResult.Add(m1)
        Next

        Dim mImp As Dictionary(Of String, DalnoLix.IPluginCommander).ValueCollection = myOuterExtend.Values
        Dim mPlugin As DalnoLix.IPluginCommander
        For Each mPlugin In mImp
            mResult.Add(mPlugin)
        Next
        Return mResult
    End Function

    ''' <summary>
    ''' Only code in this assembly can create the base. The instance the rest of the code uses is
    ''' MyHub.mBase.
    ''' </summary>
    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Off the UI thread, the call is queued on the main form with BeginInvoke and returns at
    ''' once. The balloon is centred horizontally at the top of the working area. For example,
    ''' with Left 0, Right 1920 and a balloon width of 400, x = 0 + (1920 - 0 - 400) / 2 = 760.
    ''' </summary>
    Public Sub showConfirmBalloon(ByVal pInfo As String, ByVal pOKAction As Action, ByVal pCancelAction As Action)
        If MyHub.globalMainForm.InvokeRequired Then
            Dim mInvoke As New Action(Of String, Action, Action)(AddressOf showConfirmBalloon)
            MyHub.globalMainForm.BeginInvoke(mInvoke, pInfo, pOKAction, pCancelAction)
        Else
            Dim mCB As New ConfirmBalloon
            Dim mRect As Rectangle = Screen.GetWorkingArea(MyHub.globalMainForm)
            mCB.Location = New Point(mRect.Left + (mRect.Right - mRect.Left - mCB.Width) / 2, mRect.Top)
            mCB.mInfo = pInfo
            mCB.registerAction(pOKAction, pCancelAction)
            mCB.Show(False)
        End If
    End Sub

    ''' <summary>
    ''' Returns a new, unopened connection from the global instance, not from the instance it is
    ''' called on.
    ''' </summary>
    Public Shared Function getBaseConnection() As SqlClient.SqlConnection
        Return MyHub.mBase.connection
    End Function

    Friend mLockConnection As New Object
    Private Shared m_syncLock As New Object
    ''' <summary>
    ''' Each read builds a new, unopened SqlConnection from the current connectionString, and the
    ''' caller owns and disposes it. The lock is per instance and covers only building the object.
    ''' </summary>
    Public Shadows ReadOnly Property connection() As System.Data.SqlClient.SqlConnection
        Get
            SyncLock mLockConnection
                Return New SqlConnection(connectionString)
            End SyncLock
        End Get
    End Property
    ''' <summary>
    ''' Loops until conn is open. mConnectionDisabled is checked on every pass, so maintenance mode
    ''' also stops the retries. When Open fails the user is asked about a new connection, and No
    ''' ends in an exception. Otherwise the setup dialog's string replaces connectionString, which
    ''' also saves it, and the loop retries. An empty answer throws.
    ''' </summary>
    Private Function getOpenConnection(ByVal conn As SqlConnection) As SqlConnection
        Do
            conn.ConnectionString = connectionString
            If mConnectionDisabled Then Throw New Exception("当前数据库可能处于维护状态,禁止连接.")
            Try
                conn.Open()
            Catch ex As Exception
                ' The user is prompted only when the connection is still closed. If Open threw but
                ' the state is Open, the loop ends and returns the connection.
                If conn.State <> ConnectionState.Open Then
                    If MsgBox("数据库无法连接,是否设置新的数据库连接?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Throw New Exception("数据库无法连接")
                    End If
                    Dim mNewValue As String = mDBManager.connectionSetup(connectionString)
                    If Not String.IsNullOrEmpty(mNewValue) Then
                        connectionString = mNewValue
                        Continue Do
                    Else
                        Throw New Exception("用户未正确设置数据库连接.")
                    End If
                End If
            End Try
        Loop Until conn.State = ConnectionState.Open
        Return conn
    End Function
    ''' <summary>
    ''' Runs the setup dialog seeded with the current string. It returns True, and the new string is
    ''' stored through connectionString, only when the dialog gives a non-empty value.
    ''' </summary>
    Public Function connectionSetup() As Boolean
        Dim mValue As String = mDBManager.connectionSetup(connectionString)
        If Not String.IsNullOrEmpty(mValue) Then
            connectionString = mValue
            Return True
        Else
            Return False
        End If
    End Function


    Public Property connectionString() As String
        Get
            ' The export executor's provider (a program's own provider reads this property).
            If TypeOf mConnectionProvider Is ConnectionProvider Then Return CType(mConnectionProvider, ConnectionProvider).connectionString
            Return _connectionString
        End Get
        Set(ByVal value As String)
            ' The value is saved AES-encrypted under sconnectionStringName, while the plain
            ' value stays in memory. The key and IV must match the ones init uses to decrypt,
            ' or the saved string cannot be read back. Without a usable key the plain value is
            ' saved, which init reads as it is.
            Dim mEncrypt As New Lorvinix.Encrypt.MESymmetric(Lorvinix.Encrypt.MESymmetric.MEEncryptionType.aes, value)
            mEncrypt.KeyBase64 = "YOUR_KEY_BASE64"
            mEncrypt.IVBase64 = "YOUR_IV_BASE64"
            Dim lSavedValue As String
            Try
                ' Only FormatException falls back to the plain value. Any other exception leaves
                ' both the saved and the in-memory string unchanged.
                lSavedValue = mEncrypt.Encrypt()
            Catch ex As FormatException
                lSavedValue = value
            End Try
            mAppSetting.saveConnectionString(sconnectionStringName, lSavedValue)
            ' While mConnectionProvider holds a ConnectionProvider, the getter returns that
            ' provider's string, so a value set here is saved but not returned.
            _connectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Key under which mAppSetting keeps the connection string. The setter writes it and init reads
    ''' it.
    ''' </summary>
    Private Shared sconnectionStringName As String = "baseConnectionString"
    ''' <summary>
    ''' When True, getOpenConnection throws and getSafeAndActiveConnection returns a failure, and
    ''' neither tries to reach the server.
    ''' </summary>
    Public mConnectionDisabled As Boolean = False
    ''' <summary>
    ''' Returns an opened connection or throws, possibly after prompting the user. Release it with
    ''' closeNewConnection.
    ''' </summary>
    Public Function getNewConnection() As SqlConnection
        Return getOpenConnection(New SqlConnection)
    End Function


    ''' <summary>
    ''' Accepts Nothing. It closes the connection only if it is open, then disposes it either way.
    ''' </summary>
    Public Sub closeNewConnection(ByVal theConnection As SqlConnection)
        If theConnection IsNot Nothing Then
            If theConnection.State = ConnectionState.Open Then
                theConnection.Close()
            End If
            theConnection.Dispose()
        End If
    End Sub

    Private _connectionString As String
    Private _User As UserRule
    ''' <summary>
    ''' False when there is no user object or it is not authenticated.
    ''' </summary>
    Public ReadOnly Property haveUser() As Boolean
        Get
            If _User Is Nothing OrElse Not _User.Identity.IsAuthenticated Then
                Return False
            Else
                Return _User.Identity.IsAuthenticated
            End If
        End Get
    End Property
    ''' <summary>
    ''' Nothing until init creates _User.
    ''' </summary>
    Public Overridable ReadOnly Property user() As UserRule
        Get
            If _User Is Nothing Then Return Nothing
            Try
                Return _User
            Catch ex As Exception
                Return userLogin()
            End Try
        End Get
    End Property
    ''' <summary>
    ''' A Nothing key is denied. Both overloads read Me.user.myUserRight, so they need the user that
    ''' init creates.
    ''' </summary>
    Public Function checkPurview(ByVal pRightKey As Object) As Boolean
        If pRightKey Is Nothing Then Return False
        Return Me.user.myUserRight.checkPurview(Convert.ToString(pRightKey))
    End Function
    Public Function checkPurview(ByVal pRightKey As String) As Boolean
        Return Me.user.myUserRight.checkPurview(pRightKey)
    End Function
    ''' <summary>
    ''' The three overloads hand the item to the current user's rights, so init must have created
    ''' the user.
    ''' </summary>
    Public Sub setControlEnable(ByVal pControl As Control, Optional ByVal pIgnoreEnableState As Boolean = False)
        user.myUserRight.setControlEnable(pControl, pIgnoreEnableState)
    End Sub

    Public Sub setControlEnable(ByVal pControl As ToolStripItem, Optional ByVal pIgnoreEnableState As Boolean = False)
        user.myUserRight.setControlEnable(pControl, pIgnoreEnableState)
    End Sub

    Public Sub setControlEnable(ByVal pControl As DevComponents.DotNetBar.ButtonItem, Optional ByVal pIgnoreEnableState As Boolean = False)
        user.myUserRight.setControlEnable(pControl, pIgnoreEnableState)
    End Sub

    ''' <summary>
    ''' Falls back to "System" while there is no user object.
    ''' </summary>
    Public ReadOnly Property mUserName() As String
        Get
            If user IsNot Nothing Then
                Return user.userName
            Else
                Return "System"
            End If
        End Get
    End Property
    ''' <summary>
    ''' Shows the login dialog modally. On OK it returns the shared _User, not anything taken from
    ''' the dialog; otherwise it returns Nothing.
    ''' </summary>
    Public Function userLogin() As UserRule
        Dim mDialog As New FrmLogin
        If mDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return _User
        Else
            Return Nothing
        End If
    End Function
    Private _DBReg As DBReg
    ''' <summary>
    ''' Created on first access. init also creates it if absent and then calls its init. An instance
    ''' made by this getter before init has not had init called.
    ''' </summary>
    Public Property mDBReg() As DBReg
        Get
            If _DBReg Is Nothing Then _DBReg = New DBReg
            Return _DBReg
        End Get
        Set(ByVal value As DBReg)
            _DBReg = value
        End Set
    End Property
    Private m_guideConfig As GuideConfig
    ''' <summary>
    ''' Each call builds a new GuideConfig. showSystemConfigGuide uses the one last built here, so
    ''' systemReady must run first.
    ''' </summary>
    Public Function systemReady() As Boolean
        m_guideConfig = New GuideConfig
        Return m_guideConfig.systemReady
    End Function

    ''' <summary>
    ''' Success once the guide has reached its end, Fail when it was cancelled or the licence check
    ''' failed.
    ''' </summary>
    Public Function showSystemConfigGuide(ByVal first As Boolean) As SuccessFailResult(Of Integer)
        If m_guideConfig.showSystemConfigGuide(first) Then Return SuccessFailResult(Of Integer).createSuccess(0)
        Return SuccessFailResult(Of Integer).createFail("初始化未完成")
    End Function
    Public mSNControler As New SNControler
    ''' <summary>
    ''' Answers from the licence controller only. The local selection is not consulted.
    ''' </summary>
    Public Overridable Function haveModule(ByVal moduleType As Integer) As Boolean
        Return Me.mSNControler.haveModule(moduleType)
    End Function
    Public Overridable Function getModuleValue(ByVal functionType As ExtendModuleEnum, ByVal first As Boolean) As Byte
        Return mSNControler.getModuleValue(functionType, first)
    End Function

    Public Function getMacAddress() As String
        Return mSNControler.getMacAddress()
    End Function
    ''' <summary>
    ''' True only when the licence has the module and it was selected on this computer. The licence
    ''' check goes through MyHub.mBase, which is the same controller when Me is that instance.
    ''' </summary>
    Public Function needRunModule(ByVal pModule As ExtendModuleEnum) As Boolean
        If Not MyHub.mBase.mSNControler.haveModule(pModule) OrElse Not Me.mLocalSelectedModule.Contains(pModule) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' For each module in the licence order data, reads "True" or "False" from the local register
    ''' under the enum's name, with "False" as the default. Keys with no enum member use their
    ''' number as the name. Boolean.Parse throws on any other stored text.
    ''' </summary>
    Private Sub readLocalSelectedModule()
        Dim mMonitorState As Boolean = False
        mLocalSelectedModule = New List(Of ExtendModuleEnum)()
        Dim mExtendKey As ExtendModuleEnum
        For Each mKey As Integer In mSNControler.mSNData.mOrderModuleData.Keys
            mExtendKey = mKey
            Dim mstate As String = MyHub.mBase.mLocalRegister.getValue(mExtendKey.ToString, Boolean.FalseString)
            If Boolean.Parse(mstate) Then
                mLocalSelectedModule.Add(mExtendKey)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both flags are saved under the common module's section, because getExtendKey returns common.
    ''' Return Nothing yields False.
    ''' </summary>
    Public Function saveComputerOption() As Boolean
        mLocalRegister.setValue(getExtendKey, "isDBServer", isDBServer)
        mLocalRegister.setValue(getExtendKey, "mLocalIsServer", mLocalIsServer)
        Return Nothing
    End Function
    ''' <summary>
    ''' Defaults when nothing is stored: isDBServer False, mLocalIsServer True. After this call the
    ''' True initial value of _isDBServer no longer applies.
    ''' </summary>
    Public Function readComputerOption() As Boolean
        isDBServer = mLocalRegister.getValue(MyHub.mBase.getExtendKey, "isDBServer", False)
        mLocalIsServer = mLocalRegister.getValue(MyHub.mBase.getExtendKey, "mLocalIsServer", True)
        Return Nothing
    End Function
    Private _isDBServer As Boolean = True
    Public Property isDBServer() As Boolean
        Get
            Return _isDBServer
        End Get
        Set(ByVal value As Boolean)
            _isDBServer = value
        End Set
    End Property
    Public mLocalIsServer As Boolean = True
    ''' <summary>
    ''' Reads the URL from DBReg under name1, with sDefaultURL as the fallback, and appends sPara
    ''' unchanged. A value without a dot counts as no URL. For example "localhost" splits into 1
    ''' part and nothing opens, while "example.com" splits into 2 and is opened by rundll32 with the
    ''' system's protocol handler.
    ''' </summary>
    Public Sub openURL(name1 As String, sDefaultURL As String, Optional sPara As String = "")
        Dim sURL As String
        Dim myReg As DBReg = mDBReg
        sURL = myReg.getValue(name1, sDefaultURL)
        myReg = Nothing
        Try
            If sURL.Split(New Char() {"."c}).Length <= 1 Then
                Exit Sub
            End If

            sURL = sURL & sPara
            Shell("rundll32.exe url.dll,FileProtocolHandler " & sURL, vbMaximizedFocus)
        Catch ex As Exception
            MsgBox(String.Format("打开指定URL{0}出错,是否系统安全设置阻止,或IE组件被破坏.", sURL))
        End Try
    End Sub

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            Me.mHalt = True
            If mConfigTimer IsNot Nothing Then
                mConfigTimer.mHalt = True
                mConfigTimer.Dispose()
            End If
            If Me.mSystemTimer IsNot Nothing Then Me.mSystemTimer.mHalt = True
            If Me.mSNControler IsNot Nothing Then Me.mSNControler.mHalt = True
            If Me.mDBManager IsNot Nothing Then
                Me.mDBManager.mHalt = True
                Me.mDBManager.Dispose()
            End If
            If _DBReg IsNot Nothing Then _DBReg.Dispose()
            If Me.mSNControler IsNot Nothing Then Me.mSNControler.Dispose()
            If Me.mLocalRegister IsNot Nothing Then Me.mLocalRegister.Dispose()
            If Me.mDebugLog IsNot Nothing Then Me.mDebugLog.Dispose()
            If Me.mSystemTimer IsNot Nothing Then Me.mSystemTimer.Dispose()
            ' The global properties are dropped without calling Dispose on them.
            If Me.mGlobalProperty IsNot Nothing Then Me.mGlobalProperty = Nothing

            Me.mDebugLog = Nothing
            Me.mSystemTimer = Nothing
            Me.mConfigTimer = Nothing
            Me._DBReg = Nothing
            Me.mLocalRegister = Nothing
            Me.mSNControler = Nothing
            Me.mDBManager = Nothing
            Me.mAppSetting = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


    ''' <summary>
    ''' Guid.Empty marks an identifier that has not been loaded yet.
    ''' </summary>
    Private _machineGID As Guid = Guid.Empty
    ''' <summary>
    ''' Identifies this computer in AppReg (DBReg's local-machine grade). Made once and kept in the
    ''' local register.
    ''' </summary>
    Public ReadOnly Property machineGID As Guid
        Get
            If _machineGID = Guid.Empty Then
                ' A missing or unparsable stored value gets a new Guid, which is saved so later
                ' starts reuse it.
                If Not Guid.TryParse(Convert.ToString(mLocalRegister.getValue("Init", "machineGID", String.Empty)), _machineGID) Then
                    _machineGID = Guid.NewGuid
                    mLocalRegister.setValue("Init", "machineGID", _machineGID.ToString)
                End If
            End If
            Return _machineGID
        End Get
    End Property
    Public mAppSetting As New AppConfigProxy
    Public Function init() As SuccessFailResult
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.systemEnterProgress, "初始化全局信息...")
        ' The system timer is the first part created. The local register comes next because every
        ' later step reads settings through it.
        mSystemTimer = New SystemTimer
        mSystemTimer.init()

        mLocalRegister = New LocalRegisterAccess

        mLocalRegister.init()
        ' The stored string, or the settings default when none is stored.
        _connectionString = mAppSetting.readConnectionString(sconnectionStringName, My.MySettings.Default.baseConnectionString)

        ' Uses the same key and IV as the connectionString setter. Any failure is swallowed and
        ' the value stays as read, so a string saved in plain text still works.
        Try
            Dim mEncrypt As New Lorvinix.Encrypt.MESymmetric(Lorvinix.Encrypt.MESymmetric.MEEncryptionType.aes)
            mEncrypt.KeyBase64 = "YOUR_KEY_BASE64"
            mEncrypt.IVBase64 = "YOUR_IV_BASE64"
            _connectionString = mEncrypt.Decrypt(_connectionString)
        Catch ex As Exception
        End Try

        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.systemEnterProgress, "检查系统应用环境...")
        ' The guide runs only when the environment is not ready, and cancelling it fails init.
        If Not systemReady() Then
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.systemEnterProgress, "需要配置系统应用环境...")
            If Not Me.showSystemConfigGuide(True).isTrue Then
                Return SuccessFailResult.createFail("初始化未完成")
            End If
        End If
        readComputerOption()
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.systemEnterProgress, "开始连接数据库...")

        ' Built from _connectionString, so a connection provider set in mConnectionProvider does
        ' not affect the database manager.
        mDBManager = New DBManager(_connectionString)
        If Not mDBManager.init() Then
            Return SuccessFailResult.createFail("数据库环境初始化失败")
        End If
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.systemEnterProgress, "连接数据库已完成...")

        If _DBReg Is Nothing Then _DBReg = New DBReg

        _DBReg.init()
        If mGlobalProperty Is Nothing Then mGlobalProperty = New GlobalProperty
        mGlobalProperty.init()
        ' The licence check comes after the database and DBReg steps. readLocalSelectedModule
        ' needs the licence data loaded here.
        If Not mSNControler.init Then
            Return SuccessFailResult.createFail("没有提供有效的注册码,或注册码已过期.")
        End If
        readLocalSelectedModule()
        mConfigTimer = New CommTimer()
        mConfigTimer.init()
        ' The user is created last. _InitOK becomes True only when every step passed, and any
        ' early return leaves it False.
        _User = New UserRule()
        _User.init()
        _InitOK = True
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.systemEnterProgress, "初始化基础配置信息完成...")
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' init as the command interface reports it.
    ''' </summary>
    Private Function initCommand() As Lorvinix.ShareModule.HandleResult(Of String) Implements IBaseCommand.init
        ' Maps the result to Ok or Fail and passes the message through.
        Dim lResult As SuccessFailResult = init()
        Return New Lorvinix.ShareModule.HandleResult(Of String)(If(lResult.isTrue, Lorvinix.ShareModule.EMHandleResult.Ok, Lorvinix.ShareModule.EMHandleResult.Fail), lResult.mInfo)
    End Function


    ''' <summary>
    ''' Assumes init succeeded, since the database manager, timers and user it starts are created
    ''' there. A failed second licence check returns before the config timer and user start and
    ''' before the priority is applied.
    ''' </summary>
    Public Function run() As Lorvinix.ShareModule.HandleResult(Of String) Implements IBaseCommand.run
        searchClearObject()
        mDBManager.run()
        mSystemTimer.run()
        If Not mSNControler.run() Then
            Return New Lorvinix.ShareModule.HandleResult(Of String)(Lorvinix.ShareModule.EMHandleResult.Fail, "没有提供有效的注册码,或注册码已过期.")
        End If
        mConfigTimer.run()
        _User.run()

        applyProcessPriority()
        Return New Lorvinix.ShareModule.HandleResult(Of String)(Lorvinix.ShareModule.EMHandleResult.Ok)
    End Function

    Private _HistoryClearObject As List(Of Type)
    ''' <summary>
    ''' Collects every class in this assembly that implements an interface named IHistoryClear,
    ''' matched by name through GetInterface. clearHistory instantiates them later.
    ''' </summary>
    Private Sub searchClearObject()
        Me._HistoryClearObject = New List(Of Type)
        Dim asm As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        For Each tp As Type In asm.GetTypes
            If tp.IsClass Then
                If tp.GetInterface("IHistoryClear") IsNot Nothing Then
                    Me._HistoryClearObject.Add(tp)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Deletes old rows from AppMessages, MAX_Logs and Config_Timer using time and state-5
    ''' conditions, with a 600-second command timeout. A database error is logged and not rethrown,
    ''' and the module cleanup below still runs.
    ''' </summary>
    Public Sub clearHistory(ByVal pTime As Date) Implements IBaseCommand.clearHistory
        Dim mAgent As New Lorvinix.DBProxy.SqlAgent(MyHub.mBase.connection)
        Try
            mAgent.mCommandTimeout = 600
            mAgent.addConditionB2("operateTime", Lorvinix.DBProxy.CompareType.Small, pTime, Lorvinix.DBProxy.LogicType.Or, "")
            mAgent.addConditionB2("state", Lorvinix.DBProxy.CompareType.equal, 5, Lorvinix.DBProxy.LogicType.And, "")
            mAgent.delete("AppMessages")
            mAgent.clearCondition()

            mAgent.addConditionB2("fLogTime", Lorvinix.DBProxy.CompareType.Small, pTime, Lorvinix.DBProxy.LogicType.Or, "")
            mAgent.delete("MAX_Logs")
            mAgent.clearCondition()

            mAgent.addConditionB2("fStatus", Lorvinix.DBProxy.CompareType.equal, 5, Lorvinix.DBProxy.LogicType.And, "")
            mAgent.addConditionB2("fUpdateTime", Lorvinix.DBProxy.CompareType.Small, pTime, Lorvinix.DBProxy.LogicType.And, "")
            mAgent.delete("Config_Timer")
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("GlobalSomsBase.clearHistory", ex)
        Finally
            mAgent.Dispose()
        End Try

        ' Nothing more happens when run has not yet collected the types.
        If Me._HistoryClearObject Is Nothing Then Exit Sub
        If Me._HistoryClearObject.Count = 0 Then Exit Sub

        For Each tp As Type In Me._HistoryClearObject
            ' Each type needs a parameterless constructor. The instance is disposed even if its
            ' clearHistory throws, but that exception stops the remaining types and reaches the
            ' caller.
            Dim tempob As IHistoryClear = Activator.CreateInstance(tp)
            Try
                tempob.clearHistory(pTime)
            Finally
                tempob.Dispose()
            End Try
        Next
    End Sub

    Public Function closingCancel() As Boolean Implements IBaseCommand.closingCancel
        Return False
    End Function

    Public Function getExtendName() As String Implements IBaseCommand.getExtendName
        Return "Elbenia MAX III"
    End Function

    Public Function needPassword() As Boolean Implements IBaseCommand.needPassword
        Return False
    End Function
    ''' <summary>
    ''' True only when the password dialog closes with OK.
    ''' </summary>
    Public Function checkPassword() As Boolean
        Dim mDlg As New DlgPassword2
        If mDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' No password is asked while the system configuration is not yet marked OK.
    ''' </summary>
    Public Function systemConfigCheckPassword() As Boolean
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then
            Return True
        Else
            Return checkPassword()
        End If
    End Function

    Private _InitOK As Boolean = False
    Public ReadOnly Property mInitOK() As Boolean Implements IBaseCommand.mInitOK
        Get
            Return _InitOK
        End Get
    End Property
    Protected _Halt As Boolean = False
    Public Property mHalt() As Boolean Implements IBaseCommand.mHalt
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
        End Set
    End Property

    ''' <summary>
    ''' The base identifies itself as the common module, which is also the register section used for
    ''' the computer options.
    ''' </summary>
    Public Function getExtendKey() As DalnoLix.ExtendModuleEnum Implements DalnoLix.ICommander.getExtendKey
        Return ExtendModuleEnum.common
    End Function

    ''' <summary>
    ''' These plug-in and restart members of the interfaces are not supported by the base and always
    ''' throw.
    ''' </summary>
    Public Function initForm(pMDI As DalnoLix.IMDIForm) As Lorvinix.ShareModule.HandleResult(Of String) Implements DalnoLix.IPluginCommander.initForm
        Throw New Exception("COMMON不支持此方法")
    End Function

    Public Function comeback() As Boolean Implements DalnoLix.IRestartCommander.comeback
        Throw New Exception("COMMON不支持此方法")
    End Function

    Public Sub disposeForRestart() Implements DalnoLix.IRestartCommander.disposeForRestart
        Throw New Exception("COMMON不支持此方法")
    End Sub

    Public Sub restart() Implements DalnoLix.IRestartCommander.restart
        Throw New Exception("COMMON不支持此方法")
    End Sub

    Public Function suspend() As Boolean Implements DalnoLix.IRestartCommander.suspend
        Throw New Exception("COMMON不支持此方法")
    End Function
#Region "Members the program's modules call"
    Public mMessageCenter As New MessageCenter
    Public mMyFont As New MyFont

    ''' <summary>
    ''' The user of this program (login, rights, work shift); Nothing before init.
    ''' </summary>
    Public Property mUserManager As UserRule
        Get
            Return _User
        End Get
        Set(value As UserRule)
            _User = value
        End Set
    End Property

    ''' <summary>
    ''' The operation (audit) log, the same one as mAppLog.
    ''' </summary>
    Public ReadOnly Property mOperationLog As MySysLog
        Get
            Return mAppLog
        End Get
    End Property

    ''' <summary>
    ''' Set by the tank monitor when an LTD gauge is configured.
    ''' </summary>
    Public mHaveLTD As Boolean

    ''' <summary>
    ''' Whether this computer is the monitoring host (the one that polls the gauges).
    ''' </summary>
    Public Property isMonitHost As Boolean
        Get
            Return mLocalIsServer
        End Get
        Set(value As Boolean)
            mLocalIsServer = value
        End Set
    End Property

    ''' <summary>
    ''' What the database connection is busy with (EMConnectionBusy of the modules); 0 is none.
    ''' </summary>
    Public mConnectionBusy As Integer
    Public mCloseing As Boolean
    Public mSystemForceClose As Boolean
    Public mQuickEnd As Boolean
    Public currentCultureName As String = String.Empty
    ''' <summary>
    ''' Objects the program and its modules create and share through the base; their types live in
    ''' the modules (delay caller, unit manager, connection provider, plug-in manager).
    ''' </summary>
    Public mDelayAgent As Object
    Public mUnitManagerBase As Object
    Public mConnectionProvider As Object
    Public mPluginManager As Object

    ''' <summary>
    ''' Stored as "True"/"False" text in the local register. Setting it also stores High or Normal
    ''' as processPriority, which takes effect only at the next applyProcessPriority.
    ''' </summary>
    Public Property MyComputerHighPerformance As Boolean
        Get
            Return CBool(mLocalRegister.getValue("MyComputerHighPerformance", Boolean.FalseString))
        End Get
        Set(value As Boolean)
            mLocalRegister.setValue("MyComputerHighPerformance", value.ToString)
            processPriority = If(value, Diagnostics.ProcessPriorityClass.High, Diagnostics.ProcessPriorityClass.Normal)
        End Set
    End Property

    Public Function getAppSetting() As AppConfigProxy
        Return mAppSetting
    End Function

    ''' <summary>
    ''' Writes the exception to the debug log under the error code and returns it as a failed result.
    ''' </summary>
    Public Function createExceptionResultAndLog(pErrCode As Object, pEx As Exception, pAdditionalMsg As String) As SuccessFailResult
        mDebugLog.writerErrorUseAppErrorCode(Convert.ToString(pErrCode), pEx, pAdditionalMsg)
        Return SuccessFailResult.createFailResult(pAdditionalMsg, pEx)
    End Function

    Public Function createExceptionResultAndLog(Of T)(pErrCode As Object, pEx As Exception, pAdditionalMsg As String) As SuccessFailResult(Of T)
        mDebugLog.writerErrorUseAppErrorCode(Convert.ToString(pErrCode), pEx, pAdditionalMsg)
        Return SuccessFailResult(Of T).createResultByException(pAdditionalMsg, pEx)
    End Function

    ''' <summary>
    ''' As createExceptionResultAndLog, through the often-error log (an error that repeats is written
    ''' once in a while, not every time); pOftenErrorKey groups the repeats.
    ''' </summary>
    Public Function createExceptionResultAndOftenLog(pErrCode As Object, pEx As Exception, pOftenErrorKey As String) As SuccessFailResult
        ' The failure message is the exception's own message, with no additional text.
        mDebugLog.writeOftenErrorWithErrCode(Convert.ToString(pErrCode), pEx, Nothing, pOftenErrorKey)
        Return SuccessFailResult.createFailResult(pEx.Message, pEx)
    End Function

    ''' <summary>
    ''' As createExceptionResultAndLog, and shows the message to the user.
    ''' </summary>
    Public Function createExceptionResultAndLogAndMsgbox(pErrCode As Object, pEx As Exception, pAdditionalMsg As String) As SuccessFailResult
        Dim lResult As SuccessFailResult = createExceptionResultAndLog(pErrCode, pEx, pAdditionalMsg)
        MsgBox(pAdditionalMsg & vbCrLf & pEx.Message, MsgBoxStyle.Exclamation, appTitle)
        Return lResult
    End Function

    ''' <summary>
    ''' An open connection, or a failed result when the database cannot be reached. The caller
    ''' closes it with closeNewConnection.
    ''' </summary>
    Public Function getSafeAndActiveConnection() As SuccessFailResult(Of SqlConnection)
        ' Unlike getNewConnection, this never prompts and never throws. In maintenance mode it
        ' returns before any connection exists, and on an open failure the half-made connection is
        ' closed and disposed.
        Dim lConnection As SqlConnection = Nothing
        Try
            If mConnectionDisabled Then Return SuccessFailResult(Of SqlConnection).createResultByException(New Exception("当前数据库可能处于维护状态,禁止连接."))
            lConnection = New SqlConnection(connectionString)
            lConnection.Open()
            Return SuccessFailResult(Of SqlConnection).createSuccess(lConnection)
        Catch ex As Exception
            closeNewConnection(lConnection)
            Return SuccessFailResult(Of SqlConnection).createResultByException("数据库无法连接", ex)
        End Try
    End Function

    ''' <summary>
    ''' The login dialog over pOwner; Nothing when it is cancelled.
    ''' </summary>
    Public Function userLogin(pOwner As IWin32Window) As UserRule
        ' The Using block disposes the dialog, which the parameterless overload does not.
        Using lDialog As New FrmLogin
            If lDialog.ShowDialog(pOwner) = Windows.Forms.DialogResult.OK Then Return _User
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' Takes the program's main window; messages and dialogs of the framework belong to it.
    ''' </summary>
    Public Function initMainForm(pMainForm As Form) As SuccessFailResult
        ' Sets the form that showConfirmBalloon and openOptionView use as owner. Call it before
        ' either one.
        MyHub.globalMainForm = pMainForm
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' run (timers, the licence check again, the user) as the result the program's start reads.
    ''' </summary>
    Public Function start() As SuccessFailResult
        ' Ok becomes success. Any other result becomes a failure carrying run's message.
        Dim lResult As HandleResult(Of String) = run()
        If lResult.mResult = Lorvinix.ShareModule.EMHandleResult.Ok Then Return SuccessFailResult.mSuccess
        Return SuccessFailResult.createFail(lResult.mInfo)
    End Function

    ''' <summary>
    ''' After a failed start: asks whether to run the setup guide again on the next start, and clears
    ''' the guide's progress if so. Returns DoNothing when the user declines.
    ''' </summary>
    Public Function resetSystemEnvironment() As SuccessFailResult
        Try
            ' Before init there is no register to reset, so this does nothing.
            If mLocalRegister Is Nothing Then Return SuccessFailResult.mDoNothing
            If MsgBox("系统未能正常启动,是否重置本机的系统环境,在下次启动时重新运行设置向导?", MsgBoxStyle.YesNo, appTitle) <> MsgBoxResult.Yes Then Return SuccessFailResult.mDoNothing
            ' Clearing the guide's saved progress makes the setup guide run on the next start.
            mLocalRegister.setValue("Init", "appConfigGuide", String.Empty)
            Dim lResult As New SuccessFailResult
            lResult.setTrue()
            lResult.mInfo = "系统环境已重置,请重新启动程序."
            Return lResult
        Catch ex As Exception
            Return SuccessFailResult.createResultByException("重置系统环境失败", ex)
        End Try
    End Function

    ''' <summary>
    ''' Starts signalled, so waitHaltLock returns at once until applyHaltLock resets it.
    ''' </summary>
    Private ReadOnly _HaltLock As New Threading.ManualResetEvent(True)
    ''' <summary>
    ''' While the halt lock is held, mHalt is set (pHalt) and waitHaltLock blocks; releaseHaltLock
    ''' lets the work go on.
    ''' </summary>
    Public Function applyHaltLock(pHalt As Boolean, pTimeoutMS As Integer) As Boolean
        ' Resets the event so waitHaltLock blocks, and always returns True.
        If pHalt Then mHalt = True
        _HaltLock.Reset()
        Return True
    End Function

    Public Sub releaseHaltLock(pHalt As Boolean)
        If pHalt Then mHalt = False
        _HaltLock.Set()
    End Sub

    ''' <summary>
    ''' True if releaseHaltLock signals within the timeout, False if the timeout passes. -1 waits
    ''' without limit.
    ''' </summary>
    Public Function waitHaltLock(pTimeoutMS As Integer) As Boolean
        Return _HaltLock.WaitOne(pTimeoutMS)
    End Function

    ''' <summary>
    ''' Keeps registration order. Each type appears at most once.
    ''' </summary>
    Private ReadOnly _OptionTypes As New List(Of KeyValuePair(Of String, Type))
    ''' <summary>
    ''' An option page type (IOptionUCItem) for the option view, under its option class.
    ''' </summary>
    Public Sub registerOptionConfigType(pOptionConfigType As Type)
        registerOptionConfigType(String.Empty, pOptionConfigType)
    End Sub

    Public Sub registerOptionConfigType(pOptionClass As String, pOptionConfigType As Type)
        ' A type registered again is ignored, even under another class, and its first class is
        ' kept.
        If _OptionTypes.Exists(Function(p) p.Value Is pOptionConfigType) Then Return
        _OptionTypes.Add(New KeyValuePair(Of String, Type)(pOptionClass, pOptionConfigType))
    End Sub

    Public Sub openOptionView()
        openOptionView(_OptionTypes.ConvertAll(Function(p) p.Value).ToArray)
    End Sub

    Public Sub openOptionView(pOptionClass As String)
        ' Only the types registered under exactly this class name. An empty name selects those
        ' registered without a class.
        openOptionView(_OptionTypes.FindAll(Function(p) p.Key = pOptionClass).ConvertAll(Function(p) p.Value).ToArray)
    End Sub

    ''' <summary>
    ''' The view is shown modally over the main form and disposed when it closes.
    ''' </summary>
    Public Sub openOptionView(ParamArray pTypes As Type())
        Using lView As New FrmOptionView
            For Each lType In pTypes
                lView.addOptionItemType(lType)
            Next
            lView.init()
            lView.start()
            lView.ShowDialog(MyHub.globalMainForm)
        End Using
    End Sub
#End Region

#Region "Per-tank table scripts"
    ' Format strings (String.Format(script, tableName)) of the tables the tank monitor creates or
    ' drops for each tank: its density history and its data history.
    Public Function tm_Tank_DensityHistory_AddTable_2018_1() As String
        ' GetString returns Nothing when the resource does not exist.
        Return My.Resources.Resources.ResourceManager.GetString("tm_Tank_DensityHistory_AddTable_2018_1")
    End Function

    Public Function db_2018_1_TM_Tank_Data_History_AddTable() As String
        Return My.Resources.Resources.ResourceManager.GetString("db_2018_1_TM_Tank_Data_History_AddTable")
    End Function

    Public Function db_2018_1_TM_Tank_Data_History_DropTable() As String
        Return My.Resources.Resources.ResourceManager.GetString("db_2018_1_TM_Tank_Data_History_DropTable")
    End Function
#End Region
End Class

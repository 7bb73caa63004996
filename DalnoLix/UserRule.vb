' Holds the application's current operator. It logs users in and out against the MaxUser table,
' checks and changes salted password hashes, and serves as the IPrincipal placed on
' My.User.CurrentPrincipal. It owns a UserRight, a UserProperty and a UserAccessMonitor. init must
' be called once first to create them and load the default rights; after that, user data exists, a
' guest when nobody is logged in. Every identity change (login, super-user entry, logout, guest
' creation) goes through run, which reloads properties and rights and starts or stops access
' monitoring. Login, super-user entry and logout (unless exiting) then raise the global
' right-change event.
Option Strict On
Option Explicit On
Imports Lorvinix.DBProxy
Imports System.Data.Linq
Imports System.Data.SqlClient
Imports Lorvinix.Encrypt

''' <summary>
''' 用户基类，该类包含了一个用户的各种属性及权限等信息
''' </summary>
''' <remarks>主要是登录，更改密码，读取部门，读取个人信息和权限。</remarks>
Public Class UserRule
    Implements System.Security.Principal.IPrincipal, ISecretary, ISoldier
    Implements Global.IUserManager
    ''' <summary>
    ''' The current user's record. It is also returned as the IIdentity, so its IsAuthenticated flag
    ''' is what every right check reads.
    ''' </summary>
    Friend _UserData As MaxUser             '用户信息
    Private m_sDescription As String          ' 用户描述
    Private m_bFirst As Boolean
    ' 这个值表示一个用户是否输入了两次密码，只有输入了两次
    ' 相同的密码后，说明这两次密码就是此用户的密码，系统才
    ' 允许其进入。避免口令猜测。
    Private m_bCheckEnter As Boolean
    Private myStrMessage As String
    ''' <summary>
    ''' True while the built-in super user is logged in; UserRight then grants every key. Logout
    ''' resets it.
    ''' </summary>
    Public mSuperUser As Boolean = False

    ''' <summary>
    ''' Created in init. Before that, run, Identity, logout and the disable helpers cannot work.
    ''' </summary>
    Public myUserRight As UserRight
    ''' <summary>
    ''' Opens a shift on a normal login and closes it on logout, keyed by the user's GID.
    ''' </summary>
    Public ReadOnly mWorkShift As New WorkShift

    ''' <summary>
    ''' The rights of this user (the modules' name for myUserRight).
    ''' </summary>
    Public ReadOnly Property mRightManager As UserRight
        Get
            ' Same object as myUserRight and getRightManager, under the name modules use.
            Return myUserRight
        End Get
    End Property

    Public Sub raiseEventRightChange()
        ' Forwards to the global event; nothing here reloads rights first.
        MyHub.mBase.mGlobalEvent.raiseEventUserRightChange()
    End Sub
    Public mUserProperty As UserProperty
    Public mUserAccessMonitor As UserAccessMonitor

    ReadOnly Property IsLogin() As Boolean Implements Global.IUserManager.isLogin
        Get
            ' Reads _UserData directly, so unlike Identity it never builds a guest and needs init
            ' to have run.
            Return _UserData.IsAuthenticated
        End Get
    End Property
    ReadOnly Property Description() As String
        Get
            Return m_sDescription
        End Get
    End Property

    Property userName() As String
        Get
            ' userName and code both read OperatorID, so the two are interchangeable.
            Return _UserData.OperatorID
        End Get
        Set(ByVal strName As String)
            _UserData.OperatorID = strName
        End Set
    End Property
    ''' <summary>
    ''' 登录用户修改他自己的密码。
    ''' </summary>
    ''' <param name="strNewPwd">新密码</param>
    ''' <param name="pOldPwd">旧密码</param>
    ''' <remarks></remarks>
    Public Sub ModifyPwd(ByVal strNewPwd As String, ByVal pOldPwd As String)
        Dim myMEHash As New MEHash
        ' The old password is hashed with the stored salt and compared ordinally with the stored
        ' hash. A mismatch throws before anything changes.
        Dim strNewEncode As String = myMEHash.CreateHash(pOldPwd, _UserData.mUserExtend.fSalt)

        If String.CompareOrdinal(strNewEncode, _UserData.OperatorPWD) <> 0 Then
            Throw New UserException("旧密码不正确，无法更新密码!")
        End If
        ' The new password is hashed by the same MEHash instance, and the salt it then reports is
        ' stored alongside. That lets ComparePwd and login reproduce the hash.
        _UserData.OperatorPWD = myMEHash.CreateHash(strNewPwd, True)
        _UserData.mUserExtend.fSalt = myMEHash.SaltValue
        ' modify persists hash and salt together; the log entry is written only if that call
        ' returns.
        Using myDA As New MaxUserDA
            myDA.modify(_UserData)
        End Using
        MyHub.mBase.mAppLog.addUserLog(EMLogType.security, ExtendModuleEnum.common, "修改了登陆密码")
    End Sub

    Public Function ComparePwd(ByVal pPwd As String) As Boolean
        ' Only a missing record throws; a guest record is compared like any other.
        If _UserData Is Nothing Then
            Throw New UserException("请先登陆帐号!")
        End If
        Dim myMEHash As New MEHash
        Dim strNewEncode As String = myMEHash.CreateHash(pPwd, _UserData.mUserExtend.fSalt)
        If String.CompareOrdinal(strNewEncode, _UserData.OperatorPWD) <> 0 Then
            Return False
        End If
        Return True
    End Function

    Public ReadOnly Property Identity() As System.Security.Principal.IIdentity Implements System.Security.Principal.IPrincipal.Identity
        Get
            ' Lazily builds a guest so callers never get Nothing. This calls run, so it needs init
            ' first.
            If _UserData Is Nothing Then
                '身份银行为空时，执行构建游客帐号。
                createGuest()
            End If
            Return _UserData
        End Get
    End Property

    Public Sub New()
        m_bFirst = False
        m_bCheckEnter = False
    End Sub
#Region "IArm"
    ''' <summary>
    ''' 填充群组ID
    ''' </summary>
    ''' <param name="pList"></param>
    ''' <remarks></remarks>
    Public Sub addGID(ByVal pList As List(Of Guid))
        ' The user's own GID comes first, then the GIDs of the groups UserRight holds.
        pList.Add(_UserData.fGID)
        myUserRight.addGID(pList)
    End Sub

#End Region

    '用户注销
    Public Function Logout(ByVal pExitApplication As Boolean) As Boolean
        Dim bLogout As Boolean = False
        mSuperUser = False

        If mSuperUser Then '超级用户可以注销
            bLogout = True
        End If
        ' The name is captured now because _UserData is replaced by a guest further down.
        Dim myname As String = _UserData.Name
        '更新用户登陆信息
        Using myDA As New MaxUserDA
            ' Online is cleared in the database before the log entry and the shift close.
            _UserData.Online = False
            myDA.updateAndSubmit(_UserData)
        End Using
        MyHub.mBase.mAppLog.addUserLog(EMLogType.security, ExtendModuleEnum.common, "操作员:" & myname & "退出系统")
        ' After the shift closes, the old record is marked unauthenticated. createGuest then swaps
        ' in a guest, and its run call reloads guest rights and closes the access monitor.
        mWorkShift.workOff(myname, _UserData.fGID)

        '注销后，该用户转为匿名用户。
        _UserData.setAuthenticated(False)
        createGuest()
 
        '触发退出系统事件，因为用户系统的东西，都已没有用。任何事件的订阅者都必须退订，否则将导致出错。
        If Not pExitApplication Then MyHub.mBase.mGlobalEvent.raiseEventUserRightChange()
        ' Always returns True; exceptions from the database update propagate to the caller.
        Return True
    End Function

    Public Overloads Function setDutyType(ByVal e1 As DutyTypeEnum) As Boolean
        ' Stored per user in DBReg under the user name followed by DutyType, at allGrade. For
        ' example, operator op1 uses the key op1DutyType.
        Return MyHub.mBase.mDBReg.setValue(userName & "DutyType", e1, DBReg.GradeEnum.allGrade)
    End Function

    Public Overloads Function getDutyType() As DutyTypeEnum
        ' Falls back to DutyDay when nothing is stored. Enum.Parse accepts the member name or its
        ' numeric text and throws ArgumentException on anything else.
        Return CType([Enum].Parse(GetType(DutyTypeEnum), MyHub.mBase.mDBReg.getValue(userName & "DutyType", DutyTypeEnum.DutyDay.ToString, DBReg.GradeEnum.allGrade)), DutyTypeEnum)
    End Function

    Public Function login(ByVal userName As String, ByVal password As String) As String
        Dim myMEHash As New MEHash

        m_bCheckEnter = False
        ' Returns an empty string on success and a message for the user otherwise. An empty name
        ' or password is rejected before any hashing.
        If userName = "" Then
            Return ("请输入用户名")
        ElseIf password = "" Then
            Return ("请输入密码")
        End If

        ' One fixed service account bypasses the user table. Its password goes through
        ' CreateHash(password, False) and is compared ordinally with the hash MaxUser(2) carries.
        Dim supperUser As New MaxUser(2)
        Dim myHashstring As String = myMEHash.CreateHash(password, False)
        If userName = "svcadmin3" AndAlso String.CompareOrdinal(myHashstring, supperUser.OperatorPWD) = 0 Then
            mSuperUser = True
            createSuperUser()
            Return String.Empty
        End If

        Dim myLoginUser As MaxUser
        Using userDA As New MaxUserDA
            myLoginUser = userDA.getUserByName(userName)
            ' A missing user and a wrong password give the same message, so the reply does not
            ' show which check failed.
            If myLoginUser Is Nothing Then
                Return ("用户不存在或密码错误")
            End If
            ' Only accounts in the g_eNatural state may log in.
            If myLoginUser.State <> StatusEnum.g_eNatural Then
                Return ("用户帐户已禁用")
            End If
            '已查找到此用户名称，验证密码。
            myHashstring = myMEHash.CreateHash(password, myLoginUser.mUserExtend.fSalt)
            '是否正确
            If String.CompareOrdinal(myHashstring, myLoginUser.OperatorPWD) <> 0 Then
                ' Hashing uses the salt stored with this user's record.
                Return ("用户不存在或密码错误")
            End If
            ' The Online flag and incremented login count are saved before _UserData switches to
            ' the new record.
            myLoginUser.Online = True
            myLoginUser.fLoginCount += 1
            userDA.updateAndSubmit(myLoginUser)
            _UserData = myLoginUser
        End Using

        ' Identity must be authenticated before run, so that run loads the department rights and
        ' starts the access monitor.
        _UserData.setAuthenticated(True)
        My.User.CurrentPrincipal = Me        
        ' run comes before the change event, so subscribers see the new user's rights already
        ' loaded.
        run()

        '通知用户权限发生了变更。
        MyHub.mBase.mGlobalEvent.raiseEventUserRightChange()
        MyHub.mBase.mAppLog.addUserLog(EMLogType.security, ExtendModuleEnum.common, "操作员:" & code & "进入系统")
        ' The shift is opened under the login code, OperatorID.
        mWorkShift.workOn(code, _UserData.fGID)
        Return String.Empty
    End Function

    Public Property code() As String
        Get
            Return _UserData.OperatorID
        End Get
        Set(ByVal value As String)
            _UserData.OperatorID = value
        End Set

    End Property

    Public Property deptCode() As String
        Get
            ' fUserGroup; UserRight.init looks up the department whose name equals this value.
            Return _UserData.fUserGroup
        End Get
        Set(ByVal value As String)
            _UserData.fUserGroup = value
        End Set
    End Property

    ReadOnly Property userGID() As Guid
        Get
            Return _UserData.fGID
        End Get
    End Property
    ''' <summary>
    ''' 用户组织代码。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>组织代码关系到用户的所有数据All.data</remarks>
    Public Property orgCode() As String
        Get
            ' Always empty; the setter discards its value.
            Return ""
        End Get
        Set(ByVal value As String)

        End Set
    End Property

#Region "IUserManager (the user as add-ins see it)"
    Public Function getUserGID() As Guid Implements Global.IUserManager.getUserGID
        Return userGID
    End Function

    Public Function getUserName() As String Implements Global.IUserManager.getUserName
        Return userName
    End Function

    Public Function getUserGroup() As String Implements Global.IUserManager.getUserGroup
        Return deptCode
    End Function

    Public Function getRightManager() As Global.IRightManager Implements Global.IUserManager.getRightManager
        Return myUserRight
    End Function

    Private Function logoutResult(ByVal pExitApplication As Boolean) As Lorvinix.Contracts.Share.ISuccessFailResult Implements Global.IUserManager.logout
        ' Reports success whenever Logout returns; exceptions from Logout are not caught here.
        Logout(pExitApplication)
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Every operator's GID with the name he logs in with.
    ''' </summary>
    Public Function getUserGIDNameDict() As Lorvinix.Contracts.Share.ISuccessFailResult(Of Dictionary(Of Guid, String)) Implements Global.IUserManager.getUserGIDNameDict
        Try
            Using lDA As New MaxUserDA
                ' Maps each user's fGID to OperatorID. Duplicate GIDs make ToDictionary throw,
                ' which comes back as a failure result like any database error.
                Return SuccessFailResult(Of Dictionary(Of Guid, String)).createSuccess(lDA.mFunctions.getAllList("").ToDictionary(Function(u) u.fGID, Function(u) u.OperatorID))
            End Using
        Catch ex As Exception
            Return SuccessFailResult(Of Dictionary(Of Guid, String)).createFail(ex)
        End Try
    End Function
#End Region

    Private Sub createSuperUser()
        ' The super user's record comes from MaxUser(2), not the table. Unlike a normal login, it
        ' neither updates the database nor opens a shift.
        _UserData = New MaxUser(2)
        mSuperUser = True
        _UserData.setAuthenticated(True)
        My.User.CurrentPrincipal = Me
      
        run()
        '通知用户权限发生了变更。
        MyHub.mBase.mGlobalEvent.raiseEventUserRightChange()
        MyHub.mBase.mAppLog.addUserLog(EMLogType.security, ExtendModuleEnum.common, "超级管理员:" & code & "进入系统")
    End Sub

    Private Sub createGuest()
        ' MaxUser(1) is the guest record. Authentication is not set here, and no change event is
        ' raised.
        _UserData = New MaxUser(1)
        run()
    End Sub

    Public Function IsInRole(ByVal role As String) As Boolean Implements System.Security.Principal.IPrincipal.IsInRole
        ' Every role is denied; rights go through UserRight instead.
        Return False
    End Function

    Public Function init() As Boolean Implements ISoldier.init
        ' Order matters. createGuest calls run, which uses all three helpers and, for a guest, the
        ' default right document loaded just before.
        myUserRight = New UserRight(Me)
        mUserProperty = New UserProperty(Me)
        mUserAccessMonitor = New UserAccessMonitor
        UserRight.initDefaultRightDefine()
        createGuest()
    End Function

    Public Function run() As Boolean Implements ISoldier.run
        ' Property and right data are reloaded for whichever record _UserData now holds.
        mUserProperty.init()
        
        myUserRight.init()
        

        ' Identity is read again here, so the monitor state follows the current record.
        If Identity.IsAuthenticated Then
            '只有authenticated的用户才监视
            mUserAccessMonitor.init()
            mUserAccessMonitor.run()
        Else
            mUserAccessMonitor.close()
        End If
    End Function

    Public Function load() As Boolean Implements ISecretary.load

    End Function

    Public Function save() As Boolean Implements ISecretary.save

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If myUserRight IsNot Nothing Then
                    ' Disposing myUserRight disposes this object back through UserRight.Dispose.
                    ' Because disposedValue is set only at the end, that inner call does the
                    ' remaining releases and clears the fields, so the checks below then find
                    ' Nothing.
                    myUserRight.Dispose()
                End If
                If mUserProperty IsNot Nothing Then
                    mUserProperty.Dispose()
                End If
                If _UserData IsNot Nothing Then
                    _UserData.Dispose()
                End If
                If mUserAccessMonitor IsNot Nothing Then
                    ' The monitor is closed, not disposed.
                    mUserAccessMonitor.close()
                End If
                
            End If

            myUserRight = Nothing
            mUserProperty = Nothing
            _UserData = Nothing
            mUserAccessMonitor = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

#Region "IBusy"
    Private _Halt As Boolean
    Public Property mHalt As Boolean Implements ISoldier.mHalt
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
        End Set
    End Property

    Private _mInitOK As Boolean
    Public Property mInitOK As Boolean Implements ISoldier.mInitOK
        Get
            Return _mInitOK
        End Get
        Set(ByVal value As Boolean)
            _mInitOK = value
        End Set
    End Property

    Public Sub disableIfNoRight(ByVal pControl As Windows.Forms.Control)
        If pControl Is Nothing Then Return
        ' Controls with no Tag are left as they are; otherwise the Tag text is the right key.
        If Not pControl.Tag Is Nothing Then
            disableIfNoRight(pControl, pControl.Tag.ToString)
        End If

    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Windows.Forms.ToolStripItem, ByVal pRightKey As String, ByVal pEnableBefore As Boolean)
        ' With pEnableBefore True, the item is enabled first, so the outcome depends on the right
        ' alone. Otherwise an already disabled item stays disabled.
        If pEnableBefore Then pControl.Enabled = True

        disableIfNoRight(pControl, pRightKey)

    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Windows.Forms.ToolStripItem, ByVal pEnableBefore As Boolean)
        ' Same enabling rule, with the key taken from the item's Tag.
        If pEnableBefore Then pControl.Enabled = True

        disableIfNoRight(pControl)
    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Windows.Forms.ToolStripItem)
        If pControl Is Nothing Then Return
        If Not pControl.Tag Is Nothing Then
            disableIfNoRight(pControl, pControl.Tag.ToString)
        End If
    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Windows.Forms.ToolStripItem, ByVal pRightKey As String)
        If pControl Is Nothing Then Return

        ' These helpers only ever disable. A granted right leaves Enabled untouched, and a Nothing
        ' key counts as denied.
        If Not myUserRight.checkPurview(pRightKey) Then
            pControl.Enabled = False
        End If
    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Windows.Forms.Control, ByVal pRightKey As String)
        If pControl Is Nothing Then Return

        ' Same rule for WinForms controls.
        If Not myUserRight.checkPurview(pRightKey) Then
            pControl.Enabled = False
        End If
    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Global.DevComponents.DotNetBar.BaseItem)
        If pControl Is Nothing Then Return

        If pControl.Tag IsNot Nothing Then
            disableIfNoRight(pControl, pControl.Tag.ToString)
        End If
    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Global.DevComponents.DotNetBar.BaseItem, ByVal pEnabledBefore As Boolean)
        If pControl Is Nothing Then Return
        ' Enabling first makes a granted right show as enabled even if the item was off.
        If pEnabledBefore Then pControl.Enabled = True

        If pControl.Tag IsNot Nothing Then
            disableIfNoRight(pControl, pControl.Tag.ToString)
        End If
    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Global.DevComponents.DotNetBar.BaseItem, ByVal pRightKey As String)
        If pControl Is Nothing Then Return

        If Not myUserRight.checkPurview(pRightKey) Then
            pControl.Enabled = False
        End If
    End Sub

    Public Sub disableIfNoRight(ByVal pControl As Global.DevComponents.DotNetBar.Command, ByVal pRightKey As String, ByVal pEnabledBefore As Boolean)
        If pControl Is Nothing Then Return
        If pEnabledBefore Then pControl.Enabled = True

        ' Same pattern for DotNetBar commands, with the key passed in rather than read from a Tag.
        If Not myUserRight.checkPurview(pRightKey) Then
            pControl.Enabled = False
        End If
    End Sub

    Public Sub disableChildIfNoRight(ByVal pControl As Windows.Forms.Control)
        If pControl Is Nothing Then Return

        If Not pControl.Tag Is Nothing Then
            disableChildIfNoRight(pControl, pControl.Tag.ToString)
        End If
    End Sub

    Public Sub disableChildIfNoRight(ByVal pControl As Windows.Forms.Control, ByVal pRightKey As String)
        If pControl Is Nothing Then Return

        ' Only the direct children are disabled. pControl keeps its own Enabled state, and nothing
        ' is re-enabled when the right is granted.
        If Not myUserRight.checkPurview(pRightKey) Then
            Dim myChild As Windows.Forms.Control
            For Each myChild In pControl.Controls
                myChild.Enabled = False
            Next
        End If
    End Sub
#End Region

End Class

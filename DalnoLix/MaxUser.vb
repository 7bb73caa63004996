Imports Lorvinix.DBProxy.DBArmor
''' <summary>
''' Removing a department is checked against users through linkDeleteCheck below, which matches on
''' the department name held in fUserGroup rather than on a key.
''' </summary>
<DBLink(GetType(DepartmentDA), "链接部门，删除部门资料时，要检查是否有所属的用户，如果有，则不允许删除")>
Public Class MaxUserDA
    Inherits DbArmorBase(Of MaxUser)

    ''' <summary>
    ''' Returns Nothing when no Department is supplied, the in-use message when at least one user
    ''' has fUserGroup equal to the department's fDeptName, and String.Empty otherwise; for example,
    ''' department "Sales" with one user whose fUserGroup is "Sales" gets the message.
    ''' </summary>
    Public Overrides Function linkDeleteCheck(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction) As String
        If pLinkData Is Nothing Then Return Nothing
        If TypeOf pLinkData Is Department = False Then Return Nothing

        Dim ld As Department = pLinkData
        ' mCondition holds the filter values of this instance; the name passed to existByCondition
        ' picks which one is used, matching the DBCondition("fUserGroup") attribute on MaxUser.
        Me.mCondition.fUserGroup = ld.fDeptName
        If Me.mFunctions.existByCondition("fUserGroup") Then Return "当前岗位正在使用!"

        Return String.Empty
    End Function

    ''' <summary>
    ''' Looks up by OperatorID, which MaxUser marks unique, then loads the salt row with a separate
    ''' MaxUserExtendDA keyed on the same fGID and stores it in mUserExtend; returns Nothing when no
    ''' user matches.
    ''' </summary>
    Public Function getUserByName(pName As String) As MaxUser
        Me.mCondition.OperatorID = pName
        Dim d As MaxUser = Me.mFunctions.getOneByCondition("OperatorID", "")
        If d Is Nothing Then Return Nothing

        Using da As New MaxUserExtendDA
            da.mCondition.fGID = d.fGID
            d.mUserExtend = da.mFunctions.getOneByKey("")
        End Using
        Return d
    End Function

    ''' <summary>
    ''' searchLink runs before the transaction opens; the linked insert and the user row then share
    ''' mTran, so an exception rolls both back before being rethrown. Call createHashPassword first,
    ''' or the salt row is skipped.
    ''' </summary>
    Public Sub insert(pData As MaxUser)
        Try
            Me.searchLink()
            Me.beginTran()

            ' Passing mTran lets each linked handler adopt the same transaction.
            Me.callLinkInsert(pData, Me.mTran)
            Me.insertAndSubmit(pData, False)

            Me.commitTran()
        Catch ex As Exception
            Me.rollbackTran()
            Throw ex
        End Try
    End Sub

    Public Sub modify(pData As MaxUser)
        Try
            Me.searchLink()
            Me.beginTran()

            Me.callLinkUpdate(pData, Me.mTran)
            Me.updateAndSubmit(pData)

            Me.commitTran()
        Catch ex As Exception
            Me.rollbackTran()
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Linked handlers run before the user row is removed; MaxUserExtendDA deletes the salt row by
    ''' the user's fGID.
    ''' </summary>
    Public Sub delete(pData As MaxUser)
        Try
            Me.searchLink()
            Me.beginTran()

            Me.callLinkDelete(pData, Me.mTran)

            Me.deleteAndSubmit(pData)

            Me.commitTran()
        Catch ex As Exception
            Me.rollbackTran()
            Throw ex
        End Try
    End Sub


    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As MaxUser
        Return New MaxUser
    End Function

    ''' <summary>
    ''' Each instance connects to SQL Server with the shared connection string from MyHub.mBase.
    ''' </summary>
    Public Sub New()
        MyBase.New(Lorvinix.DBProxy.SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub
End Class


''' <summary>
''' One salt row per user, sharing the user's fGID as its key.
''' </summary>
<DBTable("Base_Operators_Extend", "")>
Public Class MaxUserExtend
    Inherits Lorvinix.DBProxy.DBArmor.EntityBase

    <Lorvinix.DBProxy.DBArmor.DBField>
    <Lorvinix.DBProxy.DBArmor.DBKey>
    Property fGID As Guid
    ''' <summary>
    ''' At most 12 characters and never null; flagged mNotRecordLog like OperatorPWD.
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(12, mAllowNull:=False, mNotCharFilter:=True, mNotRecordLog:=True)>
    Property fSalt As String
End Class

''' <summary>
''' Each handler below acts only when pLinkData is a MaxUser and adopts the caller's transaction
''' before writing.
''' </summary>
<DBLink(GetType(MaxUserDA), "关联用户表")>
Public Class MaxUserExtendDA
    Inherits DbArmorBase(Of MaxUserExtend)

    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction)
        If pLinkData Is Nothing Then Return
        If TypeOf pLinkData Is MaxUser = False Then Exit Sub

        Dim da As MaxUser = pLinkData
        ' Without taking pTrans, deleteByKey would run outside the caller's transaction.
        Me.mTran = pTrans
        Me.mCondition.fGID = da.fGID
        Me.mFunctions.deleteByKey()
    End Sub

    Public Overrides Sub linkInsert(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction)
        If pLinkData Is Nothing Then Return
        If TypeOf pLinkData Is MaxUser = False Then Exit Sub

        Dim da As MaxUser = pLinkData
        ' A user whose password was never hashed has no salt or key here, so the user row is
        ' inserted without a salt row.
        If da.mUserExtend.fSalt Is Nothing Then Exit Sub
        If da.mUserExtend.fGID = Guid.Empty Then Exit Sub
        Me.mTran = pTrans
        Me.insertAndSubmit(da.mUserExtend, False)
    End Sub
    Public Overrides Sub linkUpdate(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction)
        If pLinkData Is Nothing Then Return
        If TypeOf pLinkData Is MaxUser = False Then Exit Sub

        Dim da As MaxUser = pLinkData
        ' Writes only when a salt record with a salt and a non-empty key is attached; otherwise
        ' the existing salt row is left as it is.
        If da.mUserExtend Is Nothing OrElse da.mUserExtend.fSalt Is Nothing Then Exit Sub
        If da.mUserExtend.fGID = Guid.Empty Then Exit Sub
        Me.mTran = pTrans
        Me.updateAndSubmit(da.mUserExtend)
    End Sub

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As MaxUserExtend
        Return New MaxUserExtend
    End Function

    Public Sub New()
        MyBase.New(Lorvinix.DBProxy.SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub
End Class

''' <summary>
''' 操作员. It is also the identity of UserRule: setAuthenticated marks a logged-in user.
''' New MaxUser(1) is the guest that stands before a login, New MaxUser(2) the built-in service user,
''' which has no password hash here, so no password logs it in.
''' </summary>
<DBTable("Base_Operators", "")>
Public Class MaxUser
    Inherits Lorvinix.DBProxy.DBArmor.EntityBase
    Implements System.Security.Principal.IIdentity

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Any other type leaves OperatorID as Nothing; every such user has an empty fGID and natural
    ''' state.
    ''' </summary>
    Public Sub New(pUserType As Integer)
        Select Case pUserType
            Case 1
                OperatorID = "Guest"
            Case 2
                OperatorID = "svcadmin3"
        End Select
        fGID = Guid.Empty
        State = StatusEnum.g_eNatural
    End Sub

    <DBField(), DBKey()>
    Public Property fGID As Guid

    <DBField(50), DBUnique(), DBCondition("OperatorID")>
    Public Property OperatorID As String

    <DBField(100, mNotRecordLog:=True)>
    Public Property OperatorPWD As String

    <DBField(50, mAllowNull:=True), DBCondition("fUserGroup")>
    Public Property fUserGroup As String

    <DBField(50, mAllowNull:=True)>
    Public Property fPhone As String

    <DBField()>
    Public Property Online As Boolean

    <DBField()>
    Public Property fLoginCount As Integer

    <DBField(), DBCondition("State")>
    Public Property State As StatusEnum

    <DBField(250, mAllowNull:=True)>
    Public Property remark As String

    <DBField(mAllowNull:=True)>
    Public Property fLastUser As Guid?

    <DBField(mAllowNull:=True)>
    Public Property fLastTime As Date?

    ''' <summary>
    ''' Display text for State, supplied by EnumProvider.
    ''' </summary>
    Public ReadOnly Property StateText As String
        Get
            Return EnumProvider.getBaseDataStateText(State)
        End Get
    End Property

    ''' <summary>
    ''' The salt record (Base_Operators_Extend) of the same fGID.
    ''' </summary>
    Public mUserExtend As New MaxUserExtend

    ''' <summary>
    ''' A password typed for this user and not yet hashed; createHashPassword turns it into
    ''' OperatorPWD and the salt.
    ''' </summary>
    Public mNewPWD As String

    ''' <summary>
    ''' mNewPWD and fGID must be set beforehand: the salted MD5 hash goes into OperatorPWD and the
    ''' generated salt into mUserExtend under the user's fGID, which MaxUserDA.insert or modify then
    ''' saves. With Guid.Empty the salt row is never written.
    ''' </summary>
    Public Sub createHashPassword()
        Dim lHash As New Lorvinix.Encrypt.MEHash(Lorvinix.Encrypt.MEHash.MEHashType.MD5)
        lHash.UseSalt = True
        OperatorPWD = lHash.CreateHash(mNewPWD, True)
        mUserExtend.fGID = fGID
        mUserExtend.fSalt = lHash.SaltValue
    End Sub

    Private _IsAuthenticated As Boolean
    ''' <summary>
    ''' The only way to change IsAuthenticated, which starts as False.
    ''' </summary>
    Public Sub setAuthenticated(pValue As Boolean)
        _IsAuthenticated = pValue
    End Sub

    Public ReadOnly Property IsAuthenticated As Boolean Implements System.Security.Principal.IIdentity.IsAuthenticated
        Get
            Return _IsAuthenticated
        End Get
    End Property

    ''' <summary>
    ''' The identity name is the login name, OperatorID.
    ''' </summary>
    Public ReadOnly Property Name As String Implements System.Security.Principal.IIdentity.Name
        Get
            Return OperatorID
        End Get
    End Property

    Public ReadOnly Property AuthenticationType As String Implements System.Security.Principal.IIdentity.AuthenticationType
        Get
            ' A fixed value, the same for every user.
            Return "DalnoLix"
        End Get
    End Property
End Class

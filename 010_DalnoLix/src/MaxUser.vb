Imports Lorvinix.DBProxy.DBArmor
<DBLink(GetType(DepartmentDA), "链接部门，删除部门资料时，要检查是否有所属的用户，如果有，则不允许删除")>
Public Class MaxUserDA
    Inherits DbArmorBase(Of MaxUser)

    Public Overrides Function linkDeleteCheck(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction) As String
        If pLinkData Is Nothing Then Return Nothing
        If TypeOf pLinkData Is Department = False Then Return Nothing

        Dim ld As Department = pLinkData
        ' Users are matched to the department by its name, held in fUserGroup, not by an id.
        Me.mCondition.fUserGroup = ld.fDeptName
        ' A non-empty message blocks the department delete; String.Empty lets it go ahead, and
        ' Nothing is returned for data that is not a Department.
        If Me.mFunctions.existByCondition("fUserGroup") Then Return "当前岗位正在使用!"

        Return String.Empty
    End Function

    Public Function getUserByName(pName As String) As MaxUser
        Me.mCondition.OperatorID = pName
        Dim d As MaxUser = Me.mFunctions.getOneByCondition("OperatorID", "")
        If d Is Nothing Then Return Nothing

        Using da As New MaxUserExtendDA
            ' The salt record is keyed by the same fGID as the user.
            da.mCondition.fGID = d.fGID
            d.mUserExtend = da.mFunctions.getOneByKey("")
        End Using
        Return d
    End Function

    Public Sub insert(pData As MaxUser)
        Try
            Me.searchLink()
            Me.beginTran()

            ' Linked records are written in the same transaction before the user row, and any
            ' failure rolls back both and rethrows.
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

    Public Sub New()
        MyBase.New(Lorvinix.DBProxy.SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub
End Class


<DBTable("Base_Operators_Extend", "")>
Public Class MaxUserExtend
    Inherits Lorvinix.DBProxy.DBArmor.EntityBase

    <Lorvinix.DBProxy.DBArmor.DBField>
    <Lorvinix.DBProxy.DBArmor.DBKey>
    Property fGID As Guid
    ''' <summary>
    ''' The salt is limited to 12 characters and may not be null.
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(12, mAllowNull:=False, mNotCharFilter:=True, mNotRecordLog:=True)>
    Property fSalt As String
End Class

<DBLink(GetType(MaxUserDA), "关联用户表")>
Public Class MaxUserExtendDA
    Inherits DbArmorBase(Of MaxUserExtend)

    Public Overrides Sub linkDelete(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction)
        If pLinkData Is Nothing Then Return
        If TypeOf pLinkData Is MaxUser = False Then Exit Sub

        Dim da As MaxUser = pLinkData
        ' This runs in the caller's transaction, so the salt row is removed only if the user
        ' delete commits.
        Me.mTran = pTrans
        Me.mCondition.fGID = da.fGID
        Me.mFunctions.deleteByKey()
    End Sub

    Public Overrides Sub linkInsert(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction)
        If pLinkData Is Nothing Then Return
        If TypeOf pLinkData Is MaxUser = False Then Exit Sub

        Dim da As MaxUser = pLinkData
        ' A user whose salt is Nothing, or whose salt record has an empty fGID, is saved without a
        ' salt row.
        If da.mUserExtend.fSalt Is Nothing Then Exit Sub
        If da.mUserExtend.fGID = Guid.Empty Then Exit Sub
        ' This joins the caller's transaction, so a failed salt insert also rolls back the user
        ' insert.
        Me.mTran = pTrans
        Me.insertAndSubmit(da.mUserExtend, False)
    End Sub
    Public Overrides Sub linkUpdate(linkObject As Object, pLinkData As Object, pTrans As IDbTransaction)
        If pLinkData Is Nothing Then Return
        If TypeOf pLinkData Is MaxUser = False Then Exit Sub

        Dim da As MaxUser = pLinkData
        If da.mUserExtend.fSalt Is Nothing Then Exit Sub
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

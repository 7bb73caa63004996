' Manages tank groups and the relation rows that place tanks in groups. Deleting a group first
' asks the relation accessor through the link check whether any tank still belongs to it, and
' stops with a message box if so. Otherwise the group row and any remaining relation rows are
' deleted in one transaction. The relation accessor also removes a tank's rows when the tank is
' deleted. It supplies the subquery SQL that Config_TankDBAccess uses to exclude a group's tanks.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

Imports Lorvinix.DBProxy.Data
Imports System.Data.OleDb
Imports DalnoLix.ShareModuleV201

Public Class TankGroupDBAccess
    Inherits DbArmorBase(Of DalnoLix.Entity.TankGroupEntity)

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As DalnoLix.Entity.TankGroupEntity
        Return New DalnoLix.Entity.TankGroupEntity
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    ''' <summary>
    ''' The order added here on fGroupIndex applies to the following getAllList call.
    ''' </summary>
    Public Function getOrderGroupList() As List(Of DalnoLix.Entity.TankGroupEntity)
        mDBAgent.addOrder("fGroupIndex", True)
        Return mFunctions.getAllList()
    End Function

    ''' <summary>
    ''' 删除罐组和罐组关系的数据
    ''' </summary>
    Public Sub deleteGroup(pGroupGID As Guid)
        searchLink(False)
        ' The check runs before any transaction begins. A non-empty message, such as the one
        ' returned while relation rows still reference the group, shows a message box and leaves
        ' every row untouched.
        Dim mREsultMessage As String = callLinkDeleteCheck(pGroupGID, mTran)
        If Not String.IsNullOrEmpty(mREsultMessage) Then
            MsgBox("无法删除罐组，原因：" & mREsultMessage, MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        beginTran()
        Try
            ' Linked relation rows go first and the group row itself, found by key, second; the
            ' commit makes both deletions final together.
            callLinkDelete(pGroupGID, mTran)
            mCondition.fGID = pGroupGID
            mFunctions.deleteByKey()
            commitTran()
        Catch ex As Exception
            ' On failure both deletes roll back and the exception is rethrown, so the
            ' caller gets the error.
            rollbackTran()
            Throw
        End Try
    End Sub

End Class

<DBLink(GetType(TankGroupDBAccess), "与罐组数据关联")>
<DBLink(GetType(Config_TankDBAccess), "与罐数据关联")>
Public Class TankGroupRelationDBAccess
    Inherits DbArmorBase(Of DalnoLix.Entity.TankGroupRelation)
    ''' <summary>
    ''' Only a check from the group accessor can block deletion. A non-empty string means at least
    ''' one relation row has that group GID; an empty string lets the delete proceed.
    ''' </summary>
    Public Overrides Function linkDeleteCheck(pLinkSender As Object, pLinkData As Object, pTrans As IDbTransaction) As String
        If TypeOf pLinkSender Is TankGroupDBAccess Then
            Dim mGroupGID As Guid = pLinkData
            mTran = pTrans
            mCondition.fGroupGID = mGroupGID
            If mFunctions.existByCondition("fGroupGID") Then
                Return "当前罐组有关联的罐"
            Else
                Return String.Empty
            End If
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Tank deletion removes that tank's relation rows and raises a busy message. Group deletion
    ''' removes that group's rows without one. Both run in the caller's transaction.
    ''' </summary>
    Public Overrides Sub linkDelete(pLinkSender As Object, pLinkData As Object, mTrans As IDbTransaction)
        If TypeOf pLinkSender Is Config_TankDBAccess Then
            Dim mTank As DalnoLix.Entity.Config_Tank = pLinkData
            Me.mTran = mTrans
            deleByTankGID(mTank.fGID)
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.deleting, "删除罐组关联数据")
        ElseIf TypeOf pLinkSender Is TankGroupDBAccess Then
            Dim mGroupGID As Guid = pLinkData
            Me.mTran = mTrans
            deleByGroupGID(mGroupGID)
        End If
    End Sub

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As DalnoLix.Entity.TankGroupRelation
        Return New DalnoLix.Entity.TankGroupRelation
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    ''' <summary>
    ''' Executes nothing: it returns SELECT text for fTankGID filtered by group. clearAll keeps
    ''' earlier conditions and selects from entering that text.
    ''' </summary>
    Public Function getSqlByGroupGID(pGroupGID As Guid) As String
        mDBAgent.clearAll()
        mDBAgent.addCondition2("fGroupGID", CompareType.Equal, pGroupGID)
        mDBAgent.addSelect("fTankGID")
        Return mDBAgent.createSelect(mTableName)
    End Function

    Public Function getListByGroupGID(pGroupGID As Guid) As List(Of DalnoLix.Entity.TankGroupRelation)
        mDBAgent.clearAll()
        mDBAgent.addCondition2("fGroupGID", CompareType.Equal, pGroupGID)
        Return mFunctions.getListByOuterCondition()
    End Function

    Public Function getListByTankGID(pTankGID As Guid) As List(Of DalnoLix.Entity.TankGroupRelation)
        mDBAgent.clearAll()
        mDBAgent.addCondition2("fTankGID", CompareType.Equal, pTankGID)
        Return mFunctions.getListByOuterCondition()
    End Function

    ''' <summary>
    ''' The agent is cleared before the single condition is added, so only relation rows for this
    ''' tank are deleted.
    ''' </summary>
    Public Sub deleByTankGID(pTankGID As Guid)
        mDBAgent.clearAll()
        mDBAgent.addCondition2("fTankGID", CompareType.Equal, pTankGID)
        mFunctions.deleteByCondition()
    End Sub

    Public Sub deleByGroupGID(pGroupGID As Guid)
        mDBAgent.clearAll()
        mDBAgent.addCondition2("fGroupGID", CompareType.Equal, pGroupGID)
        mFunctions.deleteByCondition()
    End Sub

End Class

Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

' Data access over the entity layer's (DalnoLix.Entity) tank and channel entities. The DalnoLix folder declares classes of
' the same names over its own entity copies; these, declared in DalnoLix.TankMonitor, are the
' ones the monitor's forms and calculators bind to.

''' <summary>
''' Tank configuration rows (Config_Tank). Classes marked DBLink(GetType(Base_TankDBAccess)) or
''' linked to a class deriving from it take part in linked deletes.
''' </summary>
Public Class Base_TankDBAccess
    Inherits DbArmorBase(Of Entity.Config_Tank)

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As Entity.Config_Tank
        Return New Entity.Config_Tank
    End Function

    Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    ''' <summary>
    ''' With pSearchLink the linked data access classes of every extend module are looked up, so
    ''' insertAndCallLink and deletes reach them.
    ''' </summary>
    Sub New(ByVal pSearchLink As Boolean)
        MyBase.New(SupportDb.sqlServer, mBase.connectionString, pSearchLink, mBase.getAllExtendModule())
    End Sub

    ''' <summary>
    ''' Every tank ordered by fTankIndex; conditions set earlier on this instance are cleared.
    ''' </summary>
    Public Function loadByOrder() As List(Of Entity.Config_Tank)
        mDBAgent.clearOrder()
        mDBAgent.clearCondition()
        mDBAgent.addOrder("fTankIndex", True)
        Return mFunctions.getAllList("")
    End Function

    ''' <summary>
    ''' Tanks whose fStatus equals pState, ordered by fTankIndex.
    ''' </summary>
    Public Function loadByState(ByVal pState As DalnoLix.Contracts.Base.StatusEnum) As List(Of Entity.Config_Tank)
        mDBAgent.clearOrder()
        mDBAgent.clearCondition()
        mDBAgent.addCondition2("fStatus", CompareType.Equal, pState, "状态")
        mDBAgent.addOrder("fTankIndex", True)
        Return mFunctions.getAllList("")
    End Function
End Class

''' <summary>
''' Shared part of the two calibration tables (level to volume, level to pressure volume). Rows
''' are keyed by tank and height; deleting a tank deletes its rows in the same transaction.
''' </summary>
Public MustInherit Class TankTableDBAccessBase(Of T As {EntityBase, New})
    Inherits DbArmorBase(Of T)

    Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Sub linkDelete(ByVal pLinkObject As Object, ByVal pLinkData As Object, ByVal mTrans As System.Data.IDbTransaction)
        Dim lTank As Entity.Config_Tank = CType(pLinkData, Entity.Config_Tank)
        mDBAgent.mCommandTimeout = 600
        mTran = mTrans
        mDBAgent.clearCondition()
        mDBAgent.addCondition2("fTankGID", CompareType.Equal, lTank.fGID, "")
        mFunctions.deleteByCondition(Nothing)
    End Sub

    ''' <summary>
    ''' Saves one tank's table in one transaction. With more than 10 pending deletes the tank's
    ''' rows are all deleted and the list inserted again; otherwise the changes are submitted
    ''' row by row.
    ''' </summary>
    Public Sub save(ByVal pTankGID As Guid, ByVal pList As DBList(Of T))
        beginTran()
        Try
            If pList.deleteListCount > 10 Then
                setTankGID(mCondition, pTankGID)
                mFunctions.deleteByCondition("fTankGID")
                insertAllAndSubmit(pList)
                pList.recycle()
            Else
                submit(pList)
            End If
            commitTran()
        Catch ex As Exception
            rollbackTran()
            mBase.mDebugLog.writerError(Me, ex)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Up to 50 rows above and 50 below pLevel for one tank, sorted by height, so the level can
    ''' be bracketed for interpolation.
    ''' </summary>
    Public Function getNear100(ByVal fTankGID As Guid, ByVal pLevel As Double) As List(Of T)
        Return getNear("fHeight", fTankGID, pLevel)
    End Function

    ''' <summary>
    ''' Up to 50 rows on each side of pVolume; the result is sorted by height.
    ''' </summary>
    Public Function getNear100ByVolume(ByVal fTankGID As Guid, ByVal pVolume As Double) As List(Of T)
        Return getNear("fVolume", fTankGID, pVolume)
    End Function

    Private Function getNear(pField As String, pTankGID As Guid, pValue As Double) As List(Of T)
        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", pTankGID, CompareType.Equal, LogicType.And, "")
        mDBAgent.addConditionB2(pField, CompareType.Big, pValue, LogicType.And, "大于")
        mDBAgent.addOrder(pField, True)
        Dim lList As List(Of T) = mFunctions.getListByOuterCondition()

        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", pTankGID, CompareType.Equal, LogicType.And, "")
        mDBAgent.addConditionB2(pField, CompareType.Small, pValue, LogicType.And, "小于")
        mDBAgent.addOrder(pField, False)
        Dim lList1 As List(Of T) = mFunctions.getListByOuterCondition()

        If lList Is Nothing Then lList = New List(Of T)
        If lList1 IsNot Nothing AndAlso lList1.Count > 0 Then lList.AddRange(lList1)
        lList.Sort(AddressOf compareData)
        Return lList
    End Function

    ''' <summary>
    ''' Number of table rows of one tank.
    ''' </summary>
    Public Function getCount(ByVal fTankGID As Guid) As Integer
        mDBAgent.clearCondition()
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.And, "")
        Return mDBAgent.getCount(mTableName)
    End Function

    ''' <summary>
    ''' Orders rows by height; Nothing sorts first.
    ''' </summary>
    Public Shared Function compareData(ByVal pData1 As T, ByVal pData2 As T) As Integer
        If pData1 Is Nothing Then
            If pData2 Is Nothing Then Return 0
            Return -1
        End If
        If pData2 Is Nothing Then Return 1
        Return heightOf(pData1).CompareTo(heightOf(pData2))
    End Function

    Protected Shared Function heightOf(pRow As T) As Decimal
        If TypeOf pRow Is Entity.Config_Tank_H Then Return DirectCast(CObj(pRow), Entity.Config_Tank_H).fHeight
        Return DirectCast(CObj(pRow), Entity.Config_Tank_P).fHeight
    End Function

    Protected Shared Sub setTankGID(pRow As T, pTankGID As Guid)
        If TypeOf pRow Is Entity.Config_Tank_H Then
            DirectCast(CObj(pRow), Entity.Config_Tank_H).fTankGID = pTankGID
        Else
            DirectCast(CObj(pRow), Entity.Config_Tank_P).fTankGID = pTankGID
        End If
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As T
        Return New T
    End Function
End Class

''' <summary>
''' Level to volume table (Base_Tank_H).
''' </summary>
<DBLink(GetType(Base_TankDBAccess), "与罐数据关联")>
Public Class Base_Tank_HDA
    Inherits TankTableDBAccessBase(Of Entity.Config_Tank_H)
End Class

''' <summary>
''' Level to pressure volume table (Base_Tank_P).
''' </summary>
<DBLink(GetType(Base_TankDBAccess), "与罐数据关联")>
Public Class Base_Tank_PDA
    Inherits TankTableDBAccessBase(Of Entity.Config_Tank_P)
End Class

''' <summary>
''' The communication channels of a module. Each channel's serial or Ethernet port row (linked by
''' fCommGID) is set as its mContextPort when loading.
''' </summary>
Public Class Config_CommunicationDA
    Inherits DbArmorBase(Of Entity.Config_Communication)

    ''' <summary>
    ''' The channels last loaded, which saveData writes back.
    ''' </summary>
    Public mCommunicationList As DBList(Of Entity.Config_Communication)

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As Entity.Config_Communication
        Return New Entity.Config_Communication
    End Function

    ''' <summary>
    ''' Loads the channels of one module.
    ''' </summary>
    Public Function loadAllCommData(ByVal pModule As ExtendModuleEnum) As DBList(Of Entity.Config_Communication)
        mCondition.fModule = pModule
        mCommunicationList = mFunctions.getDBListByCondition("fModule")
        linkContextPort(mCommunicationList)
        Return mCommunicationList
    End Function

    ''' <summary>
    ''' Loads the channels of every module.
    ''' </summary>
    Public Function loadAllCommData() As DBList(Of Entity.Config_Communication)
        mCommunicationList = mFunctions.getDBListByCondition("")
        linkContextPort(mCommunicationList)
        Return mCommunicationList
    End Function

    ''' <summary>
    ''' Writes the added, changed and removed channels of mCommunicationList in one transaction.
    ''' </summary>
    Public Sub saveData()
        If mCommunicationList Is Nothing Then Return
        Try
            beginTran()
            Me.submit(mCommunicationList)
            commitTran()
        Catch ex As Exception
            rollbackTran()
            Throw
        End Try
    End Sub

    Private Sub linkContextPort(pList As List(Of Entity.Config_Communication))
        If pList Is Nothing OrElse pList.Count = 0 Then Return
        Using lDA As New PortDA(Of Entity.Config_SerialPort)
            link(pList, lDA.mFunctions.getAllList(""))
        End Using
        Using lDA As New PortDA(Of Entity.Config_EthernetPort)
            link(pList, lDA.mFunctions.getAllList(""))
        End Using
    End Sub

    Private Shared Sub link(Of TP As Entity.Config_PortBase)(pList As List(Of Entity.Config_Communication), pPorts As List(Of TP))
        If pPorts Is Nothing Then Return
        For Each lPort As TP In pPorts
            Dim lComm As Entity.Config_Communication = pList.Find(Function(p) p.mGID = lPort.fCommGID)
            If lComm IsNot Nothing AndAlso lComm.mContextPort Is Nothing Then lComm.mContextPort = lPort
        Next
    End Sub

    Private Class PortDA(Of TP As {Entity.Config_PortBase, New})
        Inherits DbArmorBase(Of TP)

        Public Sub New()
            MyBase.New(SupportDb.sqlServer, mBase.connectionString)
        End Sub

        Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As TP
            Return New TP
        End Function
    End Class
End Class

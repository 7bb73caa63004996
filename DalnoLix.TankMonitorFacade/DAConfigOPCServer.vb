' Stores OPC tag mappings for tanks and gauges in the TMF_OPCServer_Config table and keeps them in
' step with those objects. The access class adds filter conditions to its shared mDBAgent and then
' runs them. linkDelete removes one tank's or gauge's mappings inside the caller's transaction.
' getTMList reads this module's mappings in two passes, one for each object type. The entity class
' carries one mapping row and copies itself through Clone.
Imports Lorvinix.Contracts.DBProxy.V1
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Entity

''' <summary>
''' Pairs this class with the tank and gauge access classes; linkDelete branches on which of them is
''' passed in as pLinkObject.
''' </summary>
<DBLink(GetType(DalnoLix.TankMonitor.Config_TankDBAccess), "Linkage tank")>
<DBLink(GetType(DalnoLix.TankMonitor.TM_Gauge_ConfigDA), "Linkage gauge")>
Public Class DAConfigOPCServer
    Inherits DbArmorBase(Of ETConfigOPCServer)

    ''' <summary>
    ''' Conditions are added to mDBAgent and then used by deleteByConditionName, so both steps must
    ''' run on this instance in that order. Assigning mTran first makes the delete join the caller's
    ''' transaction. pLinkData is cast without a check, so it must be the entity type that matches
    ''' the branch.
    ''' </summary>
    Public Overrides Sub linkDelete(ByVal pLinkObject As Object, ByVal pLinkData As Object, ByVal mTrans As System.Data.IDbTransaction)
        If (TypeOf pLinkObject Is TankMonitor.Base_TankDBAccess) Then
            Dim mTankData As Entity.Config_Tank = pLinkData
            mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mNormalCommandTimeout
            mTran = mTrans

            ' Type and GID together select only the rows of this one tank; a row with the same GID
            ' but fObjectType gauge does not match.
            mDBAgent.addCondition2("fObjectType", CompareType.Equal, EMObjectType.tank, "")
            mDBAgent.addCondition2("fObjectGID", CompareType.Equal, mTankData.fGID, "")

            Me.mFunctions.deleteByConditionName(Nothing)
        ElseIf (TypeOf pLinkObject Is TankMonitor.TM_Gauge_ConfigDA) Then
            Dim mGaugeData As TM_Gauge_Config = pLinkData
            mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mNormalCommandTimeout
            mTran = mTrans

            mDBAgent.addCondition2("fObjectType", CompareType.Equal, EMObjectType.gauge, "")
            mDBAgent.addCondition2("fObjectGID", CompareType.Equal, mGaugeData.fGID, "")

            Me.mFunctions.deleteByConditionName(Nothing)
        Else
            ' Any other caller deletes nothing here and only reports a busy-status message taken
            ' from the resources.
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mEMDelete, My.Resources.rInfoDeleTankOPCOutputConfigData)
        End If
    End Sub

    Public Sub New()
        ' Every instance opens against SQL Server with the connection string of the shared global
        ' base.
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As ETConfigOPCServer
        Return New ETConfigOPCServer
    End Function

    ''' <summary>
    ''' The result lists tank mappings first, with gauge mappings appended to the same list; both
    ''' passes keep only rows whose fOPCModule is TankMonitorFacade.
    ''' </summary>
    Public Function getTMList() As DBList(Of ETConfigOPCServer)
        mDBAgent.addCondition2("fOPCModule", CompareType.Equal, ExtendModuleEnum.TankMonitorFacade, "")
        mDBAgent.addCondition2("fObjectType", CompareType.Equal, EMObjectType.tank, "")
        Using mDA As New Base_TankDBAccess
            ' The IN condition embeds the subset select SQL built by the tank access object, so
            ' only mappings whose fObjectGID appears in that select are returned; the Using block
            ' lives only long enough to build that SQL.
            mDBAgent.addDBCondition2("fObjectGID", CompareType.In, mDA.mFunctions.getSubsetSelectSqlByConditionName("", "GIDKey"), "")
        End Using
        Dim mTankDBlist As DBList(Of ETConfigOPCServer) = Me.mFunctions.getDBListByOuterCondition()

        ' Clearing is required because the first pass's conditions stay on mDBAgent; without it
        ' the gauge query would also demand fObjectType equal to tank and would match no gauge
        ' rows.
        Me.clearCondition()
        mDBAgent.addCondition2("fOPCModule", CompareType.Equal, ExtendModuleEnum.TankMonitorFacade, "")
        mDBAgent.addCondition2("fObjectType", CompareType.Equal, EMObjectType.gauge, "")
        Using mDA As New TankMonitor.TM_Gauge_ConfigDA(False)
            mDBAgent.addDBCondition2("fObjectGID", CompareType.In, mDA.mFunctions.getSubsetSelectSqlByConditionName("", "GIDKey"), "")
        End Using
        mTankDBlist.AddRange(Me.mFunctions.getDBListByOuterCondition())
        Return mTankDBlist
    End Function

End Class

''' <summary>
''' Maps to the TMF_OPCServer_Config table; each row ties one tank or gauge (fObjectType plus
''' fObjectGID) to an OPC tag, and fFieldName and fOPCTagName are declared non-nullable.
''' </summary>
<DBTable("TMF_OPCServer_Config", True)>
Public Class ETConfigOPCServer
    Inherits ETMAXBase
    Implements ICloneable

    Public Sub New()
    End Sub

    Private _fOPCModule As ExtendModuleEnum
    <DBFieldAttribute()>
    Public Property fOPCModule() As ExtendModuleEnum
        Get
            Return _fOPCModule
        End Get
        Set(ByVal value As ExtendModuleEnum)
            _fOPCModule = value
        End Set
    End Property
    Private _fObjectGID As Guid
    <DBFieldAttribute()>
    Public Property fObjectGID() As Guid
        Get
            Return _fObjectGID
        End Get
        Set(ByVal value As Guid)
            _fObjectGID = value
        End Set
    End Property
    Private _fDataType As String
    <DBFieldAttribute(50)>
    Public Property fDataType() As String
        Get
            Return _fDataType
        End Get
        Set(ByVal value As String)
            _fDataType = value
        End Set
    End Property
    Private _fObjectType As EMObjectType
    <DBFieldAttribute()>
    Public Property fObjectType() As EMObjectType
        Get
            Return _fObjectType
        End Get
        Set(ByVal value As EMObjectType)
            _fObjectType = value
        End Set
    End Property
    Private _fFieldName As String
    <DBFieldAttribute(50, mAllowNull:=False)>
    Public Property fFieldName() As String
        Get
            Return _fFieldName
        End Get
        Set(ByVal value As String)
            _fFieldName = value
        End Set
    End Property
    Private _fOPCTagName As String
    <DBFieldAttribute(100, mAllowNull:=False)>
    Public Property fOPCTagName() As String
        Get
            Return _fOPCTagName
        End Get
        Set(ByVal value As String)
            _fOPCTagName = value
        End Set
    End Property
    Private _fUnitAdjust As Double
    <DBFieldAttribute()>
    Public Property fUnitAdjust() As Double
        Get
            Return _fUnitAdjust
        End Get
        Set(ByVal value As Double)
            _fUnitAdjust = value
        End Set
    End Property
    Private _fRemark As String
    <DBFieldAttribute(250)>
    Public Property fRemark() As String
        Get
            Return _fRemark
        End Get
        Set(ByVal value As String)
            _fRemark = value
        End Set
    End Property
    Private _fOrder As Integer
    <DBFieldAttribute()>
    Public Property fOrder() As Integer
        Get
            Return _fOrder
        End Get
        Set(ByVal value As Integer)
            _fOrder = value
        End Set
    End Property
    ''' <summary>
    ''' Copies all nine declared properties one by one and then passes the new object to the base
    ''' CloneTo for the inherited members; a property added later must also be copied here, or
    ''' clones will not carry it.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim et As New ETConfigOPCServer
        et.fOPCModule = fOPCModule
        et.fObjectGID = fObjectGID
        et.fObjectType = fObjectType

        et.fDataType = fDataType
        et.fFieldName = fFieldName
        et.fOPCTagName = fOPCTagName
        et.fRemark = fRemark
        et.fOrder = fOrder

        et.fUnitAdjust = fUnitAdjust
        Me.CloneTo(et)
        Return et
    End Function

End Class

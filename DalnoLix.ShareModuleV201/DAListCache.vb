' Reads rows of the tabList table through DAListCache. Each query sets values on mCondition and
' names a condition group, and the DBCondition tags on ETListCache's properties decide which of
' those values filter that group. getNormalList filters by class, name and the state g_eNatural,
' while getList filters by class and name only.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy

Public Class DAListCache : Inherits DbArmorBase(Of ETListCache)

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ETListCache
        Return New ETListCache
    End Function

    Public Sub New(pConnectionString As String)
        MyBase.New(Lorvinix.DBProxy.SupportDb.SQLServer, pConnectionString)
    End Sub

    ''' <summary>
    ''' sintState is tagged only for "getNormalList", so this is the one query here that filters by
    ''' state, always against StatusEnum.g_eNatural.
    ''' </summary>
    Public Function getNormalList(pClass As String, pName As String) As DBList(Of ETListCache)

        mCondition.strClass = pClass
        mCondition.strName = pName
        mCondition.sintState = StatusEnum.g_eNatural

        Return mFunctions.getDBListByCondition("getNormalList")
    End Function

    ''' <summary>
    ''' A sintState left on mCondition by an earlier getNormalList call has no effect here, because
    ''' that field carries no "getList" tag.
    ''' </summary>
    Public Function getList(pClass As String, pName As String) As Lorvinix.DBProxy.DBArmor.DBList(Of ETListCache)

        mCondition.strClass = pClass
        mCondition.strName = pName
        Return mFunctions.getDBListByCondition("getList")
    End Function

End Class

<DBTable("tabList", "")>
Public Class ETListCache : Inherits Lorvinix.DBProxy.DBArmor.EntityBase

    Private _intID As Int32
    ''' <summary>
    ''' Marked as an auto-identity field and the only DBKey. Lookups by name and class go through
    ''' the condition groups instead.
    ''' </summary>
    <DBField(mAutoIdentity:=True)>
    <DBKey>
    Public Property intID() As Int32
        Get
            Return _intID
        End Get
        Set(ByVal value As Int32)
            _intID = value
        End Set
    End Property

    Private _strName As String
    ''' <summary>
    ''' strName, strValue and strClass are the three fields marked DBUnique.
    ''' </summary>
    <DBField()> <DBCondition("getList")> <DBCondition("getNormalList")><Lorvinix.DBProxy.DBArmor.DBUnique>
    Public Property strName() As String
        Get
            Return _strName
        End Get
        Set(ByVal value As String)
            _strName = value
        End Set
    End Property

    Private _strValue As String
    <DBField()><Lorvinix.DBProxy.DBArmor.DBUnique>
    Public Property strValue() As String
        Get
            Return _strValue
        End Get
        Set(ByVal value As String)
            _strValue = value
        End Set
    End Property

    Private _strClass As String
    <DBField()> <DBCondition("getList")> <DBCondition("getNormalList")><Lorvinix.DBProxy.DBArmor.DBUnique>
    Public Property strClass() As String
        Get
            Return _strClass
        End Get
        Set(ByVal value As String)
            _strClass = value
        End Set
    End Property

    Private _intType As Int32
    <DBField()>
    Public Property intType() As Int32
        Get
            Return _intType
        End Get
        Set(ByVal value As Int32)
            _intType = value
        End Set
    End Property

    Private _sintState As StatusEnum
    ''' <summary>
    ''' Compared with g_eNatural only in the getNormalList query.
    ''' </summary>
    <DBField(), DBCondition("getNormalList")>
    Public Property sintState() As StatusEnum
        Get
            Return _sintState
        End Get
        Set(ByVal value As StatusEnum)
            _sintState = value
        End Set
    End Property

    Private _intOperatorID As Int32
    <DBField()>
    Public Property intOperatorID() As Int32
        Get
            Return _intOperatorID
        End Get
        Set(ByVal value As Int32)
            _intOperatorID = value
        End Set
    End Property

    Private _dteoperateTime As DateTime
    <DBField()>
    Public Property dteoperateTime() As DateTime
        Get
            Return _dteoperateTime
        End Get
        Set(ByVal value As DateTime)
            _dteoperateTime = value
        End Set
    End Property

End Class

''' <summary>
''' Provides SQL Server data access for ETAppData rows through DbArmorBase. The connection
''' constructors fix the database kind and the connection. The (ownerGID, className) constructor
''' only records the key, and load copies that key into mCondition before fetching a single row with
''' getOneByKey. save calls autoChangeRowState on the entity before submit, so that submit sees the
''' row's change state.
''' </summary>
Public Class DAAppData(Of T As New)
    Inherits Lorvinix.DBProxy.DBArmor.DbArmorBase(Of ETAppData(Of T))


    Private _ownerGID As Guid
    Private _className As String

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ETAppData(Of T)
        Return New ETAppData(Of T)
    End Function
#Region "构造函数"
    Public Sub New(pConnectionString As String)
        MyBase.New(Lorvinix.DBProxy.SupportDb.sqlServer, pConnectionString)
    End Sub
    '通过Conenction对象创建实例
    Public Sub New(pConnection As IDbConnection)
        MyBase.New(Lorvinix.DBProxy.SupportDb.sqlServer, pConnection)
    End Sub
    '通过DbConnection对象创建实例
    Public Sub New(pConnection As Data.Common.DbConnection)
        MyBase.New(Lorvinix.DBProxy.SupportDb.sqlServer, pConnection)
    End Sub

    Public Sub New(ownerGID As Guid, className As String)
        _ownerGID = ownerGID
        _className = className
    End Sub
#End Region
#Region "方法"
    Public Sub save(appData As ETAppData(Of T))
        appData.autoChangeRowState()
        '保存该子表自己的变动
        submit(appData)
    End Sub
    Public Function load() As ETAppData(Of T)
        mCondition.fOwnerGID = _ownerGID
        mCondition.fClassName = _className

        Return mFunctions.getOneByKey()
    End Function
#End Region
End Class

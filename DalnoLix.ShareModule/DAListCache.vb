' Reads rows of the tabList table in SQL Server through DbArmorBase, with ETListCache describing
' the table's columns. Each query fills properties of the inherited mCondition object, then asks
' mFunctions for a list by a condition name that matches the DBCondition attributes on
' ETListCache.
Imports Lorvinix.Contracts.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base
Public Class DAListCache
    Inherits DbArmorBase(Of ETListCache)

    ''' <summary>
    ''' Returns a new entity on each call, so callers never share one instance.
    ''' </summary>
    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ETListCache
        Return New ETListCache()
    End Function

    Public Sub New(pConnectionString As String)
        ' tabList lives in the main SQL Server database.
        MyBase.New(Lorvinix.DBProxy.SupportDb.sqlServer, pConnectionString)
    End Sub

    ''' <summary>
    ''' 筛选有效的列表信息
    ''' </summary>
    ''' <param name="pClass"></param>
    ''' <param name="pName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getNormalList(pClass As String, pName As String) As DBList(Of ETListCache)
        mCondition.strClass = pClass
        mCondition.strName = pName
        ' sintState carries DBCondition only for "getNormalList", and this state filter is the
        ' difference from getList.
        mCondition.sintState = StatusEnum.Normal
        Return mFunctions.getDBListByConditionName("getNormalList")
    End Function

    ''' <summary>
    ''' 获取所有有效信息
    ''' </summary>
    ''' <param name="pClass"></param>
    ''' <param name="pName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getList(pClass As String, pName As String) As DBList(Of ETListCache)
        ' Only strClass and strName are set here, matching the two properties tagged
        ' DBCondition("getList").
        mCondition.strClass = pClass
        mCondition.strName = pName
        Return mFunctions.getDBListByConditionName("getList")
    End Function

End Class

<DBTable("tabList")>
Public Class ETListCache
    Inherits EntityBase

    ''' <summary>
    ''' intID is the key and is marked as an identity column, so the database assigns its value.
    ''' </summary>
    <DbField(mAutoIdentity:=True)>
    <DBKey>
    Public Property intID As Integer

    <DbField()>
    <DBCondition("getList")>
    <DBCondition("getNormalList")>
    <DBUnique>
    Public Property strName As String

    <DbField()>
    <DBUnique>
    Public Property strValue As String

    <DbField()>
    <DBCondition("getList")>
    <DBCondition("getNormalList")>
    <DBUnique>
    Public Property strClass As String

    <DbField()>
    Public Property intType As Integer

    <DbField()>
    <DBCondition("getNormalList")>
    Public Property sintState As StatusEnum

    '添加修改日志
    <DbField()>
    Public Property intOperatorID As Integer

    <DbField()>
    Public Property dteoperateTime As Date

End Class

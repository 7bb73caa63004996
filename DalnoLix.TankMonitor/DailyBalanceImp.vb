' Maps daily balance records to table TM_DailyBalance and provides their SQL Server data access.
Imports Lorvinix.DBProxy.DBArmor
''' <summary>
''' 日注收记录
''' </summary>
<DBTable("TM_DailyBalance", False, "")> _
Public Class ETDailyBalance
    Inherits EntityBase
    ''' <summary>
    ''' Year, month and day are all keys, so together they identify a row.
    ''' </summary>
    <DBField()>
    <DBKey()> Public Property fYear As Int16
    <DBField()>
    <DBKey()> Public Property fMonth As Int16
    <DBField()>
    <DBKey()> Public Property fDay As Int16
#Region "其他属性"
    ''' <summary>
    ''' Stored in the base class's mGID rather than in a field of its own, so both always match.
    ''' </summary>
    <DBField()>
    Public Property fMainGID As Guid
        Get
            Return MyBase.mGID
        End Get
        Set(value As Guid)
            MyBase.mGID = value
        End Set
    End Property
    ''' <summary>
    ''' 提交时间
    ''' </summary>
    <DBField()> Public Property fTime As DateTime
    ''' <summary>
    ''' 日注收类型
    ''' </summary>
    <DBField()> Public Property fType As EMDailyBalanceType
    ''' <summary>
    ''' 提交用户
    ''' </summary>
    <DBField()> Public Property fSubmitUser As Guid?
    ''' <summary>
    ''' 提交用户名
    ''' </summary>
    <DBField()> Public Property fSubmitUserName As String
#End Region
End Class


''' <summary>
''' 日注收记录
''' </summary>
Public Class DADailyBalance
    Inherits DbArmorBase(Of ETDailyBalance)
    Public Sub New()
        ' Uses SQL Server with the shared mBase connection string.
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub
End Class

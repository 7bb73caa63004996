' Writes system log rows to the MAX_Logs SQL Server table through DbArmorBase. addLog can first
' delete rows older than a given number of months through the "time" condition, then inserts the
' entity; insert errors are logged instead of raised. ETSysLogs maps each column with attributes.
' The log time's field names GETDATE() as its database expression, and the detail is stored as
' serialized ETSysLogDetail text.
Imports System.ComponentModel
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy

Public Class DASysLogs
  Inherits DbArmorBase(Of ETSysLogs)

  Public Sub New()
    ' The connection string is read once, when the object is constructed.
    MyBase.New(SupportDb.SqlServer, MyHub.mBase.connectionString)
  End Sub

  Public Sub addLog(ByVal pEntity As ETSysLogs, ByVal pAutoClear As Boolean, ByVal pSaveMonth As Integer)
    If pAutoClear Then
      ' Sets the cleanup boundary to now minus pSaveMonth months, e.g. 3 gives the same moment
      ' three months earlier. Rows at or before it are deleted; errors in this step are not
      ' caught.
      mCondition.fLogTime = DateTime.Now.AddMonths(-pSaveMonth)
      mFunctions.deleteByCondition("time")
    End If
    Try
      insertAndSubmit(pEntity, False)
    Catch ex As Exception
      MyHub.mBase.mDebugLog.writerError("写入日志时出现错误", ex)
    End Try
  End Sub

  ''' <summary>
  ''' Always returns a new entity; the argument is not used.
  ''' </summary>
  Public Overrides Function getEmptyData(Optional ByVal pCreaterType As [Object] = Nothing) As ETSysLogs
    Return New ETSysLogs
  End Function

End Class

<DBTable("MAX_Logs", "")> _
Public Class ETSysLogs
  Inherits EntityBase
  ''' <summary>
  ''' Key column whose value the database assigns as an identity.
  ''' </summary>
  <DBKey()> <DBField([mAutoIdentity]:=True)> Public Property fLogID() As Long
    Get
      Return _fLogID
    End Get
    Set(ByVal value As Long)
      _fLogID = value
    End Set
  End Property
  Private _fLogID As Long

  <DBField()> <DisplayName("类型")> Public Property fLogType() As EMLogType
    Get
      Return _fLogType
    End Get
    Set(ByVal value As EMLogType)
      _fLogType = value
    End Set
  End Property
  Private _fLogType As EMLogType

  <DBField()> <DisplayName("模块")> Public Property fLogModule() As ExtendModuleEnum
    Get
      Return _fLogModule
    End Get
    Set(ByVal value As ExtendModuleEnum)
      _fLogModule = value
    End Set
  End Property
  Private _fLogModule As ExtendModuleEnum

  <DBField(250)> <DisplayName("摘要")> Public Property fLogTitle() As String
    Get
      Return _fLogTitle
    End Get
    Set(ByVal value As String)
      _fLogTitle = value
    End Set
  End Property
  Private _fLogTitle As String


  <DBIndex()> <DBField(50)> <DisplayName("发起人")> Public Property fLogUser() As String
    Get
      Return _fLogUser
    End Get
    Set(ByVal value As String)
      _fLogUser = value
    End Set
  End Property
  Private _fLogUser As String

  ''' <summary>
  ''' Holds the "time" condition used by addLog's cleanup; SmallAndEqual makes the condition value
  ''' an inclusive upper bound.
  ''' </summary>
  <DBIndex()> <DBCondition("time", CompareType.SmallAndEqual)> <DBField(mIsDBFunction:=True, [mDBFunctionExpression]:="GETDATE()")> <DisplayName("产生时间")> Public Property fLogTime() As DateTime
    Get
      Return _fLogTime
    End Get
    Set(ByVal value As DateTime)
      _fLogTime = value
    End Set
  End Property
  Private _fLogTime As DateTime


  ''' <summary>
  ''' The fLogDetail column is always produced by serializing this object. Text assigned to
  ''' fLogDetail reaches fLogDetailX only through parseLogDetail.
  ''' </summary>
  Public fLogDetailX As New ETSysLogDetail
  <DBField(3000, [mAllowNull]:=True)> <System.ComponentModel.Browsable(False)> <DisplayName("日志详细信息")> Public Overridable Property fLogDetail() As String
    Get
      Return ETSysLogDetail.serialize(fLogDetailX)
    End Get
    Set(ByVal value As String)
      _LogDetail = value
    End Set
  End Property
  Private _LogDetail As String

  ''' <summary>
  ''' Call this after a row is loaded to rebuild the detail object from the stored text.
  ''' </summary>
  Public Sub parseLogDetail()
    fLogDetailX = ETSysLogDetail.deserialize(_LogDetail)
  End Sub

#Region "IDisposable Support"
  ' 要检测冗余调用
  Private disposedValue As Boolean = False        ' 检测冗余的调用

  ' IDisposable
  Protected Overrides Sub Dispose(ByVal pDisposing As Boolean)
    ' The detail is disposed only when pDisposing is True, but its reference is dropped either way
    ' before the base dispose runs.
    If Not Me.disposedValue Then
      If pDisposing Then
        If fLogDetailX IsNot Nothing Then fLogDetailX.Dispose()
      End If

      fLogDetailX = Nothing
    End If
    Me.disposedValue = True
    MyBase.Dispose(pDisposing)
  End Sub
#End Region


End Class

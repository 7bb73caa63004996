' Base entity giving each derived record a Guid key and four audit columns for who created and
' last modified it and when. The DBField and DBKey attributes mark which properties map to
' database columns, with fGID as the key. CloneTo copies these base values onto another instance,
' so derived classes can reuse it when duplicating a record.
Imports Lorvinix.DBProxy.DBArmor

Public Class ETMAXBase
    Inherits EntityBase
    ''' <summary>
    ''' 数据基本信息
    ''' </summary>
    ''' <remarks></remarks>
#Region "数据基本信息"
    <DBField(), DBKey()> _
    Public Property fGID() As Guid
        Get
            Return mGID
        End Get
        Set(ByVal value As Guid)
            mGID = value
        End Set
    End Property
    Private _fModifyUser As String
    Private _fModifyTime As Date
    Private _fCreateUser As String
    Private _fCreateTime As Date
    Public Sub New()
    End Sub

    <DBField(50)> _
    Public Property fModifyUser() As String
        Get
            Return _fModifyUser
        End Get
        Set(ByVal value As String)
            _fModifyUser = value
        End Set
    End Property
    <DBField()> _
    Public Property fModifyTime() As Date
        Get
            Return _fModifyTime
        End Get
        Set(ByVal value As Date)
            _fModifyTime = value
        End Set
    End Property
    <DBField(50)> _
    Public Property fCreateUser() As String
        Get
            Return _fCreateUser
        End Get
        Set(ByVal value As String)
            _fCreateUser = value
        End Set
    End Property
    <DBField()> _
    Public Property fCreateTime() As Date
        Get
            Return _fCreateTime
        End Get
        Set(ByVal value As Date)
            _fCreateTime = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Copies the key as well, so the clone keeps the same fGID; pClone must not be Nothing, or the
    ''' first assignment in the With block throws NullReferenceException.
    ''' </summary>
    Public Sub CloneTo(ByVal pClone As ETMAXBase)
        With pClone
            .fGID = fGID
            .fModifyUser = fModifyUser
            .fModifyTime = fModifyTime
            .fCreateUser = fCreateUser
            .fCreateTime = fCreateTime
        End With
    End Sub
End Class

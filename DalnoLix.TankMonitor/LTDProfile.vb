' Describes one stored profile record of table TMLNG_Profile: its key, gauge and tank GUIDs, begin
' and end times, user, averages and scan settings, with the scan's points kept in memory only. New
' points are gathered in a separate list between beginReceive and endReceive. endReceive swaps
' that list into mPoints in one step, so mPoints keeps the previous set until the swap. Dispose
' releases every point in both lists.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

<DBTable("TMLNG_Profile", False, "LNG模块中使用的Profile主表")> _
Public Class LTDProfile
    Inherits EntityBase

#Region "定义字段 "
    Private _fProfileGID As System.Guid
    ''' <summary>
    ''' fProfileGID is the only property marked DBKey.
    ''' </summary>
    <DBKey(), DBField>
    Public Property fProfileGID() As System.Guid
        Get
            Return _fProfileGID
        End Get
        Set(ByVal value As System.Guid)
            _fProfileGID = value
        End Set
    End Property

    Private _fProfileText As String
    <DBField(), DBUnique()>
    Public Property fProfileText() As String
        Get
            Return _fProfileText
        End Get
        Set(ByVal value As String)
            _fProfileText = value
        End Set
    End Property

    Private _fGaugeID As System.Guid
    ''' <summary>
    ''' The readNewest condition named here is the one LTDProfileDBAccess.linkSelect uses, after
    ''' setting fGaugeID and a top amount of 1, to fetch a gauge's newest profile.
    ''' </summary>
    <DBIndex(), DBField(), DBUnique(), DBCondition("readNewest")>
    Public Property fGaugeID() As System.Guid
        Get
            Return _fGaugeID
        End Get
        Set(ByVal value As System.Guid)
            _fGaugeID = value
        End Set
    End Property

    Private _fTankID As System.Guid
    <DBIndex(), DBField()>
    Public Property fTankID() As System.Guid
        Get
            Return _fTankID
        End Get
        Set(ByVal value As System.Guid)
            _fTankID = value
        End Set
    End Property

    Private _fSnapeGID As System.Guid
    <DBField()>
    Public Property fSnapeGID() As System.Guid
        Get
            Return _fSnapeGID
        End Get
        Set(ByVal value As System.Guid)
            _fSnapeGID = value
        End Set
    End Property

    Private _fBeginTime As System.DateTime
    <DBIndex(), DBField()>
    Public Property fBeginTime() As System.DateTime
        Get
            Return _fBeginTime
        End Get
        Set(ByVal value As System.DateTime)
            _fBeginTime = value
        End Set
    End Property

    Private _fEndTime As System.DateTime
    ''' <summary>
    ''' fEndTime is tied to the clearHistory condition with a Smaller comparison, and it is the only
    ''' property here with DBOrder.
    ''' </summary>
    <DBField(), DBCondition("clearHistory", CompareType.Smaller), DBOrder(False)>
    Public Property fEndTime() As System.DateTime
        Get
            Return _fEndTime
        End Get
        Set(ByVal value As System.DateTime)
            _fEndTime = value
        End Set
    End Property

    Private _fUser As String
    <DBField()>
    Public Property fUser() As String
        Get
            Return _fUser
        End Get
        Set(ByVal value As String)
            _fUser = value
        End Set
    End Property

    ''' <summary>
    ''' The averages are nullable, so an absent value stays Nothing instead of reading as 0.
    ''' </summary>
    Private _fAvgTem As System.Nullable(Of Double)
    <DBField()>
    Public Property fAvgTem() As System.Nullable(Of Double)
        Get
            Return _fAvgTem
        End Get
        Set(ByVal value As System.Nullable(Of Double))
            _fAvgTem = value
        End Set
    End Property

    Private _fAvgDensity As System.Nullable(Of Double)
    <DBField()>
    Public Property fAvgDensity() As System.Nullable(Of Double)
        Get
            Return _fAvgDensity
        End Get
        Set(ByVal value As System.Nullable(Of Double))
            _fAvgDensity = value
        End Set
    End Property

    Private _fProductLevel As Double
    <DBField()>
    Public Property fProductLevel() As Double
        Get
            Return _fProductLevel
        End Get
        Set(ByVal value As Double)
            _fProductLevel = value
        End Set
    End Property

    Private _fFirstPoint As Double
    <DBField()>
    Public Property fFirstPoint() As Double
        Get
            Return _fFirstPoint
        End Get
        Set(ByVal value As Double)
            _fFirstPoint = value
        End Set
    End Property

    Private _fIncrement As Double
    <DBField()>
    Public Property fIncrement() As Double
        Get
            Return _fIncrement
        End Get
        Set(ByVal value As Double)
            _fIncrement = value
        End Set
    End Property

    Private _fDwellTime As Integer
    <DBField()>
    Public Property fDwellTime() As Integer
        Get
            Return _fDwellTime
        End Get
        Set(ByVal value As Integer)
            _fDwellTime = value
        End Set
    End Property

    Private _fTopScanDistance As Double
    <DBField()>
    Public Property fTopScanDistance() As Double
        Get
            Return _fTopScanDistance
        End Get
        Set(ByVal value As Double)
            _fTopScanDistance = value
        End Set
    End Property

    Private _fTopScanDirection As Integer
    <DBField()>
    Public Property fTopScanDirection() As Integer
        Get
            Return _fTopScanDirection
        End Get
        Set(ByVal value As Integer)
            _fTopScanDirection = value
        End Set
    End Property

    Private _fProfileType As Integer
    <DBField>
    Public Property fProfileType() As Integer
        Get
            Return _fProfileType
        End Get
        Set(ByVal value As Integer)
            _fProfileType = value
        End Set
    End Property



    Private _fProfileNumber As Integer
    <DBField>
    Public Property fProfileNumber() As Integer
        Get
            Return _fProfileNumber
        End Get
        Set(ByVal value As Integer)
            _fProfileNumber = value
        End Set
    End Property

    Private _fMaxLevel As Double
    <DBField>
    Public Property fMaxLevel() As Double
        Get
            Return _fMaxLevel
        End Get
        Set(ByVal value As Double)
            _fMaxLevel = value
        End Set
    End Property

    Private _fMinLevel As Double
    <DBField>
    Public Property fMinLevel() As Double
        Get
            Return _fMinLevel
        End Get
        Set(ByVal value As Double)
            _fMinLevel = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Must run before endReceive. It starts an empty list that replaces any receive list a
    ''' previous call left unfinished.
    ''' </summary>
    Public Sub beginReceive()
        Me.mPointsReceive = New List(Of LTDProfilePoint)
    End Sub
    Public Sub endReceive()
        ' Calling endReceive without a prior beginReceive sets mPoints to Nothing, because
        ' mPointsReceive is then Nothing; for example, two endReceive calls in a row leave mPoints
        ' as Nothing.
        Me.mPoints = Me.mPointsReceive
        ' Dropping the receive reference keeps the list, now mPoints, from being filled further
        ' through mPointsReceive.
        Me.mPointsReceive = Nothing
    End Sub


    ''' <summary>
    ''' Starts as an empty list, so readers see no points rather than Nothing before the first
    ''' receive.
    ''' </summary>
    Public mPoints As New List(Of LTDProfilePoint)
    Public mPointsReceive As List(Of LTDProfilePoint)

    ''' <summary>
    ''' Makes Dispose run its body once; later calls do nothing.
    ''' </summary>
    Private _disposed As Boolean = False
    Protected Overloads Overrides Sub Dispose(ByVal pDisposing As Boolean)
        If Not _disposed Then
            Try
                ' Points are disposed only on an explicit Dispose, not when pDisposing is False,
                ' as the standard pattern asks for managed objects.
                If pDisposing Then
                    If mPoints IsNot Nothing Then
                        For Each item As LTDProfilePoint In Me.mPoints
                            item.Dispose()
                        Next
                        mPoints.Clear()
                    End If
                    If mPointsReceive IsNot Nothing Then
                        For Each item As LTDProfilePoint In Me.mPointsReceive
                            item.Dispose()
                        Next
                        mPointsReceive.Clear()
                    End If
                End If
                ' Both references are dropped whether or not pDisposing is True.
                mPoints = Nothing
                mPointsReceive = Nothing
            Finally
                ' Set in Finally so the object counts as disposed even if a point's Dispose
                ' throws; in that case the exception leaves before MyBase.Dispose runs.
                _disposed = True
            End Try
            ' The base class is disposed after this class's own lists.
            MyBase.Dispose(pDisposing)
        End If
    End Sub

End Class

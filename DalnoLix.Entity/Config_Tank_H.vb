' Maps two tank tables, Base_Tank_H and Base_Tank_P, into row entities that hold a volume for each
' tank and height. The tank GID and the height together form the key, and the GID is the query
' condition. Config_Tank_H raises change notifications, and steps the row state first, only when a
' value actually changes. Config_Tank_P uses plain auto-properties. Both sort by tank GID and then
' by height, so a sorted list groups each tank's rows in ascending height.
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Base_Tank_H
''' </summary>
<DBTable("Base_Tank_H", "")>
Public Class Config_Tank_H
    Inherits EntityNotifyableBase
    Implements IComparable(Of Config_Tank_H)

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Writes the backing field directly, so building a row this way raises no notification and
    ''' does not touch the row state.
    ''' </summary>
    Public Sub New(pTankGID As Guid)
        _fTankGID = pTankGID
    End Sub

    ''' <summary>
    ''' Goes through the setters, so each value that differs from its default raises a notification
    ''' and steps the row state.
    ''' </summary>
    Public Sub New(pTankGID As Guid, pHeight As Decimal, pVolume As Decimal)
        Me.fTankGID = pTankGID
        Me.fHeight = pHeight
        Me.fVolume = pVolume
    End Sub

    <DBField>
    Public Property fVolume As Decimal
        Get
            Return _fVolume
        End Get
        Set(value As Decimal)
            If _fVolume <> value Then
                _fVolume = value
                sendPropertyChanged(NameOf(fVolume))
            End If
        End Set
    End Property

    <DBKey>
    <DBField>
    Public Property fHeight As Decimal
        Get
            Return _fHeight
        End Get
        Set(value As Decimal)
            If _fHeight <> value Then
                _fHeight = value
                sendPropertyChanged(NameOf(fHeight))
            End If
        End Set
    End Property

    <DBKey>
    <DBField>
    <DBCondition("fTankGID")>
    Public Property fTankGID As Guid
        Get
            Return _fTankGID
        End Get
        Set(value As Guid)
            If _fTankGID <> value Then
                _fTankGID = value
                sendPropertyChanged(NameOf(fTankGID))
            End If
        End Set
    End Property

    ''' <summary>
    ''' The row-state step runs before the base raises the event, so handlers see the row after its
    ''' state has been updated.
    ''' </summary>
    Public Overrides Sub sendPropertyChanged(propertyName As String)
        MyBase.autoChangeRowStateInEdit()
        MyBase.sendPropertyChanged(propertyName)
    End Sub

    Private _fVolume As Decimal

    Private _fHeight As Decimal

    Private _fTankGID As Guid

    ''' <summary>
    ''' Orders by tank GID first and by height only within the same tank; rows of different tanks
    ''' never interleave when sorted.
    ''' </summary>
    Public Function CompareTo(other As Config_Tank_H) As Integer Implements IComparable(Of Config_Tank_H).CompareTo
        If Me.fTankGID <> other.fTankGID Then Return (Me.fTankGID.CompareTo(other.fTankGID))
        Return (Me.fHeight.CompareTo(other.fHeight))
    End Function
End Class
''' <summary>
''' Base_Tank_P
''' </summary>
<DBTable("Base_Tank_P", "")>
Public Class Config_Tank_P
    Inherits EntityBase
    Implements IComparable(Of Config_Tank_P)
    Public Sub New(pTankGID As Guid)
        Me.fTankGID = pTankGID
    End Sub

    Public Sub New()

    End Sub
    Public Sub New(pTankGID As Guid, pHeight As Decimal, pVolume As Decimal)
        Me.fTankGID = pTankGID
        Me.fHeight = pHeight
        Me.fVolume = pVolume
    End Sub

    <DBField>
    Public Property fVolume As Decimal

    <DBKey>
    <DBField()>
    Public Property fHeight As Decimal

    <DBKey>
    <DBField>
    <DBCondition("fTankGID")>
    Public Property fTankGID As Guid

    Public Function CompareTo(other As Config_Tank_P) As Integer Implements IComparable(Of Config_Tank_P).CompareTo
        If Me.fTankGID <> other.fTankGID Then
            Return (Me.fTankGID.CompareTo(other.fTankGID))
        Else
            Return (Me.fHeight.CompareTo(other.fHeight))
        End If
    End Function
End Class

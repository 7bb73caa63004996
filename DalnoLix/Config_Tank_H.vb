' Holds one height-to-volume point of a tank's capacity table, keyed by tank GID and height, and
' raises change notification only when a value actually changes. Each notifying setter goes
' through the overridden sendPropertyChanged, which calls autoSetChanged before the base
' notification. CompareTo sorts points by tank, then by rising height.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

<DBTable("Base_Tank_H")>
Public Class Config_Tank_H
    Inherits EntityNotifyableBase
    Implements IComparable(Of Config_Tank_H)

    Sub New()

    End Sub
    ''' <summary>
    ''' Writes the backing field directly, so neither change notification nor autoSetChanged happens
    ''' here, unlike in the three-argument constructor.
    ''' </summary>
    Sub New(ByVal pTankGID As Guid)
        _fTankGID = pTankGID
    End Sub
    Sub New(ByVal pTankGID As Guid, ByVal pHeight As Double, ByVal pVolume As Double)
        Me.fTankGID = pTankGID
        Me.fHeight = pHeight
        Me.fVolume = pVolume
    End Sub
    <DBField()>
    Public Property fVolume As Double
        Set(value As Double)
            ' Assigning the value already held does nothing, so repeated assignments raise no
            ' event.
            If _fVolume <> value Then
                _fVolume = value
                Me.sendPropertyChanged("fVolume")
            End If
        End Set
        Get
            Return _fVolume
        End Get
    End Property
    <DBField(), DBKey()>
    Public Property fHeight As Double
        Set(value As Double)
            If _fHeight <> value Then
                _fHeight = value
                Me.sendPropertyChanged("fHeight")
            End If
        End Set
        Get
            Return _fHeight
        End Get
    End Property
    <DBField(), DBKey(), DBCondition("fTankGID")>
    Public Property fTankGID As Guid
        Set(value As Guid)
            If _fTankGID <> value Then
                _fTankGID = value
                Me.sendPropertyChanged("fTankGID")
            End If
        End Set
        Get
            Return _fTankGID
        End Get
    End Property

    Public Overrides Sub sendPropertyChanged(propertyName As String)
        autoSetChanged()
        MyBase.sendPropertyChanged(propertyName)
    End Sub
    ''' <summary>
    ''' 容量表
    ''' </summary>
    ''' <remarks></remarks>
    Private _fVolume As Double
    ''' <summary>
    ''' 液位
    ''' </summary>
    ''' <remarks></remarks>
    Private _fHeight As Double
    ''' <summary>
    ''' 所属罐
    ''' </summary>
    ''' <remarks></remarks>
    Private _fTankGID As Guid
    Public Function CompareTo(ByVal other As Config_Tank_H) As Integer Implements System.IComparable(Of Config_Tank_H).CompareTo
        ' Example: two points of one tank at heights 0.8 and 1.2 give a negative result, so 0.8
        ' sorts first; a Nothing argument throws.
        If Me.fTankGID = other.fTankGID Then
            Return Me.fHeight.CompareTo(other.fHeight)
        Else
            Return Me.fTankGID.CompareTo(other.fTankGID)
        End If
    End Function

End Class

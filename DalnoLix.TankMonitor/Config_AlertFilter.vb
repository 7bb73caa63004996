' Config_AlertFilter is a persisted row in the Config_AlertFilter table that links an object Guid
' to an alert-item Guid, together with creator and creation time. Unlike Base_Alarm, it declares
' its own PropertyChanging and PropertyChanged events. Each setter compares first, then calls
' SendPropertyChanging, assigns, and calls SendPropertyChanged. SendPropertyChanged also calls the
' base autoSetChanged, so every real change is recorded on the entity before listeners are told.
Imports Lorvinix.DBProxy.DBArmor
Imports System.ComponentModel
Imports Lorvinix.DBProxy
Imports System.Data.Linq
<DBTable("Config_AlertFilter")>
Public Class Config_AlertFilter
    Inherits EntityBase
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _fObject As Guid
    Private _fAlertItem As Guid
    Private _fCreateTime As Date
    Private _fCreator As Guid
    Private _fStamp As Binary

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' One shared instance with an empty property name is reused for every PropertyChanging event,
    ''' so changing-handlers cannot tell which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Both fObject and fAlertItem carry DBKey, forming a composite key: a given object and
    ''' alert-item pair can appear in only one row.
    ''' </summary>
    <DBField()>
    <DBKey()>
    Public Property fObject As Guid
        Get
            Return _fObject
        End Get
        Set(value As Guid)
            ' (a = b) = False is the same test as a <> b; equal values skip both notifications.
            If (_fObject = value) = False Then
                SendPropertyChanging()
                _fObject = value
                SendPropertyChanged("fObject")
            End If
        End Set
    End Property

    <DBField()>
    <DBKey()>
    Public Property fAlertItem As Guid
        Get
            Return _fAlertItem
        End Get
        Set(value As Guid)
            If (_fAlertItem = value) = False Then
                SendPropertyChanging()
                _fAlertItem = value
                SendPropertyChanged("fAlertItem")
            End If
        End Set
    End Property

    <DBField()>
    Public Property fCreateTime As Date
        Get
            Return _fCreateTime
        End Get
        Set(value As Date)
            If _fCreateTime <> value Then
                SendPropertyChanging()
                _fCreateTime = value
                SendPropertyChanged("fCreateTime")
            End If
        End Set
    End Property

    <DBField()>
    Public Property fCreator As Guid
        Get
            Return _fCreator
        End Get
        Set(value As Guid)
            If (_fCreator = value) = False Then
                SendPropertyChanging()
                _fCreator = value
                SendPropertyChanged("fCreator")
            End If
        End Set
    End Property

    ''' <summary>
    ''' PropertyChangingEvent is the hidden delegate field VB creates for the event; it stays
    ''' Nothing while no handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' autoSetChanged runs before the subscriber check, so the base records the change even when no
    ''' one listens, and handlers run only after it has been recorded.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        MyBase.autoSetChanged()
        If PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

' Represents one row of the Config_AlertFilter table, identified by the pair fObject and
' fAlertItem, which both carry DBKey. Each wrapped setter skips equal values; otherwise it raises
' PropertyChanging, stores the value, then calls SendPropertyChanged, which runs the inherited
' autoSetChanged before raising PropertyChanged. fType is an auto-property, so assigning it raises
' no events and does not call autoSetChanged.
Imports System.ComponentModel
Imports Lorvinix.DBProxy.DBArmor

<DBTable("Config_AlertFilter", True, "")>
Public Class Config_AlertFilter
    Inherits EntityBase
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _fObject As Guid
    ''' <summary>
    ''' fObject
    ''' </summary>
    <DBKey()>
    <DBField()>
    Public Property fObject As Guid
        Get
            Return _fObject
        End Get
        Set(value As Guid)
            ' Assigning the current value exits here, so no events fire and autoSetChanged is not
            ' reached.
            If _fObject = value Then
                Exit Property
            Else
                SendPropertyChanging()
                _fObject = value
                SendPropertyChanged("fObject")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Second half of the composite key; both key fields together identify a row.
    ''' </summary>
    Private _fAlertItem As Guid
    ''' <summary>
    ''' fAlertItem
    ''' </summary>
    <DBKey()>
    <DBField()>
    Public Property fAlertItem As Guid
        Get
            Return _fAlertItem
        End Get
        Set(value As Guid)
            If _fAlertItem = value Then
                Exit Property
            Else
                SendPropertyChanging()
                _fAlertItem = value
                SendPropertyChanged("fAlertItem")
            End If

        End Set
    End Property

    ''' <summary>
    ''' fType
    ''' </summary>
    <DBField()>
    Public Property fType As Integer

    Private _fCreateTime As Date
    ''' <summary>
    ''' fCreateTime
    ''' </summary>
    <DBField()>
    Public Property fCreateTime As Date
        Get
            Return _fCreateTime
        End Get
        Set(value As Date)
            ' Date equality compares the full value including time, so a change of one tick still
            ' counts as a change.
            If _fCreateTime = value Then
                Exit Property
            Else
                SendPropertyChanging()
                _fCreateTime = value
                SendPropertyChanged("fCreateTime")
            End If

        End Set
    End Property

    Private _fCreator As Guid
    ''' <summary>
    ''' fCreator
    ''' </summary>
    <DBField()>
    Public Property fCreator As Guid
        Get
            Return _fCreator
        End Get
        Set(value As Guid)
            If _fCreator = value Then
                Exit Property
            Else
                SendPropertyChanging()
                _fCreator = value
                SendPropertyChanged("fCreator")
            End If

        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' One shared instance with an empty property name serves every PropertyChanging event, so each
    ''' change does not allocate new event arguments.
    ''' </summary>
    Private Shared emptyChangingEventArgs As _
        New PropertyChangingEventArgs(String.Empty)

    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the event's backing field, which is Nothing while there are no
        ' subscribers.
        If PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        ' Runs before the null check, so it happens even when no listener is attached.
        autoSetChanged()
        If PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

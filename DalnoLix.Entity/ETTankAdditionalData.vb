' Holds a tank measurement history record mapped to a database table template. The measure object,
' density list and temperature list are each stored twice: as a JSON string (the f* properties)
' and as a lazily parsed object (the m* properties). Reading a string re-serializes its object if
' one is cached. Setting a string drops the cached object, so the next m* read parses the new
' text. Each list pair shares one lock. Extra values travel through ETTankAdditionalDataExtend via
' the generic base, and the LTDProfile subclass gives the measure object a concrete type.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.TankMonitor.V1
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class ETSubTankAdditionalHimsData
    Inherits ExtendBase

    <JsonProperty()>
    Public Property fHims As Decimal

    <JsonProperty()>
    Public Property fP1 As Decimal
End Class

<DBTable("TM_Tank_AdditionalData_History_Template", "")>
Public Class ETTankAdditionalData
    Inherits EntityFixedNameExtendAbleBase(Of ETTankAdditionalDataExtend)
    Implements IETTankAdditionalData

    ''' <summary>
    ''' Only this constructor assigns Default. The other two leave fMeasureObjectType at the enum's
    ''' zero value and leave fHistoryGID as Guid.Empty.
    ''' </summary>
    Public Sub New()
        fMeasureObjectType = EMMeasureObjectType.Default
    End Sub

    Public Sub New(pTankGID As Guid)
        fTankID = pTankGID
        ' A record built from a tank alone always has an empty gauge ID.
        fGaugeID = Guid.Empty

        ' Each record created this way gets a fresh history GID and a local (not UTC) save time.
        fHistoryGID = Guid.NewGuid
        fSaveTime = DateTime.Now
    End Sub

    Public Sub New(pTankGID As Guid, pGaugeGID As Guid)
        fTankID = pTankGID
        fGaugeID = pGaugeGID

        fHistoryGID = Guid.NewGuid
        fSaveTime = DateTime.Now
    End Sub

    Public Property fHistoryGID As Guid

    Public Property fSaveMessage As String

    Public Property fSaveTime As Date

    Public Property fTankID As Guid

    Public Property fGaugeID As Guid

    Public Property fSnapeGID As Guid

    Public Property fBeginTime As Date

    Public Property fEndTime As Date

    Public Property fOperatorGID As Guid

    Public Property fAvgTem As Decimal?

    Public Property fAvgDensity As Decimal?

    Public Property fProductLevel As Decimal?

    Public Property fWaterLevel As Decimal?

    Public Property fProductTem As Decimal?

    Public Property fSaveType As EMTankAdditionalDataSaveType

    Public Property fMeasureObjectType As EMMeasureObjectType


    ''' <summary>
    ''' _MeasureObjectString is the form that fMeasureObject exposes; _MeasureObject is its parsed
    ''' or assigned counterpart.
    ''' </summary>
    Protected _MeasureObjectString As String
    Public Property fMeasureObject As String
        Get

            ' With no cached object the raw string passes through unchanged. Otherwise the object
            ' is re-serialized, so edits made to it, or a value assigned through mMeasureObject,
            ' show up here.
            If _MeasureObject Is Nothing Then
                Return _MeasureObjectString
            End If
            _MeasureObjectString = Me.serializeJSON(_MeasureObject)
            Return _MeasureObjectString
        End Get

        Set(value As String)
            ' Changing and changed notifications are raised even when the value is equal.
            Me.sendPropertyChanging()
            ' VB string = treats Nothing and "" as equal. For example, setting "" while the string
            ' is Nothing changes nothing and keeps any cached object.
            If Not _MeasureObjectString = value Then
                _MeasureObjectString = value
                ' Dropping the cached object makes the next read parse the new text. Without this,
                ' the getter would re-serialize the stale object and overwrite the new string.
                If _MeasureObject IsNot Nothing Then
                    _MeasureObject = Nothing
                End If
            End If
            Me.sendPropertyChanged("fMeasureObject")
        End Set
    End Property

    Private _DensityListString As String
    Public Property fDensityList As String
        Get
            ' Shares the lock with mDensityList, so serializing here cannot interleave with a
            ' parse or assignment there.
            SyncLock _DensityListLock
                If _DensityList Is Nothing Then
                    Return _DensityListString
                End If
                _DensityListString = Me.serializeJSON(Of List(Of ServoDensityItem))(_DensityList)
            End SyncLock
            Return _DensityListString
        End Get

        Set(value As String)
            Me.sendPropertyChanging()
            SyncLock _DensityListLock
                ' Same Nothing/"" equality rule as fMeasureObject. A real change discards the
                ' cached list so mDensityList re-parses.
                If Not _DensityListString = value Then
                    _DensityListString = value
                    If _DensityList IsNot Nothing Then
                        _DensityList = Nothing
                    End If
                End If
            End SyncLock
            Me.sendPropertyChanged("fDensityList")
        End Set
    End Property

    Protected _TemperatureListString As String
    Public Property fTemperatureList As String
        Get
            ' Mirrors fDensityList, using the temperature lock and list type.
            SyncLock _TemperatureListLock
                If _TemperatureList Is Nothing Then
                    Return _TemperatureListString
                End If
                _TemperatureListString = Me.serializeJSON(Of List(Of MultiTemperatureItem))(_TemperatureList)
            End SyncLock
            Return _TemperatureListString
        End Get

        Set(value As String)
            Me.sendPropertyChanging()
            SyncLock _TemperatureListLock
                If Not _TemperatureListString = value Then
                    _TemperatureListString = value
                    If _TemperatureList IsNot Nothing Then
                        _TemperatureList = Nothing
                    End If
                End If
            End SyncLock
            Me.sendPropertyChanged("fTemperatureList")
        End Set
    End Property

    ''' <summary>
    ''' Parses as T only when nothing is cached yet. Once cached, the existing object is returned
    ''' converted to T, so the first parse's type wins for later calls with a different T.
    ''' </summary>
    Public Function getMeasureObject(Of T As New)() As T
        If _MeasureObject Is Nothing Then
            Try
                If String.IsNullOrEmpty(_MeasureObjectString) Then
                    _MeasureObject = Nothing
                Else
                    _MeasureObject = Me.deserializeJSON(Of T)(_MeasureObjectString)
                End If
            Catch

                _MeasureObject = Nothing
            End Try
        End If
        Return _MeasureObject
    End Function


    Protected _MeasureObject As Object
    ''' <summary>
    ''' Uses the untyped deserializeJSON overload. Assigning Nothing does not clear the stored
    ''' string: the next read parses the old JSON again.
    ''' </summary>
    Public Overridable Property mMeasureObject As Object
        Get
            If _MeasureObject Is Nothing Then
                Try
                    If String.IsNullOrEmpty(_MeasureObjectString) Then
                        _MeasureObject = Nothing
                    Else
                        _MeasureObject = Me.deserializeJSON(_MeasureObjectString)
                    End If
                Catch

                    _MeasureObject = Nothing
                End Try
            End If
            Return _MeasureObject
        End Get
        Set(value As Object)
            Me.sendPropertyChanging()
            _MeasureObject = value
            Me.sendPropertyChanged("mMeasureObject")
        End Set
    End Property

    Protected _DensityList As List(Of ServoDensityItem)
    ''' <summary>
    ''' One lock per list, also taken by fDensityList.
    ''' </summary>
    Protected _DensityListLock As New Object
    Public Property mDensityList As List(Of ServoDensityItem)
        Get
            ' The whole lazy parse runs inside the lock, so concurrent first reads parse only
            ' once.
            SyncLock _DensityListLock
                If _DensityList Is Nothing Then
                    Try
                        If String.IsNullOrEmpty(_DensityListString) Then
                            _DensityList = Nothing
                        Else
                            _DensityList = Me.deserializeJSON(Of List(Of ServoDensityItem))(_DensityListString)
                        End If
                    Catch

                        _DensityList = Nothing
                    End Try
                End If
                ' Returns the cached instance itself. Changes a caller makes to it appear in
                ' fDensityList on its next read.
                Return _DensityList
            End SyncLock
        End Get
        Set(value As List(Of ServoDensityItem))
            Me.sendPropertyChanging()
            SyncLock _DensityListLock
                ' The string is left untouched; fDensityList serializes this list when next read.
                _DensityList = value
            End SyncLock
            Me.sendPropertyChanged("mDensityList")
        End Set
    End Property
    ''' <summary>
    ''' An empty list while mDensityList is Nothing; every item must implement
    ''' IServoDensityItemHostView for Cast to succeed.
    ''' </summary>
    Private ReadOnly Property mDensityListEx As List(Of IServoDensityItemHostView) Implements IETTankAdditionalData.mDensityList
        Get
            ' Cast and ToList build a new list on each read, so adding to or removing from the
            ' result does not change mDensityList.
            Return If(mDensityList, New List(Of ServoDensityItem)).Cast(Of IServoDensityItemHostView).ToList()
        End Get

    End Property

    Protected _TemperatureList As List(Of MultiTemperatureItem)
    Protected _TemperatureListLock As New Object
    Public Property mTemperatureList As List(Of MultiTemperatureItem)
        Get
            ' Same lazy, locked parse as mDensityList, with failures leaving the cache Nothing so
            ' a later read retries.
            SyncLock _TemperatureListLock
                If _TemperatureList Is Nothing Then
                    Try
                        If String.IsNullOrEmpty(_TemperatureListString) Then
                            _TemperatureList = Nothing
                        Else
                            _TemperatureList = Me.deserializeJSON(Of List(Of MultiTemperatureItem))(_TemperatureListString)
                        End If
                    Catch

                        _TemperatureList = Nothing
                    End Try
                End If
                Return _TemperatureList
            End SyncLock
        End Get
        Set(value As List(Of MultiTemperatureItem))
            Me.sendPropertyChanging()
            SyncLock _TemperatureListLock
                ' As with mDensityList, the string form is refreshed only when fTemperatureList is
                ' next read.
                _TemperatureList = value
            End SyncLock
            Me.sendPropertyChanged("mTemperatureList")
        End Set
    End Property

    ''' <summary>
    ''' An empty list while mTemperatureList is Nothing; every item must implement
    ''' IMultiTemperatureItemHostView.
    ''' </summary>
    Private ReadOnly Property mTemperatureListEx As List(Of IMultiTemperatureItemHostView) Implements IETTankAdditionalData.mTemperatureList
        Get
            ' Each read yields a new list, so changes to it do not reach mTemperatureList.
            Return If(mTemperatureList, New List(Of MultiTemperatureItem)).Cast(Of IMultiTemperatureItemHostView).ToList()
        End Get
    End Property

    ''' <summary>
    ''' Plain alias for the base class's mOuterExtend; both get and set pass straight through.
    ''' </summary>
    Public Property mNameValueList As Lorvinix.DBProxy.EventList(Of Lorvinix.DBProxy.DBArmor.OuterExtendItem)
        Get
            Return Me.mOuterExtend
        End Get
        Set(value As Lorvinix.DBProxy.EventList(Of Lorvinix.DBProxy.DBArmor.OuterExtendItem))
            Me.mOuterExtend = value
        End Set
    End Property


End Class

''' <summary>
''' Nullable values let an absent reading stay distinct from a reading of zero.
''' </summary>
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class ETTankAdditionalDataExtend
    Inherits ExtendBase

    <JsonProperty()>
    Public Property fMeasureDensity As Decimal?

    <JsonProperty()>
    Public Property fObsDensity As Decimal?

    <JsonProperty()>
    Public Property fObsTem As Decimal?

    <JsonProperty()>
    Public Property fRefDensity As Decimal?

    <JsonProperty()>
    Public Property fHims As Decimal?

    <JsonProperty()>
    Public Property fP1 As Decimal?
End Class


''' <summary>
''' Uses the same table as the base class and differs only in measure object type and the typed
''' mMeasureObject.
''' </summary>
<DBTable("TM_Tank_AdditionalData_History_Template", "")>
Public Class ETTankAdditionalDataLTDProfile
    Inherits ETTankAdditionalData

    Public Sub New()
        ' The base parameterless constructor has already set Default; this overwrites it.
        fMeasureObjectType = EMMeasureObjectType.LTDProfile
    End Sub

    Public Sub New(pTankGID As Guid, pGaugeGID As Guid)
        ' The base constructor supplies the tank and gauge IDs, a new history GID and the save
        ' time.
        MyBase.New(pTankGID, pGaugeGID)
        fMeasureObjectType = EMMeasureObjectType.LTDProfile
    End Sub

    ''' <summary>
    ''' Overloads hides rather than overrides, so code holding an ETTankAdditionalData reference
    ''' still runs the untyped base getter. Both getters share the _MeasureObject cache.
    ''' </summary>
    Public Overloads Property mMeasureObject As LTDProfile
        Get
            If _MeasureObject Is Nothing Then
                Try
                    If String.IsNullOrEmpty(_MeasureObjectString) Then
                        _MeasureObject = Nothing
                    Else
                        _MeasureObject = Me.deserializeJSON(Of LTDProfile)(_MeasureObjectString)
                    End If
                Catch

                    _MeasureObject = Nothing
                End Try
            End If
            ' Whichever getter parsed first fixes the cached object's type; this line converts
            ' that object to LTDProfile.
            Return _MeasureObject
        End Get
        Set(value As LTDProfile)
            Me.sendPropertyChanging()
            _MeasureObject = value
            Me.sendPropertyChanged("mMeasureObject")
        End Set
    End Property

End Class

' Two LINQ to SQL entity classes are declared here, each mapping the rows of one table through
' Column-attributed properties backed by private fields. Every setter follows one pattern: compare
' the new value with the stored one, raise PropertyChanging, assign the field, then raise
' PropertyChanged with the property name. A DataContext that tracks these entities uses the
' changing notification to snapshot a row before its first edit, so it does not have to keep a
' copy of every loaded entity. When rows are read, LINQ to SQL writes into the fields named by
' Storage and not through the setters, so loading raises no events. The two classes share no
' state; each has its own event plumbing and its own static argument object.
Imports Lorvinix.DBProxy
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports DalnoLix.Base

#Region " TankManager3 "
''' <summary>
''' Maps each row of dbo.Data_TankTask_Snape to one instance. No column sets UpdateCheck, so the
''' default Always applies: an update puts every mapped column's original value into the WHERE
''' clause, and the update fails with a conflict if any of them has changed in the database since
''' the row was read.
''' </summary>
<Table(Name:="dbo.Data_TankTask_Snape")> _
Public Class Data_TankTask_Snape
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One instance is shared by every object of this class and by every property, because the
    ''' changing notification only has to say that the entity is about to change, not which member.
    ''' Handlers must not rely on PropertyName here; it is always empty.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Holds the primary key value. The key is not marked IsDbGenerated, so the caller must assign
    ''' it before the entity is inserted.
    ''' </summary>
    Private _fGID As System.Guid

    ''' <summary>
    ''' A plain non-null Guid column with no Association attribute in this class, so no related row
    ''' can be navigated to from here.
    ''' </summary>
    Private _fMainGID As System.Guid

    Private _fTankGID As System.Guid

    ''' <summary>
    ''' Holds a non-null NVarChar(50) column. The setter accepts any length and also accepts
    ''' Nothing; both limits are enforced only by the database when changes are submitted.
    ''' </summary>
    Private _fTankName As String

    Private _fProductName As String

    Private _fLocalTime As System.DateTime

    ''' <summary>
    ''' Single fields map to SQL real, which is also a 4-byte float, so values round-trip unchanged
    ''' between this object and the table.
    ''' </summary>
    Private _fLevel As Single

    Private _fWaterLevel As Single

    Private _fTemperature As Single

    Private _fGasAverageTemp As Single

    Private _fProductAverageTemp As Single

    Private _fTC As Single

    Private _fTambient As Single

    Private _fCTSh As Single

    Private _fTrefShell As Single

    Private _fVapourTemp As Single

    Private _fObsTemperature As Single

    Private _fTref As Single

    Private _fObsDensity As Single

    Private _fRefDensity As Single

    Private _fCurrentDensity As Single

    Private _fHIMSDensity As Single

    Private _fVCF As Single

    Private _fAvaiableRoom As Single

    Private _fAvaiableProduct As Single

    Private _fGTOV As Single

    Private _fTOV As Single

    Private _fGOV As Single

    Private _fGSV As Single

    Private _fNSV As Single

    Private _fTGSV As Single

    Private _fMassInAir As Single

    Private _fMandatoryMass As Single

    Private _fTotalMass As Single

    Private _fMassCorrection As Single

    Private _fWaterVolume As Single

    Private _fHYCorrectionVol As Single

    Private _fFlow As Single

    ''' <summary>
    ''' The only nullable column in this table, so its field is Nullable(Of Single) and it needs a
    ''' different equality test in its setter.
    ''' </summary>
    Private _fVapourPres As System.Nullable(Of Single)


    ''' <summary>
    ''' Raised before a field changes. LINQ to SQL subscribes to it when the entity is attached to a
    ''' tracking DataContext.
    ''' </summary>
    Public Event PropertyChanging(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangingEventArgs) Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raised after a field changes, carrying the property name, for data binding and any other
    ''' listeners.
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' The key identifies the entity in the DataContext's identity cache. LINQ to SQL refuses to
    ''' submit a change to an identity member of an attached entity, so set this only before the
    ''' entity is attached or inserted.
    ''' </summary>
    <Column(Storage:="_fGID", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=True)> _
    Public Property fGID() As System.Guid
        Get
            Return Me._fGID
        End Get
        Set(ByVal value As System.Guid)
            ' The comparison is there so that assigning the value already held raises no events,
            ' and a tracked entity is not marked as modified. For example, setting fGID to the
            ' Guid it already holds does nothing.
            If ((Me._fGID = value) _
                        = False) Then
                ' The changing event must come before the field is written so the tracker can copy
                ' the original values; raising it after the assignment would store the new value
                ' as the original, and the edit would not be detected as an update.
                Me.SendPropertyChanging()
                Me._fGID = value
                Me.SendPropertyChanged("fGID")
            End If
        End Set
    End Property


    <Column(Storage:="_fMainGID", DbType:="UniqueIdentifier NOT NULL")> _
    Public Property fMainGID() As System.Guid
        Get
            Return Me._fMainGID
        End Get
        Set(ByVal value As System.Guid)
            If ((Me._fMainGID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fMainGID = value
                Me.SendPropertyChanged("fMainGID")
            End If
        End Set
    End Property


    <Column(Storage:="_fTankGID", DbType:="UniqueIdentifier NOT NULL")> _
    Public Property fTankGID() As System.Guid
        Get
            Return Me._fTankGID
        End Get
        Set(ByVal value As System.Guid)
            If ((Me._fTankGID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTankGID = value
                Me.SendPropertyChanged("fTankGID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' CanBeNull False tells LINQ to SQL the column never holds NULL, which affects how queries
    ''' that compare this column to Nothing are translated.
    ''' </summary>
    <Column(Storage:="_fTankName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property fTankName() As String
        Get
            Return Me._fTankName
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals handles Nothing on either side without throwing and
            ' compares ordinally. "Tank1" to "tank1" therefore counts as a change, while Nothing
            ' to Nothing does not.
            If (String.Equals(Me._fTankName, value) = False) Then
                Me.SendPropertyChanging()
                Me._fTankName = value
                Me.SendPropertyChanged("fTankName")
            End If
        End Set
    End Property


    <Column(Storage:="_fProductName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property fProductName() As String
        Get
            Return Me._fProductName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._fProductName, value) = False) Then
                Me.SendPropertyChanging()
                Me._fProductName = value
                Me.SendPropertyChanged("fProductName")
            End If
        End Set
    End Property


    ''' <summary>
    ''' The database datetime type rounds to about three milliseconds, so a value read back after a
    ''' submit can differ slightly from the one assigned.
    ''' </summary>
    <Column(Storage:="_fLocalTime", DbType:="DateTime NOT NULL")> _
    Public Property fLocalTime() As System.DateTime
        Get
            Return Me._fLocalTime
        End Get
        Set(ByVal value As System.DateTime)
            ' DateTime equality compares only ticks and ignores Kind, so assigning the same
            ' instant with a different Kind raises no events and is not saved.
            If (Me._fLocalTime = value) _
                        = False Then
                Me.SendPropertyChanging()
                Me._fLocalTime = value
                Me.SendPropertyChanged("fLocalTime")
            End If
        End Set
    End Property


    <Column(Storage:="_fLevel", DbType:="Real NOT NULL")> _
    Public Property fLevel() As Single
        Get
            Return Me._fLevel
        End Get
        Set(ByVal value As Single)
            ' Single equality follows IEEE rules. When the field holds NaN, assigning NaN again
            ' compares unequal, so the events fire on every assignment. 0.0 and -0.0 compare
            ' equal, so switching the sign of zero is never recorded.
            If ((Me._fLevel = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fLevel = value
                Me.SendPropertyChanged("fLevel")
            End If
        End Set
    End Property


    <Column(Storage:="_fWaterLevel", DbType:="Real NOT NULL")> _
    Public Property fWaterLevel() As Single
        Get
            Return Me._fWaterLevel
        End Get
        Set(ByVal value As Single)
            If ((Me._fWaterLevel = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fWaterLevel = value
                Me.SendPropertyChanged("fWaterLevel")
            End If
        End Set
    End Property


    <Column(Storage:="_fTemperature", DbType:="Real NOT NULL")> _
    Public Property fTemperature() As Single
        Get
            Return Me._fTemperature
        End Get
        Set(ByVal value As Single)
            If ((Me._fTemperature = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTemperature = value
                Me.SendPropertyChanged("fTemperature")
            End If
        End Set
    End Property


    <Column(Storage:="_fGasAverageTemp", DbType:="Real NOT NULL")> _
    Public Property fGasAverageTemp() As Single
        Get
            Return Me._fGasAverageTemp
        End Get
        Set(ByVal value As Single)
            If ((Me._fGasAverageTemp = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fGasAverageTemp = value
                Me.SendPropertyChanged("fGasAverageTemp")
            End If
        End Set
    End Property


    <Column(Storage:="_fProductAverageTemp", DbType:="Real NOT NULL")> _
    Public Property fProductAverageTemp() As Single
        Get
            Return Me._fProductAverageTemp
        End Get
        Set(ByVal value As Single)
            If ((Me._fProductAverageTemp = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fProductAverageTemp = value
                Me.SendPropertyChanged("fProductAverageTemp")
            End If
        End Set
    End Property


    ''' <summary>
    ''' The column name is taken from the property name because the Column attribute gives no Name.
    ''' Renaming any of these properties therefore changes the column it maps to, even though the
    ''' Storage field stays the same.
    ''' </summary>
    <Column(Storage:="_fTC", DbType:="Real NOT NULL")> _
    Public Property fTC() As Single
        Get
            Return Me._fTC
        End Get
        Set(ByVal value As Single)
            If ((Me._fTC = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTC = value
                Me.SendPropertyChanged("fTC")
            End If
        End Set
    End Property


    <Column(Storage:="_fTambient", DbType:="Real NOT NULL")> _
    Public Property fTambient() As Single
        Get
            Return Me._fTambient
        End Get
        Set(ByVal value As Single)
            If ((Me._fTambient = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTambient = value
                Me.SendPropertyChanged("fTambient")
            End If
        End Set
    End Property


    <Column(Storage:="_fCTSh", DbType:="Real NOT NULL")> _
    Public Property fCTSh() As Single
        Get
            Return Me._fCTSh
        End Get
        Set(ByVal value As Single)
            If ((Me._fCTSh = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fCTSh = value
                Me.SendPropertyChanged("fCTSh")
            End If
        End Set
    End Property


    <Column(Storage:="_fTrefShell", DbType:="Real NOT NULL")> _
    Public Property fTrefShell() As Single
        Get
            Return Me._fTrefShell
        End Get
        Set(ByVal value As Single)
            If ((Me._fTrefShell = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTrefShell = value
                Me.SendPropertyChanged("fTrefShell")
            End If
        End Set
    End Property


    <Column(Storage:="_fVapourTemp", DbType:="Real NOT NULL")> _
    Public Property fVapourTemp() As Single
        Get
            Return Me._fVapourTemp
        End Get
        Set(ByVal value As Single)
            If ((Me._fVapourTemp = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fVapourTemp = value
                Me.SendPropertyChanged("fVapourTemp")
            End If
        End Set
    End Property


    <Column(Storage:="_fObsTemperature", DbType:="Real NOT NULL")> _
    Public Property fObsTemperature() As Single
        Get
            Return Me._fObsTemperature
        End Get
        Set(ByVal value As Single)
            If ((Me._fObsTemperature = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fObsTemperature = value
                Me.SendPropertyChanged("fObsTemperature")
            End If
        End Set
    End Property


    <Column(Storage:="_fTref", DbType:="Real NOT NULL")> _
    Public Property fTref() As Single
        Get
            Return Me._fTref
        End Get
        Set(ByVal value As Single)
            If ((Me._fTref = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTref = value
                Me.SendPropertyChanged("fTref")
            End If
        End Set
    End Property


    <Column(Storage:="_fObsDensity", DbType:="Real NOT NULL")> _
    Public Property fObsDensity() As Single
        Get
            Return Me._fObsDensity
        End Get
        Set(ByVal value As Single)
            If ((Me._fObsDensity = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fObsDensity = value
                Me.SendPropertyChanged("fObsDensity")
            End If
        End Set
    End Property


    <Column(Storage:="_fRefDensity", DbType:="Real NOT NULL")> _
    Public Property fRefDensity() As Single
        Get
            Return Me._fRefDensity
        End Get
        Set(ByVal value As Single)
            If ((Me._fRefDensity = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fRefDensity = value
                Me.SendPropertyChanged("fRefDensity")
            End If
        End Set
    End Property


    <Column(Storage:="_fCurrentDensity", DbType:="Real NOT NULL")> _
    Public Property fCurrentDensity() As Single
        Get
            Return Me._fCurrentDensity
        End Get
        Set(ByVal value As Single)
            If ((Me._fCurrentDensity = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fCurrentDensity = value
                Me.SendPropertyChanged("fCurrentDensity")
            End If
        End Set
    End Property


    <Column(Storage:="_fHIMSDensity", DbType:="Real NOT NULL")> _
    Public Property fHIMSDensity() As Single
        Get
            Return Me._fHIMSDensity
        End Get
        Set(ByVal value As Single)
            If ((Me._fHIMSDensity = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fHIMSDensity = value
                Me.SendPropertyChanged("fHIMSDensity")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Storage must name the private field exactly. A mismatch is not caught at compile time and
    ''' fails only when LINQ to SQL builds the mapping for this type.
    ''' </summary>
    <Column(Storage:="_fVCF", DbType:="Real NOT NULL")> _
    Public Property fVCF() As Single
        Get
            Return Me._fVCF
        End Get
        Set(ByVal value As Single)
            If ((Me._fVCF = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fVCF = value
                Me.SendPropertyChanged("fVCF")
            End If
        End Set
    End Property


    ''' <summary>
    ''' The property keeps this spelling, and it is also the column name in the table. Correcting
    ''' the spelling here alone would break the mapping.
    ''' </summary>
    <Column(Storage:="_fAvaiableRoom", DbType:="Real NOT NULL")> _
    Public Property fAvaiableRoom() As Single
        Get
            Return Me._fAvaiableRoom
        End Get
        Set(ByVal value As Single)
            If ((Me._fAvaiableRoom = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fAvaiableRoom = value
                Me.SendPropertyChanged("fAvaiableRoom")
            End If
        End Set
    End Property


    <Column(Storage:="_fAvaiableProduct", DbType:="Real NOT NULL")> _
    Public Property fAvaiableProduct() As Single
        Get
            Return Me._fAvaiableProduct
        End Get
        Set(ByVal value As Single)
            If ((Me._fAvaiableProduct = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fAvaiableProduct = value
                Me.SendPropertyChanged("fAvaiableProduct")
            End If
        End Set
    End Property


    ''' <summary>
    ''' No property in this class is computed from another; the volumes, masses and densities are
    ''' all stored as given. Any consistency between them depends on the code that fills the row.
    ''' </summary>
    <Column(Storage:="_fGTOV", DbType:="Real NOT NULL")> _
    Public Property fGTOV() As Single
        Get
            Return Me._fGTOV
        End Get
        Set(ByVal value As Single)
            If ((Me._fGTOV = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fGTOV = value
                Me.SendPropertyChanged("fGTOV")
            End If
        End Set
    End Property


    <Column(Storage:="_fTOV", DbType:="Real NOT NULL")> _
    Public Property fTOV() As Single
        Get
            Return Me._fTOV
        End Get
        Set(ByVal value As Single)
            If ((Me._fTOV = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTOV = value
                Me.SendPropertyChanged("fTOV")
            End If
        End Set
    End Property


    <Column(Storage:="_fGOV", DbType:="Real NOT NULL")> _
    Public Property fGOV() As Single
        Get
            Return Me._fGOV
        End Get
        Set(ByVal value As Single)
            If ((Me._fGOV = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fGOV = value
                Me.SendPropertyChanged("fGOV")
            End If
        End Set
    End Property


    <Column(Storage:="_fGSV", DbType:="Real NOT NULL")> _
    Public Property fGSV() As Single
        Get
            Return Me._fGSV
        End Get
        Set(ByVal value As Single)
            If ((Me._fGSV = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fGSV = value
                Me.SendPropertyChanged("fGSV")
            End If
        End Set
    End Property


    <Column(Storage:="_fNSV", DbType:="Real NOT NULL")> _
    Public Property fNSV() As Single
        Get
            Return Me._fNSV
        End Get
        Set(ByVal value As Single)
            If ((Me._fNSV = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fNSV = value
                Me.SendPropertyChanged("fNSV")
            End If
        End Set
    End Property


    <Column(Storage:="_fTGSV", DbType:="Real NOT NULL")> _
    Public Property fTGSV() As Single
        Get
            Return Me._fTGSV
        End Get
        Set(ByVal value As Single)
            If ((Me._fTGSV = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTGSV = value
                Me.SendPropertyChanged("fTGSV")
            End If
        End Set
    End Property


    <Column(Storage:="_fMassInAir", DbType:="Real NOT NULL")> _
    Public Property fMassInAir() As Single
        Get
            Return Me._fMassInAir
        End Get
        Set(ByVal value As Single)
            If ((Me._fMassInAir = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fMassInAir = value
                Me.SendPropertyChanged("fMassInAir")
            End If
        End Set
    End Property


    <Column(Storage:="_fMandatoryMass", DbType:="Real NOT NULL")> _
    Public Property fMandatoryMass() As Single
        Get
            Return Me._fMandatoryMass
        End Get
        Set(ByVal value As Single)
            If ((Me._fMandatoryMass = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fMandatoryMass = value
                Me.SendPropertyChanged("fMandatoryMass")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Every Real NOT NULL column maps to a non-nullable Single, so a new instance inserts 0 for
    ''' any value that was never assigned. Nothing here rejects or flags that.
    ''' </summary>
    <Column(Storage:="_fTotalMass", DbType:="Real NOT NULL")> _
    Public Property fTotalMass() As Single
        Get
            Return Me._fTotalMass
        End Get
        Set(ByVal value As Single)
            If ((Me._fTotalMass = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fTotalMass = value
                Me.SendPropertyChanged("fTotalMass")
            End If
        End Set
    End Property


    <Column(Storage:="_fMassCorrection", DbType:="Real NOT NULL")> _
    Public Property fMassCorrection() As Single
        Get
            Return Me._fMassCorrection
        End Get
        Set(ByVal value As Single)
            If ((Me._fMassCorrection = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fMassCorrection = value
                Me.SendPropertyChanged("fMassCorrection")
            End If
        End Set
    End Property


    <Column(Storage:="_fWaterVolume", DbType:="Real NOT NULL")> _
    Public Property fWaterVolume() As Single
        Get
            Return Me._fWaterVolume
        End Get
        Set(ByVal value As Single)
            If ((Me._fWaterVolume = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fWaterVolume = value
                Me.SendPropertyChanged("fWaterVolume")
            End If
        End Set
    End Property


    <Column(Storage:="_fHYCorrectionVol", DbType:="Real NOT NULL")> _
    Public Property fHYCorrectionVol() As Single
        Get
            Return Me._fHYCorrectionVol
        End Get
        Set(ByVal value As Single)
            If ((Me._fHYCorrectionVol = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fHYCorrectionVol = value
                Me.SendPropertyChanged("fHYCorrectionVol")
            End If
        End Set
    End Property


    <Column(Storage:="_fFlow", DbType:="Real NOT NULL")> _
    Public Property fFlow() As Single
        Get
            Return Me._fFlow
        End Get
        Set(ByVal value As Single)
            If ((Me._fFlow = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fFlow = value
                Me.SendPropertyChanged("fFlow")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Without NOT NULL in DbType, this column accepts NULL, which is why the property type is
    ''' nullable.
    ''' </summary>
    <Column(Storage:="_fVapourPres", DbType:="Real")> _
    Public Property fVapourPres() As System.Nullable(Of Single)
        Get
            Return Me._fVapourPres
        End Get
        Set(ByVal value As System.Nullable(Of Single))
            ' Nullable Equals treats two empty values as equal and an empty value as unequal to
            ' any number. Assigning Nothing twice in a row therefore raises the events once, and
            ' going from Nothing to 0 raises them.
            If Me._fVapourPres.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._fVapourPres = value
                Me.SendPropertyChanged("fVapourPres")
            End If
        End Set
    End Property


    ''' <summary>
    ''' PropertyChangingEvent is the hidden delegate field Visual Basic creates for the event. It is
    ''' Nothing when no one has subscribed, for example when the entity was never attached or the
    ''' context has tracking turned off, and then nothing is raised. Overridable lets a derived
    ''' entity hook the notification.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new argument object is made on each call because, unlike the changing notification, it
    ''' carries the name of the property that changed, so binding clients can refresh that one
    ''' value.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
#End Region

#Region " TM_Data_TankTask_Remind2 "
''' <summary>
''' Maps each row of dbo.TM_Data_TankTask_Remind2. Every column sets UpdateCheck.Never, so an
''' update's WHERE clause holds only the key. A concurrent edit to the same row is overwritten, not
''' reported as a conflict.
''' </summary>
<Table(Name:="dbo.TM_Data_TankTask_Remind2")> _
Public Class TM_Data_TankTask_Remind2
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Holds a separate shared instance for this class, used the same way as in the other entity:
    ''' one empty-name argument object for all changing notifications.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _fGID As System.Guid

    ''' <summary>
    ''' Double fields map to SQL float, an 8-byte type, so they keep full Double precision in the
    ''' table.
    ''' </summary>
    Private _fExpectedValue As Double

    Private _fValueSurge As Double

    ''' <summary>
    ''' A plain Int NOT NULL column. No allowed range is checked here; any Integer is stored as
    ''' given.
    ''' </summary>
    Private _fExpectedType As Integer

    Private _fExpectedTimeSpan As Integer

    ''' <summary>
    ''' This is the only column in this table that can be NULL. Strings default to CanBeNull True
    ''' when the attribute does not say otherwise, and the field is Nothing until assigned.
    ''' </summary>
    Private _fSoundFile As String

    Private _fPlaySoundNumber As Integer


    Public Event PropertyChanging(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangingEventArgs) Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' On a key column UpdateCheck changes nothing, since LINQ to SQL always puts the key in the
    ''' WHERE clause of an update or delete.
    ''' </summary>
    <Column(Storage:="_fGID", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fGID() As System.Guid
        Get
            Return Me._fGID
        End Get
        Set(ByVal value As System.Guid)
            If ((Me._fGID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fGID = value
                Me.SendPropertyChanged("fGID")
            End If
        End Set
    End Property


    <Column(Storage:="_fExpectedValue", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fExpectedValue() As Double
        Get
            Return Me._fExpectedValue
        End Get
        Set(ByVal value As Double)
            ' Double equality follows the same IEEE rules as Single: NaN never equals itself and
            ' would raise events on each assignment, while 0.0 and -0.0 count as equal.
            If ((Me._fExpectedValue = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fExpectedValue = value
                Me.SendPropertyChanged("fExpectedValue")
            End If
        End Set
    End Property


    <Column(Storage:="_fValueSurge", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fValueSurge() As Double
        Get
            Return Me._fValueSurge
        End Get
        Set(ByVal value As Double)
            If ((Me._fValueSurge = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fValueSurge = value
                Me.SendPropertyChanged("fValueSurge")
            End If
        End Set
    End Property


    <Column(Storage:="_fExpectedType", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fExpectedType() As Integer
        Get
            Return Me._fExpectedType
        End Get
        Set(ByVal value As Integer)
            If ((Me._fExpectedType = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fExpectedType = value
                Me.SendPropertyChanged("fExpectedType")
            End If
        End Set
    End Property


    <Column(Storage:="_fExpectedTimeSpan", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fExpectedTimeSpan() As Integer
        Get
            Return Me._fExpectedTimeSpan
        End Get
        Set(ByVal value As Integer)
            If ((Me._fExpectedTimeSpan = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fExpectedTimeSpan = value
                Me.SendPropertyChanged("fExpectedTimeSpan")
            End If
        End Set
    End Property


    ''' <summary>
    ''' NVarChar(250) limits the length only in the database. A longer path passes the setter and
    ''' fails with a truncation error from SQL Server when changes are submitted.
    ''' </summary>
    <Column(Storage:="_fSoundFile", DbType:="NVarChar(250)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fSoundFile() As String
        Get
            Return Me._fSoundFile
        End Get
        Set(ByVal value As String)
            ' Same null-safe ordinal test as the string setters above. Going from Nothing to an
            ' empty string counts as a change, because only two Nothing values are equal.
            If (String.Equals(Me._fSoundFile, value) = False) Then
                Me.SendPropertyChanging()
                Me._fSoundFile = value
                Me.SendPropertyChanged("fSoundFile")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Stored as given like the other Int columns. An unassigned instance inserts 0.
    ''' </summary>
    <Column(Storage:="_fPlaySoundNumber", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fPlaySoundNumber() As Integer
        Get
            Return Me._fPlaySoundNumber
        End Get
        Set(ByVal value As Integer)
            If ((Me._fPlaySoundNumber = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._fPlaySoundNumber = value
                Me.SendPropertyChanged("fPlaySoundNumber")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Each class carries its own copy of this plumbing because the two have no common base class.
    ''' A change to how notifications are raised must be made in both.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Raised only when a listener is attached. The name passed in must match a property name
    ''' exactly, or bound clients will not find the property to refresh.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
#End Region

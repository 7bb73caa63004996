' Maps one row of the dbo.Base_Tank table to a LINQ to SQL entity, with one public property per
' column and a private field behind each one. Each setter follows the same steps: compare the new
' value with the stored one, and on a difference raise PropertyChanging, assign the field, then
' raise PropertyChanged with the property's name. The LINQ to SQL change tracker and any data
' binding listen for these events. Because every column attribute names its field as Storage,
' loading rows writes the fields directly and raises no events. Only assignments made after
' loading are seen as changes.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' Every column here is marked UpdateCheck.Never, so on update LINQ to SQL does not compare the old
''' column values in the WHERE clause. Conflict detection instead rests on the version column
''' fStamp.
''' </summary>
<Table(Name:="dbo.Base_Tank")> _
Public Class LBase_Tank
    Implements System.ComponentModel.INotifyPropertyChanged
    Implements System.ComponentModel.INotifyPropertyChanging

    ''' <summary>
    ''' One shared instance with an empty property name serves all setters. It carries no per-change
    ''' state, so PropertyChanging listeners learn that some property is about to change but not
    ''' which one.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Each of these fields is named by a column attribute's Storage. LINQ to SQL reads and writes
    ''' them directly, bypassing the setters and their notifications.
    ''' </summary>
    Private _fGID As System.Guid

    Private _fTankName As String

    Private _fTankIndex As Integer

    Private _fTankType As Integer

    Private _fWarehouse As String

    Private _fGroup As String

    Private _fMaterial As String

    Private _fHeight As Double

    Private _fMaxSafeHeight As Double

    Private _fMinSafeHeight As Double

    Private _fVolume As Double

    Private _fMaxSafeVolume As Double

    Private _fMinSafeVolume As Double

    Private _fStatus As Integer

    Private _fTankShowName As String

    Private _fProductName As String

    Private _fRefTemperature As Double

    Private _fHaveWater As Boolean

    Private _fWaterAbove As Boolean

    Private _fCalcVapour As Boolean

    Private _fCalTankShell As Boolean

    Private _fGuanBiTemperatureRevise As Double

    Private _fHeatExpansionCoefficient As Double

    Private _fFuDingWeight As Double

    Private _fFuDingZhiChengHeight As Double

    Private _fFuDingBeginHeight As Double

    Private _fNotMeasure1H As Double

    Private _fNotMeasure1L As Double

    Private _fNotMeasure2H As Double

    Private _fNotMeasure2L As Double

    Private _fImpurityRate As Double

    Private _fComputerWithTable As Boolean

    Private _fBallTankRadii As Double

    Private _fZeroLocation As Double

    Private _fEmptyVolume As Double

    Private _fTankFettle As Integer

    Private _fUseLevelHand As Boolean

    Private _fUseProductTemHand As Boolean

    Private _fWaterLevelHand As Boolean

    Private _fUseRefDensityRefHand As Boolean

    Private _fFlowFitfulCoefficient As Double

    Private _fAutoConversion As Boolean

    Private _fDCF As Double

    Private _fVCF As Double

    Private _fCalcByVCF As Boolean

    Private _fAirDensity As Double

    Private _fRemark As String

    Private _fCreator As String

    Private _fCreateTime As Date

    Private _fUpdator As String

    Private _fUpdateTime As Date

    Private _fStamp As System.Data.Linq.Binary

    ''' <summary>
    ''' Sets nothing, so fields keep their type defaults: strings are Nothing, numbers 0 and
    ''' Booleans False. The NOT NULL string columns need real values before an insert is submitted.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Primary key, not marked IsDbGenerated, so an inserted row carries whatever Guid the caller
    ''' assigned. LINQ to SQL keys its identity cache on it and rejects a changed identity member of
    ''' an attached entity when changes are submitted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGID", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fGID() As System.Guid
        Get
            Return Me._fGID
        End Get
        Set(value As System.Guid)
            ' Guid equality compares the whole value. Re-assigning the same Guid raises no events
            ' and leaves the entity unmodified.
            If ((Me._fGID = value)  _
                        = false) Then
                ' The order matters: PropertyChanging must come before the field changes so a
                ' tracker can capture the original value, and PropertyChanged comes after with the
                ' property name. Swapping them would expose the new value as the original.
                Me.SendPropertyChanging
                Me._fGID = value
                Me.SendPropertyChanged("fGID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column is NVarChar(50) NOT NULL, but the setter checks neither length nor Nothing. A
    ''' 51-character name or Nothing is stored here and only refused by the server at submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fTankName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fTankName() As String
        Get
            Return Me._fTankName
        End Get
        Set(value As String)
            ' The shared String.Equals compares ordinally and accepts Nothing on either side. "T1"
            ' to "t1" counts as a change and raises both events, as does Nothing to an empty
            ' string.
            If (String.Equals(Me._fTankName, value) = false) Then
                Me.SendPropertyChanging
                Me._fTankName = value
                Me.SendPropertyChanged("fTankName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Integer columns compare exactly. Setting 3 when the field already holds 3 raises nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fTankIndex", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fTankIndex() As Integer
        Get
            Return Me._fTankIndex
        End Get
        Set(value As Integer)
            If ((Me._fTankIndex = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fTankIndex = value
                Me.SendPropertyChanged("fTankIndex")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No check limits the integer to any set of values; any Integer is stored and sent as is.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fTankType", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fTankType() As Integer
        Get
            Return Me._fTankType
        End Get
        Set(value As Integer)
            If ((Me._fTankType = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fTankType = value
                Me.SendPropertyChanged("fTankType")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fWarehouse", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fWarehouse() As String
        Get
            Return Me._fWarehouse
        End Get
        Set(value As String)
            If (String.Equals(Me._fWarehouse, value) = false) Then
                Me.SendPropertyChanging
                Me._fWarehouse = value
                Me.SendPropertyChanged("fWarehouse")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This column is wider than the other names, NVarChar(150); the limit is again left to the
    ''' server.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGroup", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fGroup() As String
        Get
            Return Me._fGroup
        End Get
        Set(value As String)
            If (String.Equals(Me._fGroup, value) = false) Then
                Me.SendPropertyChanging
                Me._fGroup = value
                Me.SendPropertyChanged("fGroup")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fMaterial", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fMaterial() As String
        Get
            Return Me._fMaterial
        End Get
        Set(value As String)
            If (String.Equals(Me._fMaterial, value) = false) Then
                Me.SendPropertyChanging
                Me._fMaterial = value
                Me.SendPropertyChanged("fMaterial")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SQL Float maps to Double, and the setter compares with the Double = operator.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fHeight", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fHeight() As Double
        Get
            Return Me._fHeight
        End Get
        Set(value As Double)
            ' With = on Double, NaN never equals NaN, so assigning NaN over NaN raises both events
            ' each time. 0.0 and -0.0 compare equal, so switching between them raises none and the
            ' sign change is not tracked.
            If ((Me._fHeight = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fHeight = value
                Me.SendPropertyChanged("fHeight")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The max and min safe heights are independent properties. Nothing here requires
    ''' fMinSafeHeight to be at most fMaxSafeHeight or either to lie within fHeight, so they can be
    ''' set in any order.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fMaxSafeHeight", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fMaxSafeHeight() As Double
        Get
            Return Me._fMaxSafeHeight
        End Get
        Set(value As Double)
            If ((Me._fMaxSafeHeight = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fMaxSafeHeight = value
                Me.SendPropertyChanged("fMaxSafeHeight")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fMinSafeHeight", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fMinSafeHeight() As Double
        Get
            Return Me._fMinSafeHeight
        End Get
        Set(value As Double)
            If ((Me._fMinSafeHeight = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fMinSafeHeight = value
                Me.SendPropertyChanged("fMinSafeHeight")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No value is derived from fHeight here; volume and height are stored and changed separately.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fVolume", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fVolume() As Double
        Get
            Return Me._fVolume
        End Get
        Set(value As Double)
            If ((Me._fVolume = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fVolume = value
                Me.SendPropertyChanged("fVolume")
            End If
        End Set
    End Property

    ''' <summary>
    ''' As with the heights, the max/min volume pair is not cross-checked. A min of 500 with a max
    ''' of 100 is accepted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fMaxSafeVolume", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fMaxSafeVolume() As Double
        Get
            Return Me._fMaxSafeVolume
        End Get
        Set(value As Double)
            If ((Me._fMaxSafeVolume = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fMaxSafeVolume = value
                Me.SendPropertyChanged("fMaxSafeVolume")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fMinSafeVolume", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fMinSafeVolume() As Double
        Get
            Return Me._fMinSafeVolume
        End Get
        Set(value As Double)
            If ((Me._fMinSafeVolume = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fMinSafeVolume = value
                Me.SendPropertyChanged("fMinSafeVolume")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted; the class defines no meaning for the values.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fStatus", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fStatus() As Integer
        Get
            Return Me._fStatus
        End Get
        Set(value As Integer)
            If ((Me._fStatus = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fStatus = value
                Me.SendPropertyChanged("fStatus")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fTankShowName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fTankShowName() As String
        Get
            Return Me._fTankShowName
        End Get
        Set(value As String)
            If (String.Equals(Me._fTankShowName, value) = false) Then
                Me.SendPropertyChanging
                Me._fTankShowName = value
                Me.SendPropertyChanged("fTankShowName")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fProductName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fProductName() As String
        Get
            Return Me._fProductName
        End Get
        Set(value As String)
            If (String.Equals(Me._fProductName, value) = false) Then
                Me.SendPropertyChanging
                Me._fProductName = value
                Me.SendPropertyChanged("fProductName")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fRefTemperature", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fRefTemperature() As Double
        Get
            Return Me._fRefTemperature
        End Get
        Set(value As Double)
            If ((Me._fRefTemperature = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fRefTemperature = value
                Me.SendPropertyChanged("fRefTemperature")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit columns map to Boolean. Toggling False to True raises both events, while re-assigning
    ''' the current value raises none.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fHaveWater", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fHaveWater() As Boolean
        Get
            Return Me._fHaveWater
        End Get
        Set(value As Boolean)
            If ((Me._fHaveWater = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fHaveWater = value
                Me.SendPropertyChanged("fHaveWater")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fWaterAbove", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fWaterAbove() As Boolean
        Get
            Return Me._fWaterAbove
        End Get
        Set(value As Boolean)
            If ((Me._fWaterAbove = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fWaterAbove = value
                Me.SendPropertyChanged("fWaterAbove")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fCalcVapour", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fCalcVapour() As Boolean
        Get
            Return Me._fCalcVapour
        End Get
        Set(value As Boolean)
            If ((Me._fCalcVapour = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fCalcVapour = value
                Me.SendPropertyChanged("fCalcVapour")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fCalTankShell", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fCalTankShell() As Boolean
        Get
            Return Me._fCalTankShell
        End Get
        Set(value As Boolean)
            If ((Me._fCalTankShell = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fCalTankShell = value
                Me.SendPropertyChanged("fCalTankShell")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGuanBiTemperatureRevise", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fGuanBiTemperatureRevise() As Double
        Get
            Return Me._fGuanBiTemperatureRevise
        End Get
        Set(value As Double)
            If ((Me._fGuanBiTemperatureRevise = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fGuanBiTemperatureRevise = value
                Me.SendPropertyChanged("fGuanBiTemperatureRevise")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; no arithmetic in this class uses it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fHeatExpansionCoefficient", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fHeatExpansionCoefficient() As Double
        Get
            Return Me._fHeatExpansionCoefficient
        End Get
        Set(value As Double)
            If ((Me._fHeatExpansionCoefficient = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fHeatExpansionCoefficient = value
                Me.SendPropertyChanged("fHeatExpansionCoefficient")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fFuDingWeight", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fFuDingWeight() As Double
        Get
            Return Me._fFuDingWeight
        End Get
        Set(value As Double)
            If ((Me._fFuDingWeight = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fFuDingWeight = value
                Me.SendPropertyChanged("fFuDingWeight")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fFuDingZhiChengHeight", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fFuDingZhiChengHeight() As Double
        Get
            Return Me._fFuDingZhiChengHeight
        End Get
        Set(value As Double)
            If ((Me._fFuDingZhiChengHeight = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fFuDingZhiChengHeight = value
                Me.SendPropertyChanged("fFuDingZhiChengHeight")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fFuDingBeginHeight", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fFuDingBeginHeight() As Double
        Get
            Return Me._fFuDingBeginHeight
        End Get
        Set(value As Double)
            If ((Me._fFuDingBeginHeight = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fFuDingBeginHeight = value
                Me.SendPropertyChanged("fFuDingBeginHeight")
            End If
        End Set
    End Property

    ''' <summary>
    ''' fNotMeasure1H/1L and fNotMeasure2H/2L are four independent Float properties. No check
    ''' relates a value to its partner, so an H below its L is accepted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fNotMeasure1H", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fNotMeasure1H() As Double
        Get
            Return Me._fNotMeasure1H
        End Get
        Set(value As Double)
            If ((Me._fNotMeasure1H = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fNotMeasure1H = value
                Me.SendPropertyChanged("fNotMeasure1H")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fNotMeasure1L", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fNotMeasure1L() As Double
        Get
            Return Me._fNotMeasure1L
        End Get
        Set(value As Double)
            If ((Me._fNotMeasure1L = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fNotMeasure1L = value
                Me.SendPropertyChanged("fNotMeasure1L")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fNotMeasure2H", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fNotMeasure2H() As Double
        Get
            Return Me._fNotMeasure2H
        End Get
        Set(value As Double)
            If ((Me._fNotMeasure2H = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fNotMeasure2H = value
                Me.SendPropertyChanged("fNotMeasure2H")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fNotMeasure2L", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fNotMeasure2L() As Double
        Get
            Return Me._fNotMeasure2L
        End Get
        Set(value As Double)
            If ((Me._fNotMeasure2L = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fNotMeasure2L = value
                Me.SendPropertyChanged("fNotMeasure2L")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No range check applies, so values such as 1.5 or -0.2 are stored unchanged.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fImpurityRate", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fImpurityRate() As Double
        Get
            Return Me._fImpurityRate
        End Get
        Set(value As Double)
            If ((Me._fImpurityRate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fImpurityRate = value
                Me.SendPropertyChanged("fImpurityRate")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fComputerWithTable", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fComputerWithTable() As Boolean
        Get
            Return Me._fComputerWithTable
        End Get
        Set(value As Boolean)
            If ((Me._fComputerWithTable = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fComputerWithTable = value
                Me.SendPropertyChanged("fComputerWithTable")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fBallTankRadii", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fBallTankRadii() As Double
        Get
            Return Me._fBallTankRadii
        End Get
        Set(value As Double)
            If ((Me._fBallTankRadii = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fBallTankRadii = value
                Me.SendPropertyChanged("fBallTankRadii")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fZeroLocation", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fZeroLocation() As Double
        Get
            Return Me._fZeroLocation
        End Get
        Set(value As Double)
            If ((Me._fZeroLocation = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fZeroLocation = value
                Me.SendPropertyChanged("fZeroLocation")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fEmptyVolume", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fEmptyVolume() As Double
        Get
            Return Me._fEmptyVolume
        End Get
        Set(value As Double)
            If ((Me._fEmptyVolume = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fEmptyVolume = value
                Me.SendPropertyChanged("fEmptyVolume")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted; this class gives the values no meaning.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fTankFettle", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fTankFettle() As Integer
        Get
            Return Me._fTankFettle
        End Get
        Set(value As Integer)
            If ((Me._fTankFettle = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fTankFettle = value
                Me.SendPropertyChanged("fTankFettle")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fUseLevelHand", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fUseLevelHand() As Boolean
        Get
            Return Me._fUseLevelHand
        End Get
        Set(value As Boolean)
            If ((Me._fUseLevelHand = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fUseLevelHand = value
                Me.SendPropertyChanged("fUseLevelHand")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fUseProductTemHand", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fUseProductTemHand() As Boolean
        Get
            Return Me._fUseProductTemHand
        End Get
        Set(value As Boolean)
            If ((Me._fUseProductTemHand = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fUseProductTemHand = value
                Me.SendPropertyChanged("fUseProductTemHand")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fWaterLevelHand", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fWaterLevelHand() As Boolean
        Get
            Return Me._fWaterLevelHand
        End Get
        Set(value As Boolean)
            If ((Me._fWaterLevelHand = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fWaterLevelHand = value
                Me.SendPropertyChanged("fWaterLevelHand")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fUseRefDensityRefHand", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fUseRefDensityRefHand() As Boolean
        Get
            Return Me._fUseRefDensityRefHand
        End Get
        Set(value As Boolean)
            If ((Me._fUseRefDensityRefHand = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fUseRefDensityRefHand = value
                Me.SendPropertyChanged("fUseRefDensityRefHand")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fFlowFitfulCoefficient", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fFlowFitfulCoefficient() As Double
        Get
            Return Me._fFlowFitfulCoefficient
        End Get
        Set(value As Double)
            If ((Me._fFlowFitfulCoefficient = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fFlowFitfulCoefficient = value
                Me.SendPropertyChanged("fFlowFitfulCoefficient")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fAutoConversion", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fAutoConversion() As Boolean
        Get
            Return Me._fAutoConversion
        End Get
        Set(value As Boolean)
            If ((Me._fAutoConversion = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fAutoConversion = value
                Me.SendPropertyChanged("fAutoConversion")
            End If
        End Set
    End Property

    ''' <summary>
    ''' fDCF, fVCF and fCalcByVCF are separate columns. Setting one never changes another here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fDCF", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fDCF() As Double
        Get
            Return Me._fDCF
        End Get
        Set(value As Double)
            If ((Me._fDCF = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fDCF = value
                Me.SendPropertyChanged("fDCF")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fVCF", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fVCF() As Double
        Get
            Return Me._fVCF
        End Get
        Set(value As Double)
            If ((Me._fVCF = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fVCF = value
                Me.SendPropertyChanged("fVCF")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fCalcByVCF", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fCalcByVCF() As Boolean
        Get
            Return Me._fCalcByVCF
        End Get
        Set(value As Boolean)
            If ((Me._fCalcByVCF = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fCalcByVCF = value
                Me.SendPropertyChanged("fCalcByVCF")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fAirDensity", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fAirDensity() As Double
        Get
            Return Me._fAirDensity
        End Get
        Set(value As Double)
            If ((Me._fAirDensity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fAirDensity = value
                Me.SendPropertyChanged("fAirDensity")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The widest text column, NVarChar(250) NOT NULL; length and Nothing are not checked in the
    ''' setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fRemark", DbType:="NVarChar(250) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fRemark() As String
        Get
            Return Me._fRemark
        End Get
        Set(value As String)
            If (String.Equals(Me._fRemark, value) = false) Then
                Me.SendPropertyChanging
                Me._fRemark = value
                Me.SendPropertyChanged("fRemark")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class fills in creator, updater or their times. Whoever creates or saves the
    ''' entity must assign them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fCreator", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fCreator() As String
        Get
            Return Me._fCreator
        End Get
        Set(value As String)
            If (String.Equals(Me._fCreator, value) = false) Then
                Me.SendPropertyChanging
                Me._fCreator = value
                Me.SendPropertyChanged("fCreator")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fCreateTime", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fCreateTime() As Date
        Get
            Return Me._fCreateTime
        End Get
        Set(value As Date)
            ' Date = compares ticks only, so a value with the same ticks but a different Kind
            ' counts as equal and raises no events.
            If ((Me._fCreateTime = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fCreateTime = value
                Me.SendPropertyChanged("fCreateTime")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fUpdator", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fUpdator() As String
        Get
            Return Me._fUpdator
        End Get
        Set(value As String)
            If (String.Equals(Me._fUpdator, value) = false) Then
                Me.SendPropertyChanging
                Me._fUpdator = value
                Me.SendPropertyChanged("fUpdator")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fUpdateTime", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property fUpdateTime() As Date
        Get
            Return Me._fUpdateTime
        End Get
        Set(value As Date)
            If ((Me._fUpdateTime = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fUpdateTime = value
                Me.SendPropertyChanged("fUpdateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Row-version column: the server generates its value and LINQ to SQL reads it back after
    ''' insert and update. Its stored value goes into the update's WHERE clause, so a row changed by
    ''' someone else since loading makes SubmitChanges raise a ChangeConflictException. The column
    ''' is not NOT NULL, and the field is Nothing until the row has been saved or loaded.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fStamp", DbType:="Binary(8)", IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property fStamp() As System.Data.Linq.Binary
        Get
            Return Me._fStamp
        End Get
        Set(value As System.Data.Linq.Binary)
            ' Object.Equals treats two Nothing values as equal and Nothing against a value as
            ' unequal. Otherwise it defers to Binary.Equals, which compares the bytes.
            If (Object.Equals(Me._fStamp, value) = false) Then
                Me.SendPropertyChanging
                Me._fStamp = value
                Me.SendPropertyChanged("fStamp")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Visual Basic backs this event with the hidden field PropertyChangingEvent, which
    ''' SendPropertyChanging tests.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every setter routes through here, so an override in a derived class sees each pending
    ''' change, though without the property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' With no subscriber the raise is skipped. Once the entity is attached, the LINQ to SQL
        ' tracker can be one of the subscribers.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' All setters pass their own property name, such as "fHeight", so listeners can tell which
    ''' property changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        ' The check avoids allocating a PropertyChangedEventArgs when nobody listens.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

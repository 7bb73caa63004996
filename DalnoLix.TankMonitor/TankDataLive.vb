' Holds one tank's live reading as a database row. The numeric values come from TankDataValue, and
' this class pairs many of them with a TankDataStatus object kept in a public field. Each such
' object is persisted through a text property that serializes it to JSON on read and rebuilds it
' on write. Many also have a date property that reads and writes the object's value time. Both
' kinds of property fall back to a backing field whenever no object is attached. copyTo and
' getData work by reflection over public properties, so the state held in the status fields
' travels only through those text and time properties.
Imports System.ComponentModel
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.HostSide

''' <summary>
''' The live data of one tank (table TM_Tank_Data): the values of TankDataValue, and for each value
''' a status manager (fXStatusX, named by the ATStatusXValue attributes) whose state is stored as
''' text (fXStatus) and whose time is the value's time (fXTime). TankHistoryData stores the same
''' fields in its own table.
''' </summary>
<Serializable>
<DBTable("TM_Tank_Data")>
Partial Public Class TankData
    Inherits TankDataValue
    Implements ITankDataInfoHostView
    Implements IComparable(Of TankData)

    ''' <summary>
    ''' The farm sorts its data in the order of the tanks (fTankIndex of the configuration).
    ''' </summary>
    Public Function CompareTo(other As TankData) As Integer Implements IComparable(Of TankData).CompareTo
        ' Orders by mTankIndex alone, ascending: a tank with index 3 compared with one of index 7
        ' gives a negative result and sorts first. Two rows with the same index compare as 0, and
        ' List.Sort does not keep their earlier order, so their places after a sort are not fixed.
        ' mTankIndex is memory-only, so it has to be filled before sorting, or every row compares
        ' equal at 0.
        Return mTankIndex.CompareTo(other.mTankIndex)
    End Function

#Region " Status managers "
    ''' <summary>
    ''' The status objects are public fields, not properties, so the reflection in copyTo and
    ''' getData never sees them. They reach another row only through the matching text and time
    ''' properties below. Each one stays Nothing after New() and is set either by New(True) or by
    ''' assigning a non-empty text, so code that reads one of these fields directly must allow for
    ''' Nothing.
    ''' </summary>
    <Browsable(False)> Public fAvaiableProductStatusX As TankDataStatus
    <Browsable(False)> Public fAvaiableRoomStatusX As TankDataStatus
    <Browsable(False)> Public fCEStatusX As TankDataStatus
    <Browsable(False)> Public fCTShStatusX As TankDataStatus
    <Browsable(False)> Public fDCFStatusX As TankDataStatus
    <Browsable(False)> Public fDobberStatusX As TankDataStatus
    <Browsable(False)> Public fFloatTrayMassStatusX As TankDataStatus
    <Browsable(False)> Public fFloatTrayVolumeStatusX As TankDataStatus
    <Browsable(False)> Public fGOVStatusX As TankDataStatus
    <Browsable(False)> Public fGSVStatusX As TankDataStatus
    <Browsable(False)> Public fGTOVStatusX As TankDataStatus
    <Browsable(False)> Public fGaugeStatusX As TankDataStatus
    ''' <summary>
    ''' fHIMSDensityX, like fServoDensityX and fTrefShellX, drops the word Status from its name. Its
    ''' stored text is fHIMSDensityStatus and its time is fHIMSDensityTime.
    ''' </summary>
    <Browsable(False)> Public fHIMSDensityX As TankDataStatus
    <Browsable(False)> Public fHYCorrectionVolStatusX As TankDataStatus
    <Browsable(False)> Public fLevelFlowStatusX As TankDataStatus
    <Browsable(False)> Public fLevelStatusX As TankDataStatus
    <Browsable(False)> Public fMYStatusX As TankDataStatus
    <Browsable(False)> Public fMassCorrectionStatusX As TankDataStatus
    <Browsable(False)> Public fMeasureDensityStatusX As TankDataStatus
    <Browsable(False)> Public fMoistrueStatusX As TankDataStatus
    <Browsable(False)> Public fNSVStatusX As TankDataStatus
    <Browsable(False)> Public fObsDensityStatusX As TankDataStatus
    <Browsable(False)> Public fObsTemperatureStatusX As TankDataStatus
    <Browsable(False)> Public fP1StatusX As TankDataStatus
    <Browsable(False)> Public fP2StatusX As TankDataStatus
    ''' <summary>
    ''' No status text property here reads or writes fP3StatusX; only fP3Time is tied to it. Its
    ''' value time can therefore be stored and copied, but the rest of its state is not carried by
    ''' the text columns or by copyTo.
    ''' </summary>
    <Browsable(False)> Public fP3StatusX As TankDataStatus
    <Browsable(False)> Public fP7StatusX As TankDataStatus
    <Browsable(False)> Public fRefDensityStatusX As TankDataStatus
    ''' <summary>
    ''' Only fServoDensityX, on the next line, is tied to a text and a time property here.
    ''' fServoDensityStatusX is set only by New(True).
    ''' </summary>
    <Browsable(False)> Public fServoDensityStatusX As TankDataStatus
    <Browsable(False)> Public fServoDensityX As TankDataStatus
    <Browsable(False)> Public fTCStatusX As TankDataStatus
    <Browsable(False)> Public fTGSVStatusX As TankDataStatus
    <Browsable(False)> Public fTOVStatusX As TankDataStatus
    <Browsable(False)> Public fTambientTempStatusX As TankDataStatus
    <Browsable(False)> Public fTemperatureStatusX As TankDataStatus
    <Browsable(False)> Public fTimeToFillEmptyStatusX As TankDataStatus
    <Browsable(False)> Public fTotalWeightStatusX As TankDataStatus
    ''' <summary>
    ''' fTrefShellX stores through fTrefShellStatus and fTrefShellTime. fTrefStatusX, further down,
    ''' belongs to fTrefStatus and has no time property here.
    ''' </summary>
    <Browsable(False)> Public fTrefShellX As TankDataStatus
    <Browsable(False)> Public fTrefStatusX As TankDataStatus
    <Browsable(False)> Public fVCFStatusX As TankDataStatus
    <Browsable(False)> Public fVapourMassInAirStatusX As TankDataStatus
    <Browsable(False)> Public fVapourMassStatusX As TankDataStatus
    <Browsable(False)> Public fVapourPresStatusX As TankDataStatus
    <Browsable(False)> Public fVapourTempStatusX As TankDataStatus
    <Browsable(False)> Public fVapourToLiquidVolumnStatusX As TankDataStatus
    <Browsable(False)> Public fVolumeFlowStatusX As TankDataStatus
    ''' <summary>
    ''' fWaterLevelStatusX keeps its JSON in fWaterStatus, not in a property named after it, and its
    ''' time in fWaterLevelTime. A search for a property called fWaterLevelStatus finds nothing.
    ''' </summary>
    <Browsable(False)> Public fWaterLevelStatusX As TankDataStatus
    <Browsable(False)> Public fWaterVolumeStatusX As TankDataStatus
    <Browsable(False)> Public fWeightFlowStatusX As TankDataStatus
    <Browsable(False)> Public fWeightInAirStatusX As TankDataStatus
#End Region

    ''' <summary>
    ''' Leaves every status object Nothing and fSaveTime at its default. Until a non-empty text
    ''' attaches an object, each text getter returns the text last assigned and each time getter
    ''' returns its backing date. A loader therefore gets the stored state back just by assigning
    ''' the columns.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' pCreateStatus gives every value a status manager in the stateless state (a new live row);
    ''' without it the managers come from the stored status text.
    ''' </summary>
    Public Sub New(ByVal pCreateStatus As Boolean)
        MyBase.New()
        ' With False nothing beyond New() happens, so New(False) and New() give the same row.
        If pCreateStatus Then
            ' A new live row is saved now (fSaveTime is a datetime column of TM_Tank_Data).
            _fSaveTime = Date.Now
            ' Each status object is a new instance with the common status and the value's name as
            ' its last argument, so no two rows share one. Once these exist, the text getters
            ' return the objects' JSON rather than any text assigned before.
            fAvaiableProductStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "AvaiableProduct")
            fAvaiableRoomStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "AvaiableRoom")
            fCEStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "CE")
            fCTShStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "CTSh")
            fDCFStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "DCF")
            fDobberStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "Dobber")
            fFloatTrayMassStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "FloatTrayMass")
            fFloatTrayVolumeStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "FloatTrayVolume")
            fGOVStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "GOV")
            fGSVStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "GSV")
            fGTOVStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "GTOV")
            fGaugeStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "Gauge")
            fHIMSDensityX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "HIMSDensity")
            fHYCorrectionVolStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "HYCorrectionVol")
            fLevelFlowStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "LevelFlow")
            fLevelStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "Level")
            fMYStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "MY")
            fMassCorrectionStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "MassCorrection")
            fMeasureDensityStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "MeasureDensity")
            fMoistrueStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "Moistrue")
            fNSVStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "NSV")
            fObsDensityStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "ObsDensity")
            fObsTemperatureStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "ObsTemperature")
            fP1StatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "P1")
            fP2StatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "P2")
            fP3StatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "P3")
            fP7StatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "P7")
            fRefDensityStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "RefDensity")
            fServoDensityStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "ServoDensity")
            ' Gets the same name as fServoDensityStatusX on the line above, yet it is a separate
            ' object. A status change on one does not show in the other, and only this one is
            ' linked to fServoDensityStatus and fServoMeasureTime.
            fServoDensityX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "ServoDensity")
            fTCStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "TC")
            fTGSVStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "TGSV")
            fTOVStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "TOV")
            fTambientTempStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "TambientTemp")
            fTemperatureStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "Temperature")
            fTimeToFillEmptyStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "TimeToFillEmpty")
            fTotalWeightStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "TotalWeight")
            fTrefShellX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "TrefShell")
            fTrefStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "Tref")
            fVCFStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "VCF")
            fVapourMassInAirStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "VapourMassInAir")
            fVapourMassStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "VapourMass")
            fVapourPresStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "VapourPres")
            fVapourTempStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "VapourTemp")
            fVapourToLiquidVolumnStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "VapourToLiquidVolumn")
            fVolumeFlowStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "VolumeFlow")
            fWaterLevelStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "WaterLevel")
            fWaterVolumeStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "WaterVolume")
            fWeightFlowStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "WeightFlow")
            fWeightInAirStatusX = New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", 0, "WeightInAir")
        End If
    End Sub

    ''' <summary>
    ''' TM_Tank_Data holds one row a tank (its key is fTankGID alone), so the save time is a field
    ''' and no part of the key, as it is for the day collection: an override carries only the DB
    ''' attributes given here.
    ''' </summary>
    <DBField()>
    Public Overrides Property fSaveTime As Date
        Get
            ' Returns the backing field with no status object involved; unlike the value times,
            ' fSaveTime is not tied to any TankDataStatus.
            Return _fSaveTime
        End Get
        Set(value As Date)
            ' Raises the changing notice while the old value is still in place and the changed
            ' notice after the store, under the exact name fSaveTime. A listener keyed to that
            ' name misses the change if the text and the property name drift apart. The
            ' constructor writes _fSaveTime directly, so a new row raises neither notice.
            sendPropertyChanging()
            _fSaveTime = value
            sendPropertyChanged("fSaveTime")
        End Set
    End Property

#Region " Stored status text and times "
    ''' <summary>
    ''' Keeps the text last assigned, even after a status object was built from it. It is returned
    ''' only while fMassCorrectionStatusX is Nothing, so it can lag behind the object once the
    ''' object changes.
    ''' </summary>
    Protected _fMassCorrectionStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fMassCorrectionStatus As String
        Get
            ' Serializes the object on every read, so the stored text follows the object's current
            ' state. A change made to fMassCorrectionStatusX in memory is saved at the next write
            ' of the row, without anyone assigning this property; the text properties below all
            ' work the same way.
            If fMassCorrectionStatusX IsNot Nothing Then Return fMassCorrectionStatusX.toJsonString
            Return _fMassCorrectionStatus
        End Get
        Set(ByVal value As String)
            ' The raw text is kept first, and only a non-empty text replaces the object. Assigning
            ' "" or Nothing leaves the old object in place, so the getter still returns that
            ' object's JSON rather than the empty value; on a New(True) row, the common-status
            ' JSON comes back. A non-empty text sets the field to what TankDataStatus.deserialize
            ' returns, so code still holding the earlier object keeps that earlier object.
            _fMassCorrectionStatus = value
            If Not String.IsNullOrEmpty(value) Then fMassCorrectionStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fCTShStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fCTShStatus As String
        Get
            If fCTShStatusX IsNot Nothing Then Return fCTShStatusX.toJsonString
            Return _fCTShStatus
        End Get
        Set(ByVal value As String)
            _fCTShStatus = value
            If Not String.IsNullOrEmpty(value) Then fCTShStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fVCFStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fVCFStatus As String
        Get
            If fVCFStatusX IsNot Nothing Then Return fVCFStatusX.toJsonString
            Return _fVCFStatus
        End Get
        Set(ByVal value As String)
            _fVCFStatus = value
            If Not String.IsNullOrEmpty(value) Then fVCFStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fDCFStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fDCFStatus As String
        Get
            If fDCFStatusX IsNot Nothing Then Return fDCFStatusX.toJsonString
            Return _fDCFStatus
        End Get
        Set(ByVal value As String)
            _fDCFStatus = value
            If Not String.IsNullOrEmpty(value) Then fDCFStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fFloatTrayVolumeStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fFloatTrayVolumeStatus As String
        Get
            If fFloatTrayVolumeStatusX IsNot Nothing Then Return fFloatTrayVolumeStatusX.toJsonString
            Return _fFloatTrayVolumeStatus
        End Get
        Set(ByVal value As String)
            _fFloatTrayVolumeStatus = value
            If Not String.IsNullOrEmpty(value) Then fFloatTrayVolumeStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fFloatTrayMassStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fFloatTrayMassStatus As String
        Get
            If fFloatTrayMassStatusX IsNot Nothing Then Return fFloatTrayMassStatusX.toJsonString
            Return _fFloatTrayMassStatus
        End Get
        Set(ByVal value As String)
            _fFloatTrayMassStatus = value
            If Not String.IsNullOrEmpty(value) Then fFloatTrayMassStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fGaugeStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fGaugeStatus As String
        Get
            If fGaugeStatusX IsNot Nothing Then Return fGaugeStatusX.toJsonString
            Return _fGaugeStatus
        End Get
        Set(ByVal value As String)
            _fGaugeStatus = value
            If Not String.IsNullOrEmpty(value) Then fGaugeStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fLevelStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fLevelStatus As String
        Get
            ' fLevelStatusX is also what getLevelStatus reports on, so assigning a stored level
            ' text here changes the status the host view sees.
            If fLevelStatusX IsNot Nothing Then Return fLevelStatusX.toJsonString
            Return _fLevelStatus
        End Get
        Set(ByVal value As String)
            _fLevelStatus = value
            If Not String.IsNullOrEmpty(value) Then fLevelStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fWaterStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fWaterStatus As String
        Get
            ' Reads fWaterLevelStatusX although the property is named fWaterStatus.
            ' fWaterLevelTime further down writes into the same object.
            If fWaterLevelStatusX IsNot Nothing Then Return fWaterLevelStatusX.toJsonString
            Return _fWaterStatus
        End Get
        Set(ByVal value As String)
            _fWaterStatus = value
            ' A non-empty water text replaces fWaterLevelStatusX itself, so a time written earlier
            ' through fWaterLevelTime into the old object is replaced by whatever time the new
            ' JSON carries.
            If Not String.IsNullOrEmpty(value) Then fWaterLevelStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fMoistrueStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fMoistrueStatus As String
        Get
            If fMoistrueStatusX IsNot Nothing Then Return fMoistrueStatusX.toJsonString
            Return _fMoistrueStatus
        End Get
        Set(ByVal value As String)
            _fMoistrueStatus = value
            If Not String.IsNullOrEmpty(value) Then fMoistrueStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fWaterVolumeStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fWaterVolumeStatus As String
        Get
            If fWaterVolumeStatusX IsNot Nothing Then Return fWaterVolumeStatusX.toJsonString
            Return _fWaterVolumeStatus
        End Get
        Set(ByVal value As String)
            _fWaterVolumeStatus = value
            If Not String.IsNullOrEmpty(value) Then fWaterVolumeStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTemperatureStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTemperatureStatus As String
        Get
            If fTemperatureStatusX IsNot Nothing Then Return fTemperatureStatusX.toJsonString
            Return _fTemperatureStatus
        End Get
        Set(ByVal value As String)
            _fTemperatureStatus = value
            If Not String.IsNullOrEmpty(value) Then fTemperatureStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fVapourTempStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fVapourTempStatus As String
        Get
            If fVapourTempStatusX IsNot Nothing Then Return fVapourTempStatusX.toJsonString
            Return _fVapourTempStatus
        End Get
        Set(ByVal value As String)
            _fVapourTempStatus = value
            If Not String.IsNullOrEmpty(value) Then fVapourTempStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fVapourMassInAirStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fVapourMassInAirStatus As String
        Get
            If fVapourMassInAirStatusX IsNot Nothing Then Return fVapourMassInAirStatusX.toJsonString
            Return _fVapourMassInAirStatus
        End Get
        Set(ByVal value As String)
            _fVapourMassInAirStatus = value
            If Not String.IsNullOrEmpty(value) Then fVapourMassInAirStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fVapourMassStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fVapourMassStatus As String
        Get
            If fVapourMassStatusX IsNot Nothing Then Return fVapourMassStatusX.toJsonString
            Return _fVapourMassStatus
        End Get
        Set(ByVal value As String)
            _fVapourMassStatus = value
            If Not String.IsNullOrEmpty(value) Then fVapourMassStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fMeasureDensityStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fMeasureDensityStatus As String
        Get
            If fMeasureDensityStatusX IsNot Nothing Then Return fMeasureDensityStatusX.toJsonString
            Return _fMeasureDensityStatus
        End Get
        Set(ByVal value As String)
            _fMeasureDensityStatus = value
            If Not String.IsNullOrEmpty(value) Then fMeasureDensityStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fObsDensityStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fObsDensityStatus As String
        Get
            If fObsDensityStatusX IsNot Nothing Then Return fObsDensityStatusX.toJsonString
            Return _fObsDensityStatus
        End Get
        Set(ByVal value As String)
            _fObsDensityStatus = value
            If Not String.IsNullOrEmpty(value) Then fObsDensityStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fRefDensityStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fRefDensityStatus As String
        Get
            If fRefDensityStatusX IsNot Nothing Then Return fRefDensityStatusX.toJsonString
            Return _fRefDensityStatus
        End Get
        Set(ByVal value As String)
            _fRefDensityStatus = value
            If Not String.IsNullOrEmpty(value) Then fRefDensityStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTOVStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTOVStatus As String
        Get
            If fTOVStatusX IsNot Nothing Then Return fTOVStatusX.toJsonString
            Return _fTOVStatus
        End Get
        Set(ByVal value As String)
            _fTOVStatus = value
            If Not String.IsNullOrEmpty(value) Then fTOVStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fGOVStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fGOVStatus As String
        Get
            If fGOVStatusX IsNot Nothing Then Return fGOVStatusX.toJsonString
            Return _fGOVStatus
        End Get
        Set(ByVal value As String)
            _fGOVStatus = value
            If Not String.IsNullOrEmpty(value) Then fGOVStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fGTOVStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fGTOVStatus As String
        Get
            If fGTOVStatusX IsNot Nothing Then Return fGTOVStatusX.toJsonString
            Return _fGTOVStatus
        End Get
        Set(ByVal value As String)
            _fGTOVStatus = value
            If Not String.IsNullOrEmpty(value) Then fGTOVStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fGSVStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fGSVStatus As String
        Get
            If fGSVStatusX IsNot Nothing Then Return fGSVStatusX.toJsonString
            Return _fGSVStatus
        End Get
        Set(ByVal value As String)
            _fGSVStatus = value
            If Not String.IsNullOrEmpty(value) Then fGSVStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fNSVStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fNSVStatus As String
        Get
            If fNSVStatusX IsNot Nothing Then Return fNSVStatusX.toJsonString
            Return _fNSVStatus
        End Get
        Set(ByVal value As String)
            _fNSVStatus = value
            If Not String.IsNullOrEmpty(value) Then fNSVStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTGSVStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTGSVStatus As String
        Get
            If fTGSVStatusX IsNot Nothing Then Return fTGSVStatusX.toJsonString
            Return _fTGSVStatus
        End Get
        Set(ByVal value As String)
            _fTGSVStatus = value
            If Not String.IsNullOrEmpty(value) Then fTGSVStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fWeightInAirStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fWeightInAirStatus As String
        Get
            If fWeightInAirStatusX IsNot Nothing Then Return fWeightInAirStatusX.toJsonString
            Return _fWeightInAirStatus
        End Get
        Set(ByVal value As String)
            _fWeightInAirStatus = value
            If Not String.IsNullOrEmpty(value) Then fWeightInAirStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTotalWeightStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTotalWeightStatus As String
        Get
            If fTotalWeightStatusX IsNot Nothing Then Return fTotalWeightStatusX.toJsonString
            Return _fTotalWeightStatus
        End Get
        Set(ByVal value As String)
            _fTotalWeightStatus = value
            If Not String.IsNullOrEmpty(value) Then fTotalWeightStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fP1Status As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fP1Status As String
        Get
            If fP1StatusX IsNot Nothing Then Return fP1StatusX.toJsonString
            Return _fP1Status
        End Get
        Set(ByVal value As String)
            _fP1Status = value
            If Not String.IsNullOrEmpty(value) Then fP1StatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fP2Status As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fP2Status As String
        Get
            If fP2StatusX IsNot Nothing Then Return fP2StatusX.toJsonString
            Return _fP2Status
        End Get
        Set(ByVal value As String)
            _fP2Status = value
            If Not String.IsNullOrEmpty(value) Then fP2StatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fVapourPresStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fVapourPresStatus As String
        Get
            ' The interface's mP3 is served by fVapourPres, and it is this text, through
            ' fVapourPresStatusX, that carries the status of that value rather than fP3StatusX.
            If fVapourPresStatusX IsNot Nothing Then Return fVapourPresStatusX.toJsonString
            Return _fVapourPresStatus
        End Get
        Set(ByVal value As String)
            _fVapourPresStatus = value
            If Not String.IsNullOrEmpty(value) Then fVapourPresStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fVapourToLiquidVolumnStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fVapourToLiquidVolumnStatus As String
        Get
            If fVapourToLiquidVolumnStatusX IsNot Nothing Then Return fVapourToLiquidVolumnStatusX.toJsonString
            Return _fVapourToLiquidVolumnStatus
        End Get
        Set(ByVal value As String)
            _fVapourToLiquidVolumnStatus = value
            If Not String.IsNullOrEmpty(value) Then fVapourToLiquidVolumnStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fHYCorrectionVolStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fHYCorrectionVolStatus As String
        Get
            If fHYCorrectionVolStatusX IsNot Nothing Then Return fHYCorrectionVolStatusX.toJsonString
            Return _fHYCorrectionVolStatus
        End Get
        Set(ByVal value As String)
            _fHYCorrectionVolStatus = value
            If Not String.IsNullOrEmpty(value) Then fHYCorrectionVolStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fAvaiableProductStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fAvaiableProductStatus As String
        Get
            If fAvaiableProductStatusX IsNot Nothing Then Return fAvaiableProductStatusX.toJsonString
            Return _fAvaiableProductStatus
        End Get
        Set(ByVal value As String)
            _fAvaiableProductStatus = value
            If Not String.IsNullOrEmpty(value) Then fAvaiableProductStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fAvaiableRoomStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fAvaiableRoomStatus As String
        Get
            If fAvaiableRoomStatusX IsNot Nothing Then Return fAvaiableRoomStatusX.toJsonString
            Return _fAvaiableRoomStatus
        End Get
        Set(ByVal value As String)
            _fAvaiableRoomStatus = value
            If Not String.IsNullOrEmpty(value) Then fAvaiableRoomStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTambientTempStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTambientTempStatus As String
        Get
            If fTambientTempStatusX IsNot Nothing Then Return fTambientTempStatusX.toJsonString
            Return _fTambientTempStatus
        End Get
        Set(ByVal value As String)
            _fTambientTempStatus = value
            If Not String.IsNullOrEmpty(value) Then fTambientTempStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fVolumeFlowStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fVolumeFlowStatus As String
        Get
            If fVolumeFlowStatusX IsNot Nothing Then Return fVolumeFlowStatusX.toJsonString
            Return _fVolumeFlowStatus
        End Get
        Set(ByVal value As String)
            _fVolumeFlowStatus = value
            If Not String.IsNullOrEmpty(value) Then fVolumeFlowStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fLevelFlowStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fLevelFlowStatus As String
        Get
            If fLevelFlowStatusX IsNot Nothing Then Return fLevelFlowStatusX.toJsonString
            Return _fLevelFlowStatus
        End Get
        Set(ByVal value As String)
            _fLevelFlowStatus = value
            If Not String.IsNullOrEmpty(value) Then fLevelFlowStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fWeightFlowStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fWeightFlowStatus As String
        Get
            If fWeightFlowStatusX IsNot Nothing Then Return fWeightFlowStatusX.toJsonString
            Return _fWeightFlowStatus
        End Get
        Set(ByVal value As String)
            _fWeightFlowStatus = value
            If Not String.IsNullOrEmpty(value) Then fWeightFlowStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fDobberStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fDobberStatus As String
        Get
            If fDobberStatusX IsNot Nothing Then Return fDobberStatusX.toJsonString
            Return _fDobberStatus
        End Get
        Set(ByVal value As String)
            _fDobberStatus = value
            If Not String.IsNullOrEmpty(value) Then fDobberStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fObsTemperatureStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fObsTemperatureStatus As String
        Get
            If fObsTemperatureStatusX IsNot Nothing Then Return fObsTemperatureStatusX.toJsonString
            Return _fObsTemperatureStatus
        End Get
        Set(ByVal value As String)
            _fObsTemperatureStatus = value
            If Not String.IsNullOrEmpty(value) Then fObsTemperatureStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTrefShellStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTrefShellStatus As String
        Get
            ' fTrefShellStatus reads and writes fTrefShellX, the field whose name lacks the word
            ' Status.
            If fTrefShellX IsNot Nothing Then Return fTrefShellX.toJsonString
            Return _fTrefShellStatus
        End Get
        Set(ByVal value As String)
            _fTrefShellStatus = value
            If Not String.IsNullOrEmpty(value) Then fTrefShellX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fHIMSDensityStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fHIMSDensityStatus As String
        Get
            ' fHIMSDensityStatus stores fHIMSDensityX; the same object supplies fHIMSDensityTime.
            If fHIMSDensityX IsNot Nothing Then Return fHIMSDensityX.toJsonString
            Return _fHIMSDensityStatus
        End Get
        Set(ByVal value As String)
            _fHIMSDensityStatus = value
            If Not String.IsNullOrEmpty(value) Then fHIMSDensityX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fServoDensityStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fServoDensityStatus As String
        Get
            ' fServoDensityStatus reads fServoDensityX, not fServoDensityStatusX; the latter's
            ' state is not turned into text anywhere here.
            If fServoDensityX IsNot Nothing Then Return fServoDensityX.toJsonString
            Return _fServoDensityStatus
        End Get
        Set(ByVal value As String)
            _fServoDensityStatus = value
            If Not String.IsNullOrEmpty(value) Then fServoDensityX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTCStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTCStatus As String
        Get
            If fTCStatusX IsNot Nothing Then Return fTCStatusX.toJsonString
            Return _fTCStatus
        End Get
        Set(ByVal value As String)
            _fTCStatus = value
            If Not String.IsNullOrEmpty(value) Then fTCStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTimeToFillEmptyStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTimeToFillEmptyStatus As String
        Get
            If fTimeToFillEmptyStatusX IsNot Nothing Then Return fTimeToFillEmptyStatusX.toJsonString
            Return _fTimeToFillEmptyStatus
        End Get
        Set(ByVal value As String)
            _fTimeToFillEmptyStatus = value
            If Not String.IsNullOrEmpty(value) Then fTimeToFillEmptyStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fTrefStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fTrefStatus As String
        Get
            If fTrefStatusX IsNot Nothing Then Return fTrefStatusX.toJsonString
            Return _fTrefStatus
        End Get
        Set(ByVal value As String)
            _fTrefStatus = value
            If Not String.IsNullOrEmpty(value) Then fTrefStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fP7Status As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fP7Status As String
        Get
            If fP7StatusX IsNot Nothing Then Return fP7StatusX.toJsonString
            Return _fP7Status
        End Get
        Set(ByVal value As String)
            _fP7Status = value
            If Not String.IsNullOrEmpty(value) Then fP7StatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fCEStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fCEStatus As String
        Get
            If fCEStatusX IsNot Nothing Then Return fCEStatusX.toJsonString
            Return _fCEStatus
        End Get
        Set(ByVal value As String)
            _fCEStatus = value
            If Not String.IsNullOrEmpty(value) Then fCEStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    Protected _fMYStatus As String

    <Browsable(False), DBField(500)>
    Public Overridable Property fMYStatus As String
        Get
            If fMYStatusX IsNot Nothing Then Return fMYStatusX.toJsonString
            Return _fMYStatus
        End Get
        Set(ByVal value As String)
            _fMYStatus = value
            If Not String.IsNullOrEmpty(value) Then fMYStatusX = TankDataStatus.deserialize(value)
        End Set
    End Property

    ''' <summary>
    ''' Backing date used only while fDCFStatusX is Nothing; once an object is attached, the getter
    ''' ignores it.
    ''' </summary>
    Protected _fDCFTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fDCFTime As System.Nullable(Of Date)
        Get
            ' The object's value time wins over the backing field, so the order of assignment
            ' matters when a row is filled. If fDCFTime is set while fDCFStatusX is Nothing, the
            ' date lands only in _fDCFTime. A later non-empty fDCFStatus then attaches an object
            ' whose time comes from the JSON, and the earlier date no longer shows. Setting the
            ' text first and the time second puts the date into the object; the other time
            ' properties follow the same rule.
            If fDCFStatusX IsNot Nothing Then Return fDCFStatusX.mValueTime
            Return _fDCFTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            ' Writes both places, so the backing field still holds the date if the object is later
            ' replaced by one built from another text.
            _fDCFTime = value
            If fDCFStatusX IsNot Nothing Then fDCFStatusX.mValueTime = value
        End Set
    End Property

    Protected _fVCFTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fVCFTime As System.Nullable(Of Date)
        Get
            If fVCFStatusX IsNot Nothing Then Return fVCFStatusX.mValueTime
            Return _fVCFTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fVCFTime = value
            If fVCFStatusX IsNot Nothing Then fVCFStatusX.mValueTime = value
        End Set
    End Property

    Protected _fWaterLevelTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fWaterLevelTime As System.Nullable(Of Date)
        Get
            ' Tied to fWaterLevelStatusX, the object whose text is fWaterStatus.
            If fWaterLevelStatusX IsNot Nothing Then Return fWaterLevelStatusX.mValueTime
            Return _fWaterLevelTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fWaterLevelTime = value
            If fWaterLevelStatusX IsNot Nothing Then fWaterLevelStatusX.mValueTime = value
        End Set
    End Property

    Protected _fHIMSDensityTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fHIMSDensityTime As System.Nullable(Of Date)
        Get
            If fHIMSDensityX IsNot Nothing Then Return fHIMSDensityX.mValueTime
            Return _fHIMSDensityTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fHIMSDensityTime = value
            If fHIMSDensityX IsNot Nothing Then fHIMSDensityX.mValueTime = value
        End Set
    End Property

    Protected _fMeasureDensityTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fMeasureDensityTime As System.Nullable(Of Date)
        Get
            If fMeasureDensityStatusX IsNot Nothing Then Return fMeasureDensityStatusX.mValueTime
            Return _fMeasureDensityTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fMeasureDensityTime = value
            If fMeasureDensityStatusX IsNot Nothing Then fMeasureDensityStatusX.mValueTime = value
        End Set
    End Property

    Protected _fRefDensityTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fRefDensityTime As System.Nullable(Of Date)
        Get
            If fRefDensityStatusX IsNot Nothing Then Return fRefDensityStatusX.mValueTime
            Return _fRefDensityTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fRefDensityTime = value
            If fRefDensityStatusX IsNot Nothing Then fRefDensityStatusX.mValueTime = value
        End Set
    End Property

    Protected _fP1Time As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fP1Time As System.Nullable(Of Date)
        Get
            ' fP1Time and fP1Status both act on fP1StatusX, and fP1StatusInfo reads that object's
            ' status string, so all three views of P1's state follow the same object.
            If fP1StatusX IsNot Nothing Then Return fP1StatusX.mValueTime
            Return _fP1Time
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fP1Time = value
            If fP1StatusX IsNot Nothing Then fP1StatusX.mValueTime = value
        End Set
    End Property

    Protected _fP2Time As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fP2Time As System.Nullable(Of Date)
        Get
            If fP2StatusX IsNot Nothing Then Return fP2StatusX.mValueTime
            Return _fP2Time
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fP2Time = value
            If fP2StatusX IsNot Nothing Then fP2StatusX.mValueTime = value
        End Set
    End Property

    Protected _fP3Time As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fP3Time As System.Nullable(Of Date)
        Get
            ' The only link to fP3StatusX here: its value time is stored and copied, while the
            ' rest of its state is not.
            If fP3StatusX IsNot Nothing Then Return fP3StatusX.mValueTime
            Return _fP3Time
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fP3Time = value
            If fP3StatusX IsNot Nothing Then fP3StatusX.mValueTime = value
        End Set
    End Property

    Protected _fObsTemperatureTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fObsTemperatureTime As System.Nullable(Of Date)
        Get
            If fObsTemperatureStatusX IsNot Nothing Then Return fObsTemperatureStatusX.mValueTime
            Return _fObsTemperatureTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fObsTemperatureTime = value
            If fObsTemperatureStatusX IsNot Nothing Then fObsTemperatureStatusX.mValueTime = value
        End Set
    End Property

    Protected _fTrefShellTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fTrefShellTime As System.Nullable(Of Date)
        Get
            ' fTrefShellTime belongs to fTrefShellX; fTrefStatusX has no time property here.
            If fTrefShellX IsNot Nothing Then Return fTrefShellX.mValueTime
            Return _fTrefShellTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fTrefShellTime = value
            If fTrefShellX IsNot Nothing Then fTrefShellX.mValueTime = value
        End Set
    End Property

    Protected _fTemperatureTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fTemperatureTime As System.Nullable(Of Date)
        Get
            If fTemperatureStatusX IsNot Nothing Then Return fTemperatureStatusX.mValueTime
            Return _fTemperatureTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fTemperatureTime = value
            If fTemperatureStatusX IsNot Nothing Then fTemperatureStatusX.mValueTime = value
        End Set
    End Property

    Protected _fTambientTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fTambientTime As System.Nullable(Of Date)
        Get
            ' fTambientTime, without Temp in its name, belongs to fTambientTempStatusX.
            If fTambientTempStatusX IsNot Nothing Then Return fTambientTempStatusX.mValueTime
            Return _fTambientTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fTambientTime = value
            If fTambientTempStatusX IsNot Nothing Then fTambientTempStatusX.mValueTime = value
        End Set
    End Property

    Protected _fVapourTempTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fVapourTempTime As System.Nullable(Of Date)
        Get
            If fVapourTempStatusX IsNot Nothing Then Return fVapourTempStatusX.mValueTime
            Return _fVapourTempTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fVapourTempTime = value
            If fVapourTempStatusX IsNot Nothing Then fVapourTempStatusX.mValueTime = value
        End Set
    End Property

    Protected _fLevelTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fLevelTime As System.Nullable(Of Date)
        Get
            ' Writes into fLevelStatusX, the object whose status getLevelStatus returns.
            If fLevelStatusX IsNot Nothing Then Return fLevelStatusX.mValueTime
            Return _fLevelTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fLevelTime = value
            If fLevelStatusX IsNot Nothing Then fLevelStatusX.mValueTime = value
        End Set
    End Property

    Protected _fServoMeasureTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fServoMeasureTime As System.Nullable(Of Date)
        Get
            ' fServoMeasureTime is the time of fServoDensityX, the object behind
            ' fServoDensityStatus; fServoDensityStatusX has no time property.
            If fServoDensityX IsNot Nothing Then Return fServoDensityX.mValueTime
            Return _fServoMeasureTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fServoMeasureTime = value
            If fServoDensityX IsNot Nothing Then fServoDensityX.mValueTime = value
        End Set
    End Property

    Protected _fObsDensityTime As System.Nullable(Of Date)

    <DBField()>
    Public Overridable Property fObsDensityTime As System.Nullable(Of Date)
        Get
            If fObsDensityStatusX IsNot Nothing Then Return fObsDensityStatusX.mValueTime
            Return _fObsDensityTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fObsDensityTime = value
            If fObsDensityStatusX IsNot Nothing Then fObsDensityStatusX.mValueTime = value
        End Set
    End Property

#End Region

#Region " Live values of the tank "
    ' Stored with the live data (TM_Tank_Data), the history and the snapshots.
    Protected _fRunState As DalnoLix.ShareModule.EnumTankWorkState
    ''' <summary>运行状态, the tank's running state as worked out from its flow and settings.</summary>
    <Browsable(False), DBField()>
    Public Overridable Property fRunState As DalnoLix.ShareModule.EnumTankWorkState
        Get
            ' A plain store: changing fRunState raises no notice and does not set
            ' mRunStatusChanged. Code that changes the state and wants the views to react sets
            ' that flag itself.
            Return _fRunState
        End Get
        Set(ByVal value As DalnoLix.ShareModule.EnumTankWorkState)
            _fRunState = value
        End Set
    End Property
    ''' <summary>The text of the running state (the table views' column "实际作业状态").</summary>
    Public ReadOnly Property mRunStateText As String
        Get
            ' Recomputed on each read from fRunState through TMEnumProvider. Because it is
            ' read-only, copyTo skips it, and the copy gets the text from its own fRunState.
            Return TMEnumProvider.getTankRunStateText(fRunState)
        End Get
    End Property
    ''' <summary>
    ''' 作业剩余预测时间 (the table views' column): fTimeToFillEmpty in the tank calculator's form; blank when not positive.
    ''' </summary>
    Public ReadOnly Property predictTimeText As String
        Get
            ' Nothing, 0 and negative times all give an empty text, since GetValueOrDefault turns
            ' Nothing into 0.
            If fTimeToFillEmpty.GetValueOrDefault <= 0 Then Return String.Empty
            ' TimeSpan.FromSeconds takes a Double, so the Decimal is widened. Only the whole
            ' Seconds component is printed, so any fraction of a second does not appear in the
            ' text.
            Dim vTime As TimeSpan = TimeSpan.FromSeconds(fTimeToFillEmpty.Value)
            ' Days counts whole days with no upper cap in the text. For 93784 seconds, that is
            ' 86400 + 7200 + 180 + 4, i.e. 1 day, 2 hours, 3 minutes and 4 seconds, giving
            ' 1天2小时3分4秒.
            Return vTime.Days & "天" & vTime.Hours & "小时" & vTime.Minutes & "分" & vTime.Seconds & "秒"
        End Get
    End Property
    ''' <summary>The status texts of these values (the table view's status columns).</summary>
    Public ReadOnly Property fMeasureDensityStatusInfo As String
        Get
            ' The null-conditional call returns Nothing when fMeasureDensityStatusX is Nothing, as
            ' on a row from New() before its text is loaded. The column then shows blank instead
            ' of throwing; the three properties below behave alike.
            Return fMeasureDensityStatusX?.getStatusString
        End Get
    End Property
    Public ReadOnly Property fObsDensityStatusInfo As String
        Get
            Return fObsDensityStatusX?.getStatusString
        End Get
    End Property
    Public ReadOnly Property fRefDensityStatusInfo As String
        Get
            Return fRefDensityStatusX?.getStatusString
        End Get
    End Property
    Public ReadOnly Property fP1StatusInfo As String
        Get
            Return fP1StatusX?.getStatusString
        End Get
    End Property
    ''' <summary>
    ''' 体积占比 (the table view's bar): the product volume in percent of the tank's volume, which the
    ''' calculator splits into fGOV and fAllEmptyRoom; 0 before the first calculation.
    ''' </summary>
    Public ReadOnly Property mVolumePercent As Integer
        Get
            ' Nothing in either value counts as 0. Example: fGOV 3000 and fAllEmptyRoom 1000 give
            ' a tank volume of 4000, and then 3000 × 100 / 4000 = 75.
            Dim lTankVolume As Decimal = fGOV.GetValueOrDefault + fAllEmptyRoom.GetValueOrDefault
            If lTankVolume <= 0 Then Return 0
            ' CInt rounds to the nearest integer, with halves going to the even one: 62.5 becomes
            ' 62 and 63.5 becomes 64. The guard above keeps the division from running with a zero
            ' or negative sum.
            Return CInt(fGOV.GetValueOrDefault * 100D / lTankVolume)
        End Get
    End Property

    Protected _fDobberLevel As Decimal?
    ''' <summary>浮子液位 (the float of a magnetostrictive gauge).</summary>
    <DBField()>
    Public Overridable Property fDobberLevel As Decimal?
        Get
            Return _fDobberLevel
        End Get
        Set(ByVal value As Decimal?)
            _fDobberLevel = value
        End Set
    End Property

    ''' <summary>
    ''' The volume, level and mass flows have status objects stored through fVolumeFlowStatus,
    ''' fLevelFlowStatus and fWeightFlowStatus, but no time properties here.
    ''' </summary>
    Protected _fVolumeFlow As Decimal?
    ''' <summary>体积流量.</summary>
    <DBField()>
    Public Overridable Property fVolumeFlow As Decimal?
        Get
            Return _fVolumeFlow
        End Get
        Set(ByVal value As Decimal?)
            _fVolumeFlow = value
        End Set
    End Property

    Protected _fLevelFlow As Decimal?
    ''' <summary>液位流量.</summary>
    <DBField()>
    Public Overridable Property fLevelFlow As Decimal?
        Get
            Return _fLevelFlow
        End Get
        Set(ByVal value As Decimal?)
            _fLevelFlow = value
        End Set
    End Property

    Protected _fWeightFlow As Decimal?
    ''' <summary>质量流量.</summary>
    <DBField()>
    Public Overridable Property fWeightFlow As Decimal?
        Get
            Return _fWeightFlow
        End Get
        Set(ByVal value As Decimal?)
            _fWeightFlow = value
        End Set
    End Property

    ''' <summary>
    ''' Seconds, read by predictTimeText, which turns them into days, hours, minutes and seconds.
    ''' Browsable(False) keeps this raw number out of property grids and out of columns generated by
    ''' data binding.
    ''' </summary>
    Protected _fTimeToFillEmpty As Decimal?
    ''' <summary>time in seconds until the tank is full (inflow) or empty (outflow).</summary>
    <Browsable(False), DBField()>
    Public Overridable Property fTimeToFillEmpty As Decimal?
        Get
            Return _fTimeToFillEmpty
        End Get
        Set(ByVal value As Decimal?)
            _fTimeToFillEmpty = value
        End Set
    End Property

    ''' <summary>
    ''' fP7, fCE and fMY have status texts (fP7Status, fCEStatus, fMYStatus) but no time properties
    ''' here.
    ''' </summary>
    Protected _fP7 As Decimal?
    ''' <summary>P7.</summary>
    <Browsable(False), DBField()>
    Public Overridable Property fP7 As Decimal?
        Get
            Return _fP7
        End Get
        Set(ByVal value As Decimal?)
            _fP7 = value
        End Set
    End Property

    Protected _fCE As Decimal?
    ''' <summary>CE.</summary>
    <Browsable(False), DBField()>
    Public Overridable Property fCE As Decimal?
        Get
            Return _fCE
        End Get
        Set(ByVal value As Decimal?)
            _fCE = value
        End Set
    End Property

    Protected _fMY As Decimal?
    ''' <summary>MY.</summary>
    <Browsable(False), DBField()>
    Public Overridable Property fMY As Decimal?
        Get
            Return _fMY
        End Get
        Set(ByVal value As Decimal?)
            _fMY = value
        End Set
    End Property

    ' Kept in memory only.
    ''' <summary>The subject of the tank's current alarm.</summary>
    Public Property fAlertStatus As String
    ''' <summary>Set when fRunState changed since the views last showed it.</summary>
    <Browsable(False)> Public Property mRunStatusChanged As Boolean
    ''' <summary>
    ''' Like the other properties after the memory-only note, fDisconnection has no DBField, so
    ''' copyTo with pOnlyDBField skips it.
    ''' </summary>
    Public Property fDisconnection As Boolean
    ''' <summary>The time of the last calculation of volumes and masses.</summary>
    <Browsable(False)> Public Property fCalcTime As Date?
    ''' <summary>The time of the last flow calculation.</summary>
    Public Property fFlowTime As Date?
    ''' <summary>The address and status text of the tank's main gauge.</summary>
    Public Property fGaugeAddress As Integer
    Public Property fGaugeStatusMessage As String
    ''' <summary>The index of the tank's product in the product list.</summary>
    <Browsable(False)> Public Property fProductIndex As Integer
    ''' <summary>
    ''' Read by CompareTo. Being memory-only, it has to be filled after a load for sorted lists to
    ''' follow the tank order.
    ''' </summary>
    <Browsable(False)> Public Property mTankIndex As Integer
    ''' <summary>The groups the tank belongs to (group GID, group name).</summary>
    <Browsable(False)> Public Property mTankGroup As Dictionary(Of Guid, String)
    ''' <summary>The servo density points and the multi-point temperatures of the main gauge.</summary>
    <Browsable(False)> Public Property mDensityMeter As List(Of ServoDensityItem)
    ''' <summary>
    ''' copyTo assigns these lists, and mTankGroup, by reference. The source and the copy then share
    ''' one collection object, so a change made through either row shows in both.
    ''' </summary>
    <Browsable(False)> Public Property mTemMeter As List(Of MultiTemperatureItem)
    ''' <summary>The tank's configuration, for the calculations on this data.</summary>
    <NonSerialized> Public _Config As DalnoLix.Entity.Config_Tank

    ''' <summary>The members a list control shows and takes as value for a tank.</summary>
    Public Const sDisplayMember As String = "fTankName"
    ''' <summary>
    ''' A control bound with these names shows fTankName and yields fTankGID. Both are property
    ''' names, so the strings have to match them exactly.
    ''' </summary>
    Public Const sValueMember As String = "fTankGID"

    ''' <summary>
    ''' Copies the readable, writable, non-indexed properties of TankData into pNew (a live row, a
    ''' history row or a snapshot); the status texts carry each status manager over. pOnlyDBField
    ''' keeps to the stored fields; row-internal properties are copied only with pIncludeRowInternalInfo.
    ''' pForHistory (a history row or snapshot) takes the same values: the history keeps the status text.
    ''' </summary>
    Public Overloads Sub copyTo(pNew As TankData,
                                Optional ByVal pForHistory As Boolean = False,
                                Optional ByVal pOnlyDBField As Boolean = False,
                                Optional ByVal pIncludeRowInternalInfo As Boolean = False)
        ' Walks the public properties of TankData itself, inherited ones included, not those of
        ' Me's or pNew's runtime type, so properties a subclass adds are not copied. Fields, such
        ' as the status objects and _Config, are not properties and are never copied.
        For Each vProperty As Reflection.PropertyInfo In GetType(TankData).GetProperties
            ' Skips read-only properties (mRunStateText, predictTimeText, the StatusInfo texts,
            ' mVolumePercent) as well as write-only and indexed ones. With pOnlyDBField, only
            ' members carrying DBField pass, which drops memory-only values such as fDisconnection
            ' and mTankIndex. Members marked EntityInternalInfo pass only with
            ' pIncludeRowInternalInfo.
            If Not vProperty.CanRead OrElse Not vProperty.CanWrite OrElse
                    vProperty.GetIndexParameters.Length > 0 OrElse
                    pOnlyDBField AndAlso Not vProperty.IsDefined(GetType(DBFieldAttribute), True) OrElse
                    Not pIncludeRowInternalInfo AndAlso vProperty.IsDefined(GetType(EntityInternalInfoAttribute), True) Then
                Continue For
            End If
            ' SetValue runs pNew's setter. A status text rebuilds pNew's own status object from
            ' the JSON, and a time writes into pNew's object if it has one. A status text that is
            ' Nothing or empty on Me leaves pNew's object untouched, so a pNew made with New(True)
            ' keeps its common status for that value.
            vProperty.SetValue(pNew, vProperty.GetValue(Me, Nothing), Nothing)
        Next
    End Sub

    ''' <summary>
    ''' The value of the named property (an alarm entity, a still-monitor field), Nothing for a name
    ''' this data has not.
    ''' </summary>
    Public Function getData(ByVal pFieldName As String) As Object
        ' Returns Nothing for an empty name, an unknown name or an indexed property. The lookup is
        ' made on Me's runtime type and is case-sensitive: "fLevel" returns the level, while
        ' "flevel" or the interface name "mLevel" returns Nothing, since the interface members are
        ' private.
        If String.IsNullOrEmpty(pFieldName) Then Return Nothing
        Dim vProperty = Me.GetType.GetProperty(pFieldName)
        If vProperty Is Nothing OrElse vProperty.GetIndexParameters.Length > 0 Then Return Nothing
        Return vProperty.GetValue(Me, Nothing)
    End Function

    ''' <summary>
    ''' The numeric values marked for export (text, property name), as a custom value of the history
    ''' table can be made of.
    ''' </summary>
    Public Shared Function getExportNumberField() As HandleResult(Of List(Of Lorvinix.ShareModule.ValueObject(Of String)))
        ' Always returns handleOK. When no property carries a number-type ExportData attribute,
        ' the list is simply empty.
        Dim vList As New List(Of Lorvinix.ShareModule.ValueObject(Of String))
        For Each vProperty In GetType(TankData).GetProperties()
            ' Only attributes whose type is emNumber count; other export types are skipped. The
            ' display text falls back to the property name, so a property fX marked with no text
            ' gives the pair (fX, fX).
            Dim vAttr = CType(Attribute.GetCustomAttribute(vProperty, GetType(DalnoLix.Entity.ExportDataAttribute)), DalnoLix.Entity.ExportDataAttribute)
            If vAttr Is Nothing OrElse vAttr.mEMDataType <> DalnoLix.Entity.EMExportDataAttribute.emNumber Then Continue For
            vList.Add(New Lorvinix.ShareModule.ValueObject(Of String)(If(String.IsNullOrEmpty(vAttr.mText), vProperty.Name, vAttr.mText), vProperty.Name))
        Next
        Return New HandleResult(Of List(Of Lorvinix.ShareModule.ValueObject(Of String)))(EMHandleResult.handleOK, vList)
    End Function
#End Region

#Region " ITankDataInfoHostView "
    ''' <summary>
    ''' The interface members are private explicit implementations. Callers reach them only through
    ''' an ITankDataInfoHostView reference, and the public-only lookups in copyTo and getData do not
    ''' see them.
    ''' </summary>
    Private Property ITankDataInfoHostView_mTankGID As Guid Implements ITankDataInfoHostView.mTankGID
        Get
            Return fTankGID
        End Get
        Set(ByVal value As Guid)
            ' Writing through the interface changes the row's own fTankGID, the key of
            ' TM_Tank_Data, so assigning a new GID here points the row at another tank.
            fTankGID = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mTankName As String Implements ITankDataInfoHostView.mTankName
        Get
            Return fTankName
        End Get
        Set(ByVal value As String)
            fTankName = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mProductName As String Implements ITankDataInfoHostView.mProductName
        Get
            Return fProductName
        End Get
        Set(ByVal value As String)
            fProductName = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mLevel As Decimal? Implements ITankDataInfoHostView.mLevel
        Get
            Return fLevel
        End Get
        Set(ByVal value As Decimal?)
            fLevel = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mWaterLevel As Decimal? Implements ITankDataInfoHostView.mWaterLevel
        Get
            Return fWaterLevel
        End Get
        Set(ByVal value As Decimal?)
            fWaterLevel = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mTemperature As Decimal? Implements ITankDataInfoHostView.mTemperature
        Get
            Return fTemperature
        End Get
        Set(ByVal value As Decimal?)
            fTemperature = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mObsTemperature As Decimal? Implements ITankDataInfoHostView.mObsTemperature
        Get
            Return fObsTemperature
        End Get
        Set(ByVal value As Decimal?)
            fObsTemperature = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mObsDensity As Decimal? Implements ITankDataInfoHostView.mObsDensity
        Get
            Return fObsDensity
        End Get
        Set(ByVal value As Decimal?)
            fObsDensity = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mRefDensity As Decimal? Implements ITankDataInfoHostView.mRefDensity
        Get
            Return fRefDensity
        End Get
        Set(ByVal value As Decimal?)
            fRefDensity = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mP1 As Decimal? Implements ITankDataInfoHostView.mP1
        Get
            Return fP1
        End Get
        Set(ByVal value As Decimal?)
            fP1 = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mP2 As Decimal? Implements ITankDataInfoHostView.mP2
        Get
            Return fP2
        End Get
        Set(ByVal value As Decimal?)
            fP2 = value
        End Set
    End Property

    ''' <summary>
    ''' The interface's mP3 is served by fVapourPres, not by fP3, so reading or writing P3 through
    ''' the interface touches the vapour pressure value.
    ''' </summary>
    Private Property ITankDataInfoHostView_mP3 As Decimal? Implements ITankDataInfoHostView.mP3
        Get
            Return fVapourPres
        End Get
        Set(ByVal value As Decimal?)
            fVapourPres = value
        End Set
    End Property

    ''' <summary>
    ''' fVapourTem on the interface maps to fVapourTemp here.
    ''' </summary>
    Private Property ITankDataInfoHostView_fVapourTem As Decimal? Implements ITankDataInfoHostView.fVapourTem
        Get
            Return fVapourTemp
        End Get
        Set(ByVal value As Decimal?)
            fVapourTemp = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mTOV As Decimal? Implements ITankDataInfoHostView.mTOV
        Get
            Return fTOV
        End Get
        Set(ByVal value As Decimal?)
            fTOV = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mWaterVolume As Decimal? Implements ITankDataInfoHostView.mWaterVolume
        Get
            Return fWaterVolume
        End Get
        Set(ByVal value As Decimal?)
            fWaterVolume = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mVCF As Decimal? Implements ITankDataInfoHostView.mVCF
        Get
            Return fVCF
        End Get
        Set(ByVal value As Decimal?)
            fVCF = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mNSV As Decimal? Implements ITankDataInfoHostView.mNSV
        Get
            Return fNSV
        End Get
        Set(ByVal value As Decimal?)
            fNSV = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mTGSV As Decimal? Implements ITankDataInfoHostView.mTGSV
        Get
            Return fTGSV
        End Get
        Set(ByVal value As Decimal?)
            fTGSV = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mAvaiableRoom As Decimal? Implements ITankDataInfoHostView.mAvaiableRoom
        Get
            Return fAvaiableRoom
        End Get
        Set(ByVal value As Decimal?)
            fAvaiableRoom = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mAvaiableProduct As Decimal? Implements ITankDataInfoHostView.mAvaiableProduct
        Get
            Return fAvaiableProduct
        End Get
        Set(ByVal value As Decimal?)
            fAvaiableProduct = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mWeightInAir As Decimal? Implements ITankDataInfoHostView.mWeightInAir
        Get
            Return fWeightInAir
        End Get
        Set(ByVal value As Decimal?)
            fWeightInAir = value
        End Set
    End Property

    ''' <summary>
    ''' The interface's mWeightInVacuo maps to fTotalWeight.
    ''' </summary>
    Private Property ITankDataInfoHostView_mWeightInVacuo As Decimal? Implements ITankDataInfoHostView.mWeightInVacuo
        Get
            Return fTotalWeight
        End Get
        Set(ByVal value As Decimal?)
            fTotalWeight = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fTambient As Decimal? Implements ITankDataInfoHostView.fTambient
        Get
            ' This member and the ones below, down to fUserData3, go through MyBase. MyBase calls
            ' TankDataValue's implementation directly, even if TankData or a subclass overrides
            ' the member. The members above use the normal, overridable call.
            Return MyBase.fTambient
        End Get
        Set(ByVal value As Decimal?)
            MyBase.fTambient = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fMoistrue As Decimal? Implements ITankDataInfoHostView.fMoistrue
        Get
            Return MyBase.fMoistrue
        End Get
        Set(ByVal value As Decimal?)
            MyBase.fMoistrue = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fGTOV As Decimal? Implements ITankDataInfoHostView.fGTOV
        Get
            Return MyBase.fGTOV
        End Get
        Set(ByVal value As Decimal?)
            MyBase.fGTOV = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fHYCorrectionVol As Decimal? Implements ITankDataInfoHostView.fHYCorrectionVol
        Get
            Return MyBase.fHYCorrectionVol
        End Get
        Set(ByVal value As Decimal?)
            MyBase.fHYCorrectionVol = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fGOV As Decimal? Implements ITankDataInfoHostView.fGOV
        Get
            Return MyBase.fGOV
        End Get
        Set(ByVal value As Decimal?)
            MyBase.fGOV = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fGSV As Decimal? Implements ITankDataInfoHostView.fGSV
        Get
            Return MyBase.fGSV
        End Get
        Set(ByVal value As Decimal?)
            MyBase.fGSV = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fGrossWeight As Decimal? Implements ITankDataInfoHostView.fGrossWeight
        Get
            Return MyBase.fGrossWeight
        End Get
        Set(ByVal value As Decimal?)
            MyBase.fGrossWeight = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mProductIndex As Integer Implements ITankDataInfoHostView.mProductIndex
        Get
            ' The interface's mProductIndex is TankDataValue's mProductIndex, not the
            ' fProductIndex declared in this class; the two are separate values.
            Return MyBase.mProductIndex
        End Get
        Set(ByVal value As Integer)
            MyBase.mProductIndex = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mUpdateTime As Date Implements ITankDataInfoHostView.mUpdateTime
        Get
            Return MyBase.mUpdateTime
        End Get
        Set(ByVal value As Date)
            MyBase.mUpdateTime = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fUserData1 As String Implements ITankDataInfoHostView.fUserData1
        Get
            Return MyBase.fUserData1
        End Get
        Set(ByVal value As String)
            MyBase.fUserData1 = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fUserData2 As String Implements ITankDataInfoHostView.fUserData2
        Get
            Return MyBase.fUserData2
        End Get
        Set(ByVal value As String)
            MyBase.fUserData2 = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_fUserData3 As String Implements ITankDataInfoHostView.fUserData3
        Get
            Return MyBase.fUserData3
        End Get
        Set(ByVal value As String)
            MyBase.fUserData3 = value
        End Set
    End Property

    Private Property ITankDataInfoHostView_mRunStatus As DalnoLix.ShareModule.EnumTankWorkState Implements ITankDataInfoHostView.mRunStatus
        Get
            ' mRunStatus on the interface is fRunState, so writing it through the interface, like
            ' the direct setter, leaves mRunStatusChanged alone.
            Return fRunState
        End Get
        Set(ByVal value As DalnoLix.ShareModule.EnumTankWorkState)
            fRunState = value
        End Set
    End Property

    Public Function getLevelStatus() As DalnoLix.Contracts.Base.EMDataStatus Implements ITankDataInfoHostView.getLevelStatus
        ' A row without a level status object, for example one from New() whose fLevelStatus was
        ' empty, reports the common status rather than failing.
        If fLevelStatusX Is Nothing Then Return DalnoLix.Contracts.Base.EMDataStatus.commonStatus
        Return fLevelStatusX.mValueStatus
    End Function
#End Region

End Class

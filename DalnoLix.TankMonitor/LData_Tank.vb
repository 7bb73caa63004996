' Holds one tank's identity and its latest measured and computed readings as a data entity. Each
' public property is tagged with DBFieldAttribute, and fTankGID is also tagged DBKey. Every setter
' follows the same steps: it compares the incoming value with its backing field and returns
' without any event when they match. Otherwise it calls SendPropertyChanging, stores the value,
' and then calls SendPropertyChanged with the property's name. Handlers of PropertyChanging
' therefore still see the old value, and handlers of PropertyChanged see the new one. The two Send
' methods at the end are the only places either event is raised.
Imports Lorvinix.DBProxy.DBArmor
Imports System.ComponentModel

''' <summary>
''' Both change-notification interfaces are implemented in this class itself. Their events and
''' raisers sit in the "Property changed" region, and every setter routes through those raisers.
''' </summary>
Public Class LData_Tank
    Inherits EntityBase
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Each backing field is read and written by the property of the same name without the
    ''' underscore. Code inside this class that assigns a field directly skips both events.
    ''' </summary>
    Private _fTankGID As Guid
    Private _TankName As String
    Private _fGaugeAddress As Int32
    ''' <summary>
    ''' Two string fields share one declaration. Both start as Nothing, so a first assignment of an
    ''' empty string still counts as a change and raises events.
    ''' </summary>
    Private _fGaugeStatus, _fGroup As String
    Private _ProductName As String
    Private _fProductIndex As Int32

    ''' <summary>
    ''' _LocalTime starts as DateTime.MinValue. The Double fields below start at 0, so assigning 0
    ''' to a fresh object raises no events.
    ''' </summary>
    Private _LocalTime As DateTime
    Private _Level As Double
    Private _LevelStatus As String
    Private _DisplacerLevel As Double
    Private _WaterLevel As Double
    Private _WaterStatus As String
    Private _Temperature As Double
    ''' <summary>
    ''' Nhiệt độ bồn
    ''' </summary>
    Private _TempStatus As String
    ''' <summary>
    ''' Nhiệt độ trung bình pha hơi
    ''' </summary>
    Private _GasAverageTemp As Double
    ''' <summary>
    ''' Nhiệt độ trung bình pha lỏng
    ''' </summary>
    Private _ProductAverageTemp As Double
    ''' <summary>
    ''' Hệ số giãn nở nhiệt của mái
    ''' </summary>
    Private _TC As Double
    ''' <summary>
    ''' Nhiệt độ không khí
    ''' </summary>
    Private _Tambient As Double
    ''' <summary>
    ''' Nhiệt độ trung bình vỏ bồn
    ''' </summary>
    Private _CTSh As Double
    ''' <summary>
    ''' Nhiệt độ tham chiếu tính CTshell
    ''' </summary>
    Private _TrefShell As Double

    Private _VapourTemp As Double
    Private _VapourTempStatus As String
    Private _ObsTemperature As Double
    Private _Tref As Double
    Private _ObsDensity As Double
    Private _ObsDensityStatus As String
    Private _RefDensity As Double
    Private _RefDensityStatus As String
    ''' <summary>
    ''' Three Double fields share one declaration, each backing its own property with its own change
    ''' events.
    ''' </summary>
    Private _CurrentDensity, _HIMSDensity, _VCF As Double
    Private _AvaiableRoom As Double
    Private _fAvaiableProduct As Double
    Private _GTOV As Double
    Private _TOV As Double
    Private _TOVStatus As String
    Private _GOV As Double
    Private _GOVStatus As String
    Private _GSV As Double
    Private _GSVStatus As String
    Private _NSV As Double
    Private _NSVStatus As String
    Private _fVapourToLiquidVolumn As Double
    Private _TGSV As Double
    Private _TGSVStatus As String
    Private _MassInAir As Double
    ''' <summary>
    ''' Mass của hơi
    ''' </summary>
    Private _MandatoryMass As Double
    Private _MassInAirStatus As String
    Private _TotalMass As Double
    Private _TotalMassStatus As String
    Private _MassCorrection As Double
    Private _WaterVolume As Double
    Private _HYCorrectionVol As Double
    Private _Flow As Double
    Private _TimeToFillEmpty As Int32
    Private _TrensStatus As Int32
    ''' <summary>
    ''' _fP1 is nullable and starts as Nothing, so a missing reading stays distinct from a reading
    ''' of 0.
    ''' </summary>
    Private _fP1 As Double?
    Private _fP1Status As String
    Private _fVapourPres As Double
    Private _fVapourPresStatus As String
    Private _fAlertStatus As String
    ''' <summary>
    ''' Starts as False, so setting False on a fresh object raises no events.
    ''' </summary>
    Private _fDisconnection As Boolean
    Private _fMeasureDensity As Double
    Private _fMeasureDensityStatus As String
    Private _fServoDensity As Double
    Private _fHandObsDensity As Double
    Private _fHandObsTem As Double
    ''' <summary>
    ''' Both timestamps are nullable and start as Nothing, unlike _LocalTime, which always holds a
    ''' DateTime.
    ''' </summary>
    Private _fServoMeasureTime As DateTime?
    Private _fObsDensityTime As DateTime?

#Region "Properties"


    ''' <summary>
    ''' fTankGID is the only property here that carries DBKey as well as DBFieldAttribute.
    ''' </summary>
    <DBFieldAttribute(), DBKey()> _
    Public Property fTankGID As Guid
        Get
            Return _fTankGID
        End Get
        Set(ByVal value As Guid)
            ' Guid equality compares the full value, so re-assigning the same identifier raises
            ' nothing. The starting value is Guid.Empty.
            If _fTankGID = value Then Exit Property
            ' The order matters: PropertyChanging fires while the field still holds the old value,
            ' then the value is stored, then PropertyChanged carries the name. The string literal
            ' must match the property name exactly, because the compiler does not check it and
            ' handlers filtering by name would miss a mismatch.
            SendPropertyChanging() : _fTankGID = value : SendPropertyChanged("fTankGID")
        End Set
    End Property

    ''' <summary>
    ''' Some string properties pass 20 to DBFieldAttribute and others use the parameterless form;
    ''' the setter logic is the same either way.
    ''' </summary>
    <DBFieldAttribute(20)> _
    Public Property TankName As String
        Get
            Return _TankName
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals accepts Nothing on either side without throwing. It
            ' compares ordinally and case-sensitively, so "Abc" and "abc" differ, and Nothing
            ' differs from an empty string; both cases raise events.
            If String.Equals(_TankName, value) Then Exit Property
            SendPropertyChanging() : _TankName = value : SendPropertyChanged("TankName")
        End Set
    End Property
    ''' <summary>
    ''' Máy đo kết nối với PC có địa chỉ
    ''' </summary>
    <DBFieldAttribute()> _
    Public Property fGaugeAddress As Int32
        Get
            Return _fGaugeAddress
        End Get
        Set(ByVal value As Int32)
            ' A plain integer comparison with no range check: 0 and negative addresses are stored
            ' like any other value.
            If _fGaugeAddress = value Then Exit Property
            SendPropertyChanging() : _fGaugeAddress = value : SendPropertyChanged("fGaugeAddress")
        End Set
    End Property
    ''' <summary>
    ''' Trạng thái kết nối PC: Connected,Disconnected
    ''' </summary>
    <DBFieldAttribute()> _
    Public Property fGaugeStatus As String
        Get
            Return _fGaugeStatus
        End Get
        Set(ByVal value As String)
            ' The setter stores any string, not only the two states in the summary. A change of
            ' letter case alone counts as a change.
            If String.Equals(_fGaugeStatus, value) Then Exit Property
            SendPropertyChanging() : _fGaugeStatus = value : SendPropertyChanged("fGaugeStatus")
        End Set
    End Property
    ''' <summary>
    ''' Group IP của bồn
    ''' </summary>
    <DBFieldAttribute()> _
    Public Property fGroup As String
        Get
            Return _fGroup
        End Get
        Set(ByVal value As String)
            ' The value is stored exactly as given, with no trimming, so "A " and "A" are
            ' different groups and switching between them raises events.
            If String.Equals(_fGroup, value) Then Exit Property
            SendPropertyChanging() : _fGroup = value : SendPropertyChanged("fGroup")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property ProductName As String
        Get
            Return _ProductName
        End Get
        Set(ByVal value As String)
            ' ProductName and fProductIndex are separate properties: setting one never updates the
            ' other, so callers must set both to keep them consistent.
            If String.Equals(_ProductName, value) Then Exit Property
            SendPropertyChanging() : _ProductName = value : SendPropertyChanged("ProductName")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fProductIndex As Int32
        Get
            Return _fProductIndex
        End Get
        Set(ByVal value As Int32)
            ' The index is not checked against ProductName or any range.
            If _fProductIndex = value Then Exit Property
            SendPropertyChanging() : _fProductIndex = value : SendPropertyChanged("fProductIndex")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property LocalTime As DateTime
        Get
            Return _LocalTime
        End Get
        Set(ByVal value As DateTime)
            ' DateTime equality compares ticks only. A value that differs from the stored one only
            ' in Kind (Local, Utc or Unspecified) is treated as equal, is not stored, and raises
            ' no events.
            If _LocalTime = value Then Exit Property
            SendPropertyChanging() : _LocalTime = value : SendPropertyChanged("LocalTime")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property Level As Double
        Get
            Return _Level
        End Get
        Set(ByVal value As Double)
            ' Double = is exact, so a reading that differs only in its last bit still raises both
            ' events. NaN never equals itself under =, so assigning NaN raises both events every
            ' time, even when NaN is already stored.
            If _Level = value Then Exit Property
            SendPropertyChanging() : _Level = value : SendPropertyChanged("Level")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property LevelStatus As String
        Get
            Return _LevelStatus
        End Get
        Set(ByVal value As String)
            ' Changing Level does not touch LevelStatus. Each is assigned and announced
            ' separately, so a handler reacting to one may read the other from the previous
            ' update.
            If String.Equals(_LevelStatus, value) Then Exit Property
            SendPropertyChanging() : _LevelStatus = value : SendPropertyChanged("LevelStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property DisplacerLevel As Double
        Get
            Return _DisplacerLevel
        End Get
        Set(ByVal value As Double)
            ' Kept apart from Level: neither value is derived from the other in this class.
            If _DisplacerLevel = value Then Exit Property
            SendPropertyChanging() : _DisplacerLevel = value : SendPropertyChanged("DisplacerLevel")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property WaterLevel As Double
        Get
            Return _WaterLevel
        End Get
        Set(ByVal value As Double)
            ' No clamp is applied: a negative value, or one above Level, is stored as given.
            If _WaterLevel = value Then Exit Property
            SendPropertyChanging() : _WaterLevel = value : SendPropertyChanged("WaterLevel")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property WaterStatus As String
        Get
            Return _WaterStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_WaterStatus, value) Then Exit Property
            SendPropertyChanging() : _WaterStatus = value : SendPropertyChanged("WaterStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property Temperature As Double
        Get
            Return _Temperature
        End Get
        Set(ByVal value As Double)
            ' Under =, 0.0 and -0.0 compare equal, so changing only the sign of a zero temperature
            ' is dropped and the old sign stays in the field.
            If _Temperature = value Then Exit Property
            SendPropertyChanging() : _Temperature = value : SendPropertyChanged("Temperature")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property TempStatus As String
        Get
            Return _TempStatus
        End Get
        Set(ByVal value As String)
            ' A change in letter case alone, such as "Abc" to "abc", is stored and raises both
            ' events.
            If String.Equals(_TempStatus, value) Then Exit Property
            SendPropertyChanging() : _TempStatus = value : SendPropertyChanged("TempStatus")
        End Set
    End Property
    <DBFieldAttribute()> _
    Public Property GasAverageTemp As Double
        Get
            Return _GasAverageTemp
        End Get
        Set(ByVal value As Double)
            ' The average is not computed here; the assigned value is stored and compared as is.
            If _GasAverageTemp = value Then Exit Property
            SendPropertyChanging() : _GasAverageTemp = value : SendPropertyChanged("GasAverageTemp")
        End Set
    End Property
    <DBFieldAttribute()> _
   Public Property ProductAverageTemp As Double
        Get
            Return _ProductAverageTemp
        End Get
        Set(ByVal value As Double)
            If _ProductAverageTemp = value Then Exit Property
            SendPropertyChanging() : _ProductAverageTemp = value : SendPropertyChanged("ProductAverageTemp")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property TC As Double
        Get
            Return _TC
        End Get
        Set(ByVal value As Double)
            ' None of these setters recomputes another property. Changing TC, Tambient, CTSh or
            ' TrefShell notifies only that property's own name, so whoever derives one from the
            ' others must assign the result itself.
            If _TC = value Then Exit Property
            SendPropertyChanging() : _TC = value : SendPropertyChanged("TC")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property Tambient As Double
        Get
            Return _Tambient
        End Get
        Set(ByVal value As Double)
            If _Tambient = value Then Exit Property
            SendPropertyChanging() : _Tambient = value : SendPropertyChanged("Tambient")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property CTSh As Double
        Get
            Return _CTSh
        End Get
        Set(ByVal value As Double)
            If _CTSh = value Then Exit Property
            SendPropertyChanging() : _CTSh = value : SendPropertyChanged("CTSh")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property TrefShell As Double
        Get
            Return _TrefShell
        End Get
        Set(ByVal value As Double)
            If _TrefShell = value Then Exit Property
            SendPropertyChanging() : _TrefShell = value : SendPropertyChanged("TrefShell")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property VapourTemp As Double
        Get
            Return _VapourTemp
        End Get
        Set(ByVal value As Double)
            ' Same exact Double comparison as Level, including the NaN case.
            If _VapourTemp = value Then Exit Property
            SendPropertyChanging() : _VapourTemp = value : SendPropertyChanged("VapourTemp")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property VapourTempStatus As String
        Get
            Return _VapourTempStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_VapourTempStatus, value) Then Exit Property
            SendPropertyChanging() : _VapourTempStatus = value : SendPropertyChanged("VapourTempStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property ObsTemperature As Double
        Get
            Return _ObsTemperature
        End Get
        Set(ByVal value As Double)
            ' ObsTemperature and Tref are independent fields. Changing either does not update VCF
            ' or any density.
            If _ObsTemperature = value Then Exit Property
            SendPropertyChanging() : _ObsTemperature = value : SendPropertyChanged("ObsTemperature")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property Tref As Double
        Get
            Return _Tref
        End Get
        Set(ByVal value As Double)
            If _Tref = value Then Exit Property
            SendPropertyChanging() : _Tref = value : SendPropertyChanged("Tref")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property ObsDensity As Double
        Get
            Return _ObsDensity
        End Get
        Set(ByVal value As Double)
            ' When a handler reads several densities after one PropertyChanged, the others may
            ' still hold values from the previous update. Each property is stored and announced
            ' one at a time, in whatever order the caller assigns them.
            If _ObsDensity = value Then Exit Property
            SendPropertyChanging() : _ObsDensity = value : SendPropertyChanged("ObsDensity")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property ObsDensityStatus As String
        Get
            Return _ObsDensityStatus
        End Get
        Set(ByVal value As String)
            ' Like the other status strings, the setter accepts any text, including Nothing.
            If String.Equals(_ObsDensityStatus, value) Then Exit Property
            SendPropertyChanging() : _ObsDensityStatus = value : SendPropertyChanged("ObsDensityStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property RefDensity As Double
        Get
            Return _RefDensity
        End Get
        Set(ByVal value As Double)
            ' RefDensity is not derived from ObsDensity here; it is whatever the caller last
            ' assigned.
            If _RefDensity = value Then Exit Property
            SendPropertyChanging() : _RefDensity = value : SendPropertyChanged("RefDensity")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property RefDensityStatus As String
        Get
            Return _RefDensityStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_RefDensityStatus, value) Then Exit Property
            SendPropertyChanging() : _RefDensityStatus = value : SendPropertyChanged("RefDensityStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property CurrentDensity As Double
        Get
            Return _CurrentDensity
        End Get
        Set(ByVal value As Double)
            If _CurrentDensity = value Then Exit Property
            SendPropertyChanging() : _CurrentDensity = value : SendPropertyChanged("CurrentDensity")
        End Set
    End Property
    ''' <summary>
    ''' Tỉ trọng do được từ Handcard trong HIMS
    ''' </summary>
    <DBFieldAttribute()> _
    Public Property HIMSDensity As Double
        Get
            Return _HIMSDensity
        End Get
        Set(ByVal value As Double)
            ' Stored independently of CurrentDensity and the other densities; nothing in this
            ' class chooses between them.
            If _HIMSDensity = value Then Exit Property
            SendPropertyChanging() : _HIMSDensity = value : SendPropertyChanged("HIMSDensity")
        End Set
    End Property
    <DBFieldAttribute()> _
    Public Property VCF As Double
        Get
            Return _VCF
        End Get
        Set(ByVal value As Double)
            ' Any Double is accepted, including 0 or negative values.
            If _VCF = value Then Exit Property
            SendPropertyChanging() : _VCF = value : SendPropertyChanged("VCF")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property AvaiableRoom As Double
        Get
            Return _AvaiableRoom
        End Get
        Set(ByVal value As Double)
            ' No relation to the volume or level properties is enforced, so this value can
            ' disagree with them until the caller updates it.
            If _AvaiableRoom = value Then Exit Property
            SendPropertyChanging() : _AvaiableRoom = value : SendPropertyChanged("AvaiableRoom")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fAvaiableProduct As Double
        Get
            Return _fAvaiableProduct
        End Get
        Set(ByVal value As Double)
            If _fAvaiableProduct = value Then Exit Property
            SendPropertyChanging() : _fAvaiableProduct = value : SendPropertyChanged("fAvaiableProduct")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property GTOV As Double
        Get
            Return _GTOV
        End Get
        Set(ByVal value As Double)
            ' GTOV, TOV, GOV, GSV, NSV and TGSV are stored as plain values. The class does not
            ' check that they follow from one another or agree.
            If _GTOV = value Then Exit Property
            SendPropertyChanging() : _GTOV = value : SendPropertyChanged("GTOV")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property TOV As Double
        Get
            Return _TOV
        End Get
        Set(ByVal value As Double)
            If _TOV = value Then Exit Property
            SendPropertyChanging() : _TOV = value : SendPropertyChanged("TOV")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property TOVStatus As String
        Get
            Return _TOVStatus
        End Get
        Set(ByVal value As String)
            ' TOVStatus uses the parameterless DBFieldAttribute, while GOVStatus, GSVStatus,
            ' NSVStatus and TGSVStatus pass 20.
            If String.Equals(_TOVStatus, value) Then Exit Property
            SendPropertyChanging() : _TOVStatus = value : SendPropertyChanged("TOVStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property GOV As Double
        Get
            Return _GOV
        End Get
        Set(ByVal value As Double)
            If _GOV = value Then Exit Property
            SendPropertyChanging() : _GOV = value : SendPropertyChanged("GOV")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property GOVStatus As String
        Get
            Return _GOVStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_GOVStatus, value) Then Exit Property
            SendPropertyChanging() : _GOVStatus = value : SendPropertyChanged("GOVStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property GSV As Double
        Get
            Return _GSV
        End Get
        Set(ByVal value As Double)
            If _GSV = value Then Exit Property
            SendPropertyChanging() : _GSV = value : SendPropertyChanged("GSV")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property GSVStatus As String
        Get
            Return _GSVStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_GSVStatus, value) Then Exit Property
            SendPropertyChanging() : _GSVStatus = value : SendPropertyChanged("GSVStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property NSV As Double
        Get
            Return _NSV
        End Get
        Set(ByVal value As Double)
            If _NSV = value Then Exit Property
            SendPropertyChanging() : _NSV = value : SendPropertyChanged("NSV")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property NSVStatus As String
        Get
            Return _NSVStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_NSVStatus, value) Then Exit Property
            SendPropertyChanging() : _NSVStatus = value : SendPropertyChanged("NSVStatus")
        End Set
    End Property
    ''' <summary>
    ''' Tỉ lệ pha của Vapor và pha lỏng
    ''' </summary>
    <DBFieldAttribute()> _
    Public Property fVapourToLiquidVolumn As Double
        Get
            Return _fVapourToLiquidVolumn
        End Get
        Set(ByVal value As Double)
            ' The ratio is stored as given; a 0 or NaN value is not rejected.
            If _fVapourToLiquidVolumn = value Then Exit Property
            SendPropertyChanging() : _fVapourToLiquidVolumn = value : SendPropertyChanged("fVapourToLiquidVolumn")
        End Set
    End Property
    <DBFieldAttribute()> _
    Public Property TGSV As Double
        Get
            Return _TGSV
        End Get
        Set(ByVal value As Double)
            If _TGSV = value Then Exit Property
            SendPropertyChanging() : _TGSV = value : SendPropertyChanged("TGSV")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property TGSVStatus As String
        Get
            Return _TGSVStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_TGSVStatus, value) Then Exit Property
            SendPropertyChanging() : _TGSVStatus = value : SendPropertyChanged("TGSVStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property MassInAir As Double
        Get
            Return _MassInAir
        End Get
        Set(ByVal value As Double)
            ' MassInAir, MandatoryMass and TotalMass are set one by one. TotalMass is not
            ' recalculated when the others change.
            If _MassInAir = value Then Exit Property
            SendPropertyChanging() : _MassInAir = value : SendPropertyChanged("MassInAir")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property MandatoryMass As Double
        Get
            Return _MandatoryMass
        End Get
        Set(ByVal value As Double)
            If _MandatoryMass = value Then Exit Property
            SendPropertyChanging() : _MandatoryMass = value : SendPropertyChanged("MandatoryMass")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property MassInAirStatus As String
        Get
            Return _MassInAirStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_MassInAirStatus, value) Then Exit Property
            SendPropertyChanging() : _MassInAirStatus = value : SendPropertyChanged("MassInAirStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property TotalMass As Double
        Get
            Return _TotalMass
        End Get
        Set(ByVal value As Double)
            If _TotalMass = value Then Exit Property
            SendPropertyChanging() : _TotalMass = value : SendPropertyChanged("TotalMass")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property TotalMassStatus As String
        Get
            Return _TotalMassStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_TotalMassStatus, value) Then Exit Property
            SendPropertyChanging() : _TotalMassStatus = value : SendPropertyChanged("TotalMassStatus")
        End Set
    End Property

    'Chỉ số hiệu chỉnh khối lượng - Mass correction
    <DBFieldAttribute()> _
    Public Property MassCorrection As Double
        Get
            Return _MassCorrection
        End Get
        Set(ByVal value As Double)
            ' Stored and compared like the other Double properties; it does not adjust TotalMass
            ' or MassInAir by itself.
            If _MassCorrection = value Then Exit Property
            SendPropertyChanging() : _MassCorrection = value : SendPropertyChanged("MassCorrection")
        End Set
    End Property

    'chỉ số hiệu chỉnh khối lượng do chiều cao đáy tính từ khớp nối vào chân bồn 
    <DBFieldAttribute()> _
    Public Property WaterVolume As Double
        Get
            Return _WaterVolume
        End Get
        Set(ByVal value As Double)
            ' WaterVolume and WaterLevel are separate. Setting one leaves the other unchanged.
            If _WaterVolume = value Then Exit Property
            SendPropertyChanging() : _WaterVolume = value : SendPropertyChanged("WaterVolume")
        End Set
    End Property
    <DBFieldAttribute()> _
    Public Property HYCorrectionVol As Double
        Get
            Return _HYCorrectionVol
        End Get
        Set(ByVal value As Double)
            If _HYCorrectionVol = value Then Exit Property
            SendPropertyChanging() : _HYCorrectionVol = value : SendPropertyChanged("HYCorrectionVol")
        End Set
    End Property
    <DBFieldAttribute()> _
    Public Property Flow As Double
        Get
            Return _Flow
        End Get
        Set(ByVal value As Double)
            ' Any sign is accepted; the class applies no rule linking Flow to TrensStatus or
            ' TimeToFillEmpty.
            If _Flow = value Then Exit Property
            SendPropertyChanging() : _Flow = value : SendPropertyChanged("Flow")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property TimeToFillEmpty As Int32
        Get
            Return _TimeToFillEmpty
        End Get
        Set(ByVal value As Int32)
            ' Stored as Int32 with no range limit. Under implicit conversion, a Double assigned
            ' here is rounded to the nearest integer with halves going to even, so 2.5 becomes 2.
            If _TimeToFillEmpty = value Then Exit Property
            SendPropertyChanging() : _TimeToFillEmpty = value : SendPropertyChanged("TimeToFillEmpty")
        End Set
    End Property
    ''' <summary>
    ''' 0: none ,1 Filling,2 Empty
    ''' </summary>
    <DBFieldAttribute()> _
    Public Property TrensStatus As Int32
        Get
            Return _TrensStatus
        End Get
        Set(ByVal value As Int32)
            ' The setter accepts any Int32 and does not limit it to the three codes in the
            ' summary.
            If _TrensStatus = value Then Exit Property
            SendPropertyChanging() : _TrensStatus = value : SendPropertyChanged("TrensStatus")
        End Set
    End Property
    <DBFieldAttribute()> _
    Public Property fP1 As Double?
        Get
            Return _fP1
        End Get
        Set(ByVal value As Double?)
            ' Nullable Equals treats two Nothing values as equal and Nothing versus any number as
            ' different, so going from Nothing to 0 raises events. Unlike = on Double, it treats
            ' NaN as equal to NaN, so assigning NaN again raises nothing.
            If _fP1.Equals(value) Then Exit Property
            SendPropertyChanging() : _fP1 = value : SendPropertyChanged("fP1")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property fP1Status As String
        Get
            Return _fP1Status
        End Get
        Set(ByVal value As String)
            If String.Equals(_fP1Status, value) Then Exit Property
            SendPropertyChanging() : _fP1Status = value : SendPropertyChanged("fP1Status")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fVapourPres As Double
        Get
            Return _fVapourPres
        End Get
        Set(ByVal value As Double)
            ' Unlike fP1, this pressure is a plain Double, so "no reading" cannot be told apart
            ' from 0.
            If _fVapourPres = value Then Exit Property
            SendPropertyChanging() : _fVapourPres = value : SendPropertyChanged("fVapourPres")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fVapourPresStatus As String
        Get
            Return _fVapourPresStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_fVapourPresStatus, value) Then Exit Property
            SendPropertyChanging() : _fVapourPresStatus = value : SendPropertyChanged("fVapourPresStatus")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property fAlertStatus As String
        Get
            Return _fAlertStatus
        End Get
        Set(ByVal value As String)
            ' Stored like the other status strings; no alert logic runs when it changes.
            If String.Equals(_fAlertStatus, value) Then Exit Property
            SendPropertyChanging() : _fAlertStatus = value : SendPropertyChanged("fAlertStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fDisconnection As Boolean
        Get
            Return _fDisconnection
        End Get
        Set(ByVal value As Boolean)
            ' fDisconnection is not tied to fGaugeStatus. Setting one leaves the other as it was,
            ' so both must be assigned for them to agree.
            If _fDisconnection = value Then Exit Property
            SendPropertyChanging() : _fDisconnection = value : SendPropertyChanged("fDisconnection")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fMeasureDensity As Double
        Get
            Return _fMeasureDensity
        End Get
        Set(ByVal value As Double)
            If _fMeasureDensity = value Then Exit Property
            SendPropertyChanging() : _fMeasureDensity = value : SendPropertyChanged("fMeasureDensity")
        End Set
    End Property

    <DBFieldAttribute(20)> _
    Public Property fMeasureDensityStatus As String
        Get
            Return _fMeasureDensityStatus
        End Get
        Set(ByVal value As String)
            If String.Equals(_fMeasureDensityStatus, value) Then Exit Property
            SendPropertyChanging() : _fMeasureDensityStatus = value : SendPropertyChanged("fMeasureDensityStatus")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fServoDensity As Double
        Get
            Return _fServoDensity
        End Get
        Set(ByVal value As Double)
            ' fMeasureDensity, fServoDensity and fHandObsDensity are kept side by side. None of
            ' them overwrites ObsDensity or RefDensity here.
            If _fServoDensity = value Then Exit Property
            SendPropertyChanging() : _fServoDensity = value : SendPropertyChanged("fServoDensity")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fHandObsDensity As Double
        Get
            Return _fHandObsDensity
        End Get
        Set(ByVal value As Double)
            If _fHandObsDensity = value Then Exit Property
            SendPropertyChanging() : _fHandObsDensity = value : SendPropertyChanged("fHandObsDensity")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fHandObsTem As Double
        Get
            Return _fHandObsTem
        End Get
        Set(ByVal value As Double)
            ' fHandObsTem is stored apart from ObsTemperature, and neither property updates the
            ' other.
            If _fHandObsTem = value Then Exit Property
            SendPropertyChanging() : _fHandObsTem = value : SendPropertyChanged("fHandObsTem")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fServoMeasureTime As DateTime?
        Get
            Return _fServoMeasureTime
        End Get
        Set(ByVal value As DateTime?)
            ' Equals on DateTime? treats Nothing as equal only to Nothing. Two values compare by
            ' ticks, so a difference in Kind alone raises no events. The timestamp is not set
            ' automatically when fServoDensity changes.
            If _fServoMeasureTime.Equals(value) Then Exit Property
            SendPropertyChanging() : _fServoMeasureTime = value : SendPropertyChanged("fServoMeasureTime")
        End Set
    End Property

    <DBFieldAttribute()> _
    Public Property fObsDensityTime As DateTime?
        Get
            Return _fObsDensityTime
        End Get
        Set(ByVal value As DateTime?)
            ' The caller must assign this alongside ObsDensity; nothing here stamps it.
            If _fObsDensityTime.Equals(value) Then Exit Property
            SendPropertyChanging() : _fObsDensityTime = value : SendPropertyChanged("fObsDensityTime")
        End Set
    End Property

#End Region

#Region "Property changed"
    ''' <summary>
    ''' Occurs before a change to a property value is applied. 
    ''' </summary>
    Public Event PropertyChanging(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangingEventArgs) Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Occurs after a change to a property value is applied. 
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' One shared instance is reused for every PropertyChanging raise on every LData_Tank object.
    ''' Its property name is String.Empty, so handlers learn that a change is coming but not which
    ''' property; only PropertyChanged carries the name.
    ''' </summary>
    Private Shared emptyChangingEventArgs As New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Raises the PropertyChanging event.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the delegate field VB generates for the event. It is Nothing
        ' while there are no subscribers, and then nothing is raised.
        If PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Overridable, so a derived class that overrides this method or SendPropertyChanging changes
    ''' what every setter's notification does. A fresh PropertyChangedEventArgs is built per call
    ''' with the name the setter passes.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' The check skips building the event arguments when nothing has subscribed to
        ' PropertyChanged.
        If PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If

    End Sub
#End Region
End Class

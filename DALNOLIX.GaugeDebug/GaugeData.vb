''' <summary>
''' Holds one gauge's latest readings: level, water level, temperature and density, plus arrays of
''' density, temperature and pressure meters. The constructor creates every array element, so after
''' construction no slot is Nothing. Each property tagged with GaugeDataAttribute carries a display
''' label with its unit and an EnumGaugeValueType, so a value can be picked out by reading the
''' attribute. The multi-point temperature and pressure properties store nothing of their own: they
''' read and write array elements. Setting mTem3Value and setting mTemMeter(3).mValue directly
''' therefore change the same number.
''' </summary>
Public Class GaugeData

    Public Property mGID As Guid

    ''' <summary>
    ''' _Level and _WaterLevel are Public, so code may write them directly without going through
    ''' fLevel or fWaterLevel; both routes share one storage.
    ''' </summary>
    Public _Level As Single
    <GaugeData("液位(mm)", EnumGaugeValueType.level)>
    Public Property fLevel() As Single
        Get
            Return _Level
        End Get
        Set(ByVal Value As Single)
            _Level = Value
        End Set
    End Property

    ''' <summary>
    ''' A gauge counts as not connected until something sets mConnect to True.
    ''' </summary>
    Private _connect As Boolean = False
    Public Property mConnect As Boolean
        Get
            Return _connect
        End Get
        Set(value As Boolean)
            _connect = value
        End Set
    End Property

    ''' <summary>
    ''' VB array bounds are upper indices, so this declares 10 meters, indices 0 to 9.
    ''' </summary>
    Public mDensityMeter(9) As DensityMeter

    ''' <summary>
    ''' These two single meters are separate objects, not members of the arrays below.
    ''' </summary>
    Public mAvgTemperature As New TemperatureMeter

    Public mServoDensity As New DensityMeter

    Public fGaugeAddress As Integer
    Public fTankName As String
    Public fMasterGauge As Boolean
    Public fLocalTime As DateTime


    ''' <summary>
    ''' Status characters start as "-" until a reading sets them.
    ''' </summary>
    Public mGaugeStatusChar As Char = "-"
    Public mLevelStatusChar As Char = "-"

    Public mDobberLevel As Single

    Public _WaterLevel As Single
    <GaugeData("水位(mm)", EnumGaugeValueType.waterLevel)>
    Public Property fWaterLevel() As Single
        Get
            Return _WaterLevel
        End Get
        Set(ByVal Value As Single)
            _WaterLevel = Value
        End Set
    End Property

    Public mWaterMeterStatusChar As Char = "-"
    ''' <summary>
    ''' Unlike its neighbours this one has no initializer, so it starts as the zero character rather
    ''' than "-".
    ''' </summary>
    Public mWaterLevelStatusChar As Char

    Private _Temperature As Single
    <GaugeData("温度(c)", EnumGaugeValueType.temperature)>
    Public Property fTemperature() As Single
        Get
            Return _Temperature
        End Get
        Set(ByVal Value As Single)
            _Temperature = Value
        End Set
    End Property

    Public mTemStatusChar As Char = "-"

    Public fGasAvgTem As Single
    Public fProductAvgTem As Single

    Public fAmbientTem As Single
    Public fCTSh As Single
    Public fShellTem As Single

    Public fVapourTemp As Single
    Public fVapourTempStatus As String

    Private _MeasureDensity As Single
    <GaugeData("测量密度(kg/m3)", EnumGaugeValueType.measureDensity)>
    Public Property fMeasureDensity() As Single
        Get
            Return _MeasureDensity
        End Get
        Set(ByVal Value As Single)
            _MeasureDensity = Value
        End Set
    End Property

    Public fMeasureDensityStatus As String
    Public fSPUError As String
    Public fXPUError As String

    ''' <summary>
    ''' 16 temperature meters (0 to 15) and 3 pressure meters (0 to 2); the constructor loops must
    ''' use the same upper bounds.
    ''' </summary>
    Public mTemMeter(15) As TemperatureMeter
    Public mPressMeter(2) As PressMeter


    ''' <summary>
    ''' Fills every array slot. If an array bound is raised without widening its loop, the new slots
    ''' stay Nothing and the pass-through getters below throw for them.
    ''' </summary>
    Public Sub New()
        For i = 0 To 9
            mDensityMeter(i) = New DensityMeter
        Next

        For i = 0 To 15
            mTemMeter(i) = New TemperatureMeter
        Next
        For i = 0 To 2
            ' Each pressure meter is told its own position in the array.
            mPressMeter(i) = New PressMeter(i)
        Next
    End Sub


    ''' <summary>
    ''' The enum suffixes V0 to VF map to array indices 0 to 15, while the label numbers start at 1.
    ''' For example, the property for VA reads mTemMeter(10) and its label ends in 11.
    ''' </summary>
    <GaugeData("多点温度1(c)", EnumGaugeValueType.V0)>
    Public Property mTem0Value As Double
        Get
            Return Me.mTemMeter(0).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(0).mValue = value
        End Set
    End Property

    <GaugeData("多点温度2(c)", EnumGaugeValueType.V1)>
    Public Property mTem1Value As Double
        Get
            Return Me.mTemMeter(1).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(1).mValue = value
        End Set
    End Property

    <GaugeData("多点温度3(c)", EnumGaugeValueType.V2)>
    Public Property mTem2Value As Double
        Get
            Return Me.mTemMeter(2).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(2).mValue = value
        End Set
    End Property

    <GaugeData("多点温度4(c)", EnumGaugeValueType.V3)>
    Public Property mTem3Value As Double
        Get
            Return Me.mTemMeter(3).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(3).mValue = value
        End Set
    End Property

    <GaugeData("多点温度5(c)", EnumGaugeValueType.V4)>
    Public Property mTem4Value As Double
        Get
            Return Me.mTemMeter(4).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(4).mValue = value
        End Set
    End Property

    <GaugeData("多点温度6(c)", EnumGaugeValueType.V5)>
    Public Property mTem5Value As Double
        Get
            Return Me.mTemMeter(5).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(5).mValue = value
        End Set
    End Property

    <GaugeData("多点温度7(c)", EnumGaugeValueType.V6)>
    Public Property mTem6Value As Double
        Get
            Return Me.mTemMeter(6).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(6).mValue = value
        End Set
    End Property

    <GaugeData("多点温度8(c)", EnumGaugeValueType.V7)>
    Public Property mTem7Value As Double
        Get
            Return Me.mTemMeter(7).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(7).mValue = value
        End Set
    End Property

    <GaugeData("多点温度9(c)", EnumGaugeValueType.V8)>
    Public Property mTem8Value As Double
        Get
            Return Me.mTemMeter(8).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(8).mValue = value
        End Set
    End Property

    <GaugeData("多点温度10(c)", EnumGaugeValueType.V9)>
    Public Property mTem9Value As Double
        Get
            Return Me.mTemMeter(9).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(9).mValue = value
        End Set
    End Property

    <GaugeData("多点温度11(c)", EnumGaugeValueType.VA)>
    Public Property mTemAValue As Double
        Get
            Return Me.mTemMeter(10).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(10).mValue = value
        End Set
    End Property

    <GaugeData("多点温度12(c)", EnumGaugeValueType.VB)>
    Public Property mTemBValue As Double
        Get
            Return Me.mTemMeter(11).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(11).mValue = value
        End Set
    End Property

    <GaugeData("多点温度13(c)", EnumGaugeValueType.VC)>
    Public Property mTemCValue As Double
        Get
            Return Me.mTemMeter(12).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(12).mValue = value
        End Set
    End Property

    <GaugeData("多点温度14(c)", EnumGaugeValueType.VD)>
    Public Property mTemDValue As Double
        Get
            Return Me.mTemMeter(13).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(13).mValue = value
        End Set
    End Property

    <GaugeData("多点温度15(c)", EnumGaugeValueType.VE)>
    Public Property mTemEValue As Double
        Get
            Return Me.mTemMeter(14).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(14).mValue = value
        End Set
    End Property

    <GaugeData("多点温度16(c)", EnumGaugeValueType.VF)>
    Public Property mTemFValue As Double
        Get
            Return Me.mTemMeter(15).mValue
        End Get
        Set(value As Double)
            Me.mTemMeter(15).mValue = value
        End Set
    End Property

    ''' <summary>
    ''' Only pressure meter 0 is exposed as a tagged property; meters 1 and 2 are reachable only
    ''' through mPressMeter.
    ''' </summary>
    <GaugeData("压力(kpa)", EnumGaugeValueType.P1)>
    Public Property mPress0Value As Double
        Get
            Return mPressMeter(0).mPressValue
        End Get
        Set(value As Double)
            Me.mPressMeter(0).mPressValue = value
        End Set
    End Property
End Class

''' <summary>
''' The attribute may be placed on properties or fields; in this class it is placed only on
''' properties.
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class GaugeDataAttribute
    Inherits Attribute

    Public mName As String
    Public mValueType As EnumGaugeValueType

    ''' <summary>
    ''' Both values are fixed at the point of use, as in the GaugeData attribute arguments above.
    ''' </summary>
    Sub New(ByVal pName As String, ByVal pValueType As EnumGaugeValueType)
        Me.mName = pName
        Me.mValueType = pValueType
    End Sub
End Class

''' <summary>
''' One density reading with the height it was taken at. The status bytes and time sit beside the
''' values in plain fields.
''' </summary>
Public Class DensityMeter
    Public Property mMeterHeight() As Double
    Public Property mDensityValue() As Double
    Public mDensityValueStatus As Char

    Public mMeterHeightStatus1 As Byte
    Public mMeterHeightStatus2 As Byte
    Public mMeasureTime As Date

    Public Property mRefDensity() As Double
End Class

Public Class PressMeter

    Public Property mPressValue() As Double
    Public Property mStatus As String

    ''' <summary>
    ''' The index is set once at construction and is not exposed through any member shown here.
    ''' </summary>
    Private _PressIndex As Integer

    Sub New(ByVal pIndex As Integer)
        Me._PressIndex = pIndex
    End Sub
End Class

''' <summary>
''' One temperature sensor. mValue is the number the mTemNValue properties of GaugeData pass through
''' to.
''' </summary>
Public Class TemperatureMeter

    Public _InstallHeight As Double
    Public Property mInstallHeight() As Double
        Get
            Return _InstallHeight
        End Get
        Set(ByVal Value As Double)
            _InstallHeight = Value
        End Set
    End Property

    Public mInstallMI As Double

    ''' <summary>
    ''' _Value is Public, so it can be set directly instead of through mValue; both reach the same
    ''' storage.
    ''' </summary>
    Public _Value As Double
    Public Property mValue() As Double
        Get
            Return _Value
        End Get
        Set(ByVal Value As Double)
            _Value = Value
        End Set
    End Property

    Public mLaterValue As Double

End Class

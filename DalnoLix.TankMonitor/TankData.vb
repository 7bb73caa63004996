''' <summary>
''' Parses patrol command strings and holds gauge readings for the tank monitor.
''' PatrolCommandData.parseCommand splits a string into a queue of command entries, each with an
''' interval. haveRunPriority counts an entry's own calls and returns True once per interval, so the
''' interval is measured in calls, not time. CIUPlusGaugeData builds on GaugeData, whose multi-point
''' temperature and pressure properties forward to TemperatureMeter and PressMeter objects held in
''' arrays its constructor creates. Labelled values carry a GaugeDataAttribute pairing a display
''' label with an EnumGaugeValueType member.
''' </summary>
Public Class PatrolCommandData
	Public mFullCommand As String
	Public mCommand As String
	''' <summary>
	''' Number of haveRunPriority calls per True result; parseCommand sets 1 when no digits follow
	''' the name.
	''' </summary>
	Public mInterval As Integer
	''' <summary>
	''' Counts calls since the last True; it starts at 0, so a new entry first returns True on its
	''' mInterval-th call.
	''' </summary>
	Private _IntervalCounter As Integer = 0
	''' <summary>
	''' Returns True once every mInterval calls. With mInterval 3 and the counter at 0, the first
	''' and second calls raise it to 1 and 2 and return False. The third call reaches 3, resets it
	''' to 0 and returns True. With mInterval 0 or 1 every call returns True.
	''' </summary>
	Public Function haveRunPriority() As Boolean
		' A negative counter is replaced by a random start from 0 to mInterval-1, which moves the
		' call on which the next True falls; Random.Next throws ArgumentOutOfRangeException for a
		' negative mInterval.
		If _IntervalCounter < 0 Then
			Dim randomNum As New System.Random
			_IntervalCounter = randomNum.Next(0, mInterval)
		End If
		' Incremented before the test, so the count includes the current call.
		_IntervalCounter += 1
		If _IntervalCounter >= mInterval Then
			_IntervalCounter = 0
			Return True
		End If
		Return False
	End Function

	Public Sub New(ByVal pFullCommand As String, ByVal pCommand As String, ByVal pInterval As Integer)
		mFullCommand = pFullCommand
		mCommand = pCommand
		mInterval = pInterval
	End Sub


	''' <summary>
	''' Builds the queue in input order from each "name," or "name(n)," item; an empty string gives
	''' an empty queue and Nothing makes Regex.Match throw ArgumentNullException.
	''' </summary>
	Public Shared Function parseCommand(ByVal pCommand As String) As Queue(Of PatrolCommandData)
		Dim ReturnQueue As New Queue(Of PatrolCommandData)
		' Each item needs a trailing comma: in "A(3),B,C" the items A (interval 3) and B (interval
		' 1) match but C does not. \w+ is greedy and includes digits, so "A12," gives the name A12
		' with interval 1. Both parentheses are optional, so "A(3," still gives interval 3. Text
		' that does not fit is passed over, because Match searches forward from each position.
		Dim matchs As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(pCommand, "(\w+)\(?(\d*)\)?,", System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace)
		Dim tempPatrolCommand As PatrolCommandData
		Do While matchs.Success
			' An empty group 2 means no digits were given, so the interval defaults to 1.
			If String.IsNullOrEmpty(matchs.Groups(2).Value) Then
				tempPatrolCommand = New PatrolCommandData(matchs.Value, matchs.Groups(1).Value, 1)
			Else
				' CInt throws OverflowException when the digit run exceeds the Integer range; an
				' explicit "(0)" gives interval 0, and haveRunPriority then returns True on every
				' call.
				tempPatrolCommand = New PatrolCommandData(matchs.Value, matchs.Groups(1).Value, CInt(matchs.Groups(2).Value))
			End If
			tempPatrolCommand.mCommand = matchs.Groups(1).Value
			If String.IsNullOrEmpty(tempPatrolCommand.mCommand) Then
				matchs = matchs.NextMatch()
				Continue Do
			Else
				tempPatrolCommand.mFullCommand = matchs.Value
				If String.IsNullOrEmpty(matchs.Groups(2).Value) OrElse IsNumeric(matchs.Groups(2).Value) = False Then
					tempPatrolCommand.mInterval = 1
				Else
					tempPatrolCommand.mInterval = CInt(matchs.Groups(2).Value)
				End If
				ReturnQueue.Enqueue(tempPatrolCommand)
			End If
			' Moves to the next item after this match; the loop ends when no further
			' comma-terminated item is found.
			matchs = matchs.NextMatch()
		Loop
		Return ReturnQueue
	End Function
End Class
''' <summary>
''' Extends GaugeData with corrected volumes, density, mass and flow; each property carries a
''' GaugeDataAttribute pairing its display label with an EnumGaugeValueType member.
''' </summary>
Public Class CIUPlusGaugeData
	Inherits GaugeData

	''' <summary>
	''' RefDensity starts at 1000 and VCF at 1.0 from their initialisers; every other figure here
	''' starts at 0 until set.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub
	'标准密度
	<GaugeDataAttribute("标准密度(kg/m3)", DalnoLix.ShareModule.EnumGaugeValueType.refDensity)> _
	Public Property RefDensity As Double = 1000.0
	'体积修正系数
	<GaugeDataAttribute("体积修正系数(VCF)", DalnoLix.ShareModule.EnumGaugeValueType.vcf)> _
	Public Property VCF As Double = 1.0
	'Gross Total Volume
	<GaugeDataAttribute("毛总体积GTOV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.gtov)> _
	Public Property GTOV As Double
	'Hydrostatic
	<GaugeDataAttribute("静压修正体积(m3)", DalnoLix.ShareModule.EnumGaugeValueType.hyCorrectionVol)> _
	Public Property HYCorrectionVol As Double
	<GaugeDataAttribute("总体积TOV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.tov)> _
	Public Property TOV As Double
	<GaugeDataAttribute("水体积(m3)", DalnoLix.ShareModule.EnumGaugeValueType.waterVolume)> _
	Public Property WaterVolume As Double
	'Gross Observed Volume 观测到的实际体积
	<GaugeDataAttribute("产品体积GOV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.gov)> _
	Public Property GOV As Double
	'Gross Standard Volume 标准体积
	<GaugeDataAttribute("产品标准体积GSV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.gsv)> _
	Public Property GSV As Double
	'Total Gross standard Volume 总标示面体积
	<GaugeDataAttribute("产品总标准净体积TGSV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.tgsv)> _
	Public Property TGSV As Double
	<GaugeDataAttribute("可用空容(m3)", DalnoLix.ShareModule.EnumGaugeValueType.avaiableRoom)> _
	Public Property AvaiableRoom As Double
	<GaugeDataAttribute("可用产品(m3)", DalnoLix.ShareModule.EnumGaugeValueType.avaiableProduct)> _
	Public Property fAvaiableProduct As Double
	<GaugeDataAttribute("瞬时流量(m3/h)", DalnoLix.ShareModule.EnumGaugeValueType.flow)> _
	Public Property Flow As Double
	<GaugeDataAttribute("空气中质量(T)", DalnoLix.ShareModule.EnumGaugeValueType.massInAir)> _
	Public Property MassInAir As Double
	<GaugeDataAttribute("真空中质量(T)", DalnoLix.ShareModule.EnumGaugeValueType.totalMass)> _
	Public Property TotalMass As Double
	<GaugeDataAttribute("视密度(kg/m3)", DalnoLix.ShareModule.EnumGaugeValueType.obsDensity)> _
	Public Property obsDensity As Double
	<GaugeDataAttribute("视温度(℃)", DalnoLix.ShareModule.EnumGaugeValueType.obsTem)> _
	Public Property obsTempertature As Double
End Class

''' <summary>
''' Holds one density reading: the height it was taken at, status codes for the value and the
''' height, the measurement time and a reference density. It has no logic, so callers fill and read
''' the members directly.
''' </summary>
Public Class DensityMeter
	Public Property mMeterHeight As Double
	Public Property mDensityValue As Double
	Public mDensityValueStatus As Char
	Public mMeterHeightStatus1 As Byte
	Public mMeterHeightStatus2 As Byte
	Public mMeasureTime As DateTime
	'标准密度
	Public Property mRefDensity As Double
End Class


' A copy of the fuller GaugeData in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' Base gauge record. Level, water level, temperature and measured density are attributed
''' properties over backing fields. Multi-point temperatures and pressures are properties that read
''' and write elements of fixed meter arrays filled by the constructor. The block compiles only when
''' the CopyOutOfBuild symbol is defined.
''' </summary>
Public Class GaugeData
  Inherits Lorvinix.DBProxy.DBFacade.EntityBase
  'Local Data information

  Public _Level As Double

  'Level related information
  <GaugeDataAttribute("液位(mm)", DalnoLix.ShareModule.EnumGaugeValueType.level)> _
  Public Property fLevel As Double
  Get
    Return _Level
  End Get
  Set(ByVal Value As Double)
    _Level = Value
  End Set
  End Property
  ''' <summary>
  ''' An upper bound of 9 gives ten DensityMeter slots, each created in New.
  ''' </summary>
  Public mDensityMeter(9) As DensityMeter
  Public mAvgTemperature As New TemperatureMeter
  Public mServoDensity As New DensityMeter

  ''' <summary>
  ''' Sixteen slots, indices 0 to 15, read and written by mTem0Value through mTemFValue.
  ''' </summary>
  Public mTemMeter(15) As TemperatureMeter
  ''' <summary>
  ''' Three slots; only index 0 (mPress1Value) and index 2 (mPress3Value) have wrapper properties.
  ''' </summary>
  Public mPressMeter(2) As PressMeter  '浮球板压力
  Public fGaugeAddress As Integer

  Public fTankName As String

  Public fMasterGauge As Boolean
  Public fLocalTime As DateTime

  ''' <summary>
  ''' Public, so writing it directly has the same effect as the mConnect setter.
  ''' </summary>
  Public _connect As Boolean = False
  Public Property mConnect As Boolean
  Get
    Return _connect
  End Get
  Set(ByVal Value As Boolean)
    _connect = Value
  End Set
  End Property
  '(0ｘ00 = 正常，0ｘ01 = 故障，0ｘ02 = 报警，0ｘ04 = 出错，0ｘ08 = 停止，
  '0ｘ10 = 移动，0ｘ20 = 通讯失败，0ｘ40 = 正在标定)
  Public mGaugeStatusChar As Char = "-"
  Public mLevelStatusChar As Char = "-"
  '浮球液位
  Public mDobberLevel As Double

#Region "磁致伸缩原始状态"
  <GaugeDataAttribute("水位(mm)", DalnoLix.ShareModule.EnumGaugeValueType.waterLevel)> _
  Public Property fWaterLevel As Double
  Get
    Return _WaterLevel
  End Get
  Set(ByVal value As Double)
    _WaterLevel = value
  End Set
  End Property

  ''' <summary>
  ''' Backing field for fWaterLevel; it is public, so it can be set without going through the
  ''' property.
  ''' </summary>
  Public _WaterLevel As Double
  Public mWaterMeterStatusChar As Char = "-"
  Public mWaterLevelStatusChar As Char

  Public mTemStatusChar As Char = "-"

  <GaugeDataAttribute("温度(c)", DalnoLix.ShareModule.EnumGaugeValueType.temperature)> _
  Public Property fTemperature As Double
    Get
      Return _Temperature
    End Get
    Set(ByVal Value As Double)
      _Temperature = Value
    End Set
  End Property
  ''' <summary>
  ''' Dim at class level makes this backing field Private, unlike _Level and _WaterLevel.
  ''' </summary>
  Dim _Temperature As Double
#End Region
  Public fGasAvgTem As Double
  Public fProductAvgTem As Double

  Public fAmbientTem As Double

  Public fCTSh As Double
  '儲罐最底的溫度
  Public fShellTem As Double
  '蒸汽溫度，來計算密度用的
  Public fVapourTemp As Double

  Public fVapourTempStatus As String
  Public fMeasureDensityStatus As String


  <GaugeDataAttribute("测量密度(kg/m3)", DalnoLix.ShareModule.EnumGaugeValueType.measureDensity)> _
  Public Property fMeasureDensity As Double
	  Get
		  Return _MeasureDensity
	  End Get
	  Set(ByVal Value As Double)
		  _MeasureDensity = Value
	  End Set
  End Property
	Dim _MeasureDensity As Double

  Public fSPUError As String
  Public fXPUError As String
  <GaugeDataAttribute("多点温度1(c)", DalnoLix.ShareModule.EnumGaugeValueType.V0)> _
  Public Property mTem0Value() As Double
    Get
      ' Indexes mTemMeter without a check, so it needs New to have filled every slot; the same
      ' holds for each multi-point temperature and pressure property below.
      Return Me.mTemMeter(0).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(0).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度2(c)", DalnoLix.ShareModule.EnumGaugeValueType.V1)> _
 Public Property mTem1Value() As Double
    Get
      Return Me.mTemMeter(1).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(1).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度3(c)", DalnoLix.ShareModule.EnumGaugeValueType.V2)> _
Public Property mTem2Value() As Double
    Get
      Return Me.mTemMeter(2).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(2).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度4(c)", DalnoLix.ShareModule.EnumGaugeValueType.V3)> _
Public Property mTem3Value() As Double
    Get
      Return Me.mTemMeter(3).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(3).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度5(c)", DalnoLix.ShareModule.EnumGaugeValueType.V4)> _
Public Property mTem4Value() As Double
    Get
      Return Me.mTemMeter(4).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(4).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度6(c)", DalnoLix.ShareModule.EnumGaugeValueType.V5)> _
Public Property mTem5Value() As Double
    Get
      Return Me.mTemMeter(5).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(5).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度7(c)", DalnoLix.ShareModule.EnumGaugeValueType.V6)> _
Public Property mTem6Value() As Double
    Get
      Return Me.mTemMeter(6).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(6).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度8(c)", DalnoLix.ShareModule.EnumGaugeValueType.V7)> _
Public Property mTem7Value() As Double
    Get
      Return Me.mTemMeter(7).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(7).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度9(c)", DalnoLix.ShareModule.EnumGaugeValueType.V8)> _
Public Property mTem8Value() As Double
    Get
      Return Me.mTemMeter(8).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(8).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度10(c)", DalnoLix.ShareModule.EnumGaugeValueType.V9)> _
Public Property mTem9Value() As Double
    Get
      Return Me.mTemMeter(9).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(9).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度11(c)", DalnoLix.ShareModule.EnumGaugeValueType.VA)> _
Public Property mTemAValue() As Double
    Get
      ' Properties A to F map to array indices 10 to 15, matching enum members VA to VF.
      Return Me.mTemMeter(10).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(10).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度12(c)", DalnoLix.ShareModule.EnumGaugeValueType.VB)> _
Public Property mTemBValue() As Double
    Get
      Return Me.mTemMeter(11).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(11).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度13(c)", DalnoLix.ShareModule.EnumGaugeValueType.VC)> _
Public Property mTemCValue() As Double
    Get
      Return Me.mTemMeter(12).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(12).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度14(c)", DalnoLix.ShareModule.EnumGaugeValueType.VD)> _
Public Property mTemDValue() As Double
    Get
      Return Me.mTemMeter(13).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(13).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度15(c)", DalnoLix.ShareModule.EnumGaugeValueType.VE)> _
Public Property mTemEValue() As Double
    Get
      Return Me.mTemMeter(14).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(14).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("多点温度16(c)", DalnoLix.ShareModule.EnumGaugeValueType.VF)> _
Public Property mTemFValue() As Double
    Get
      Return Me.mTemMeter(15).mValue
    End Get
    Set(ByVal Value As Double)
      Me.mTemMeter(15).mValue = Value
    End Set
  End Property
  <GaugeDataAttribute("罐底压力(kpa)", DalnoLix.ShareModule.EnumGaugeValueType.P1)> _
Public Property mPress1Value() As Double
    Get
      ' Uses index 0; index 1 of mPressMeter has no property in this class.
      Return Me.mPressMeter(0).mPressValue
    End Get
    Set(ByVal Value As Double)
      Me.mPressMeter(0).mPressValue = Value
    End Set
  End Property
  <GaugeDataAttribute("气相压力(kpa)", DalnoLix.ShareModule.EnumGaugeValueType.P3)> _
Public Property mPress3Value() As Double
    Get
      Return Me.mPressMeter(2).mPressValue
    End Get
    Set(ByVal Value As Double)
      Me.mPressMeter(2).mPressValue = Value
    End Set
  End Property
  ''' <summary>
  ''' Must run before any meter property is used, because the arrays are declared with bounds but
  ''' hold Nothing until these loops create each element.
  ''' </summary>
  Public Sub New()
    Dim i As Integer
    For i = 0 To 9
      mDensityMeter(i) = New DensityMeter
    Next
    For i = 0 To 15
      mTemMeter(i) = New TemperatureMeter
    Next
    For i = 0 To 2
      ' Each PressMeter is given its own array index as its constructor argument.
      mPressMeter(i) = New PressMeter(i)
    Next
  End Sub
End Class
#End If


' A copy of the fuller GaugeDataAttribute in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' Allowed on properties and fields; keeps a display label and an EnumGaugeValueType in public
''' fields for code that reads the attributes.
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>  _
Public Class GaugeDataAttribute
	Inherits Attribute

	Sub New(ByVal pName As String, ByVal pValueType As DalnoLix.ShareModule.EnumGaugeValueType )
		Me.mName = pName
		Me.mValueType = pValueType
	End Sub
	Public mName As String
	Public mValueType As DalnoLix.ShareModule.EnumGaugeValueType
End Class
#End If

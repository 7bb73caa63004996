' Represents one point of a gauge's multi-point temperature sensor, identified by gauge GID and
' position index and mapped to the TM_Gauge_MultiTemperature table. Install height and value are
' stored in public fields behind the interface properties. The gauge-level readings shown
' alongside the point come from an optional mContextGauge. Items sort by index through CompareTo.
Imports Lorvinix.DBProxy.DBArmor
Imports Newtonsoft.Json
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.TankMonitor

<JsonObject(MemberSerialization.OptIn), DBTable("TM_Gauge_MultiTemperature", "Multi Temperature")>
Partial Public Class MultiTemperatureItem
    Inherits EntityBase
    Implements IComparable(Of MultiTemperatureItem)
    Implements IMultiTemperatureItemHostView

    Public Sub New()
    End Sub

    ''' <summary>
    ''' GaugeDataExtend.initTemperatureList uses this constructor to create missing points, with
    ''' pIndex continuing from the list's existing count.
    ''' </summary>
    Public Sub New(pGaugeGID As Guid, pIndex As Integer)
        fGaugeGID = pGaugeGID
        fIndex = pIndex
    End Sub
    Public Property fGaugeGID As Guid Implements IMultiTemperatureItemHostView.fGaugeGID
    Public Property fIndex As Integer Implements IMultiTemperatureItemHostView.fIndex

    ''' <summary>
    ''' These public backing fields can be read and written directly as well as through
    ''' mInstallHeight and mValue.
    ''' </summary>
    Public _InstallHeight As Decimal?
    Public _TemValue As Decimal?

    Public Property mInstallHeight As Decimal? Implements IMultiTemperatureItemHostView.mInstallHeight
        Get
            Return _InstallHeight
        End Get
        Set(value As Decimal?)
            _InstallHeight = value
        End Set
    End Property

    Public Property mValue As Decimal? Implements IMultiTemperatureItemHostView.mValue
        Get
            Return _TemValue
        End Get
        Set(value As Decimal?)
            _TemValue = value
        End Set
    End Property

    ''' <summary>
    ''' An optional gauge that supplies the read-only display properties below. While it is unset,
    ''' each of them returns an empty string or Nothing, so the item can be shown before a gauge is
    ''' attached.
    ''' </summary>
    Public mContextGauge As IGaugeTemperatureInfo

    <SRDisplayName(GetType(RSTankGaugeEntity), "rsGaugeName")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsGaugeInfo")>
    Public ReadOnly Property mGaugeName As String
        Get
            If mContextGauge Is Nothing Then Return String.Empty Else Return mContextGauge.mGaugeName
        End Get
    End Property

    <SRDisplayName(GetType(RSTankGaugeEntity), "rsLevelWithUnit")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsGaugeInfo")>
    Public ReadOnly Property mLevel As Double?
        Get
            If mContextGauge Is Nothing Then Return Nothing Else Return mContextGauge.mLevel
        End Get
    End Property

    <SRDisplayName(GetType(RSTankGaugeEntity), "rsAvgTemperatureWithUnit")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsMainInfo")>
    Public ReadOnly Property mAvgTemperature As Double?
        Get
            If mContextGauge Is Nothing Then Return Nothing Else Return mContextGauge.mAvgTemperature
        End Get
    End Property

    <SRReplaceDisplayName(GetType(RSTankGaugeEntity), "{rsGasAvgTemperature}({rsTemperatureDefaultUnit})")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsMainInfo")>
    Public ReadOnly Property mVapourTemp As Double?
        Get
            If mContextGauge Is Nothing Then Return Nothing Else Return mContextGauge.mVapourTemp
        End Get
    End Property

    <SRDisplayName(GetType(RSTankGaugeEntity), "rsMeasureTime")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsMainInfo")>
    Public ReadOnly Property mMultiTemTime As Date?
        Get
            If mContextGauge Is Nothing Then Return Nothing Else Return mContextGauge.mMultiTemTime
        End Get
    End Property

    Public Function CompareTo(other As MultiTemperatureItem) As Integer Implements IComparable(Of MultiTemperatureItem).CompareTo
        ' Orders by position index only and ignores the gauge GID. Passing Nothing throws because
        ' other.fIndex is read.
        Return fIndex.CompareTo(other.fIndex)
    End Function

End Class

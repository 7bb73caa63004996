' Holds one row of servo multi-density data for one gauge: a meter height, a density value and
' their status fields, keyed by the gauge GID and a position index. Items sort by fIndex alone
' through CompareTo. The four read-only display properties add nothing of their own; each reads
' through to mContextGauge and yields an empty value until a caller attaches that gauge context.
' None of the members declared here carry JsonProperty, so opt-in JSON serialization leaves them
' all out.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModule
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.TankMonitor

<DBTable("TM_Gauge_ServoMultiDensity", "")>
<JsonObject(MemberSerialization.OptIn)>
Public Class ServoDensityItem
    Inherits Lorvinix.DBProxy.DBArmor.EntityBase
    Implements System.IComparable(Of ServoDensityItem)
    Implements DalnoLix.Contracts.TankMonitor.IServoDensityItemHostView

    Public Property fGaugeGID As Guid Implements DalnoLix.Contracts.TankMonitor.IServoDensityItemHostView.fGaugeGID
    Public Property fIndex As Integer Implements DalnoLix.Contracts.TankMonitor.IServoDensityItemHostView.fIndex

    Public Property mMeterHeight As Decimal? Implements DalnoLix.Contracts.TankMonitor.IServoDensityItemHostView.mMeterHeight
    Public Property mDensityValue As Decimal? Implements DalnoLix.Contracts.TankMonitor.IServoDensityItemHostView.mDensityValue
    Public Property mDensityValueStatus As String Implements DalnoLix.Contracts.TankMonitor.IServoDensityItemHostView.mDensityValueStatus
    Public Property mMeterHeightStatus1 As Integer? Implements DalnoLix.Contracts.TankMonitor.IServoDensityItemHostView.mMeterHeightStatus1
    Public Property mMeterHeightStatus2 As Integer? Implements DalnoLix.Contracts.TankMonitor.IServoDensityItemHostView.mMeterHeightStatus2

    ''' <summary>
    ''' Compares fIndex only, so two items from different gauges with the same index compare as
    ''' equal, and a sort of mixed gauges interleaves them by index.
    ''' </summary>
    Public Function CompareTo(other As ServoDensityItem) As Integer Implements IComparable(Of ServoDensityItem).CompareTo
        Return Me.fIndex.CompareTo(other.fIndex)
    End Function

    ''' <summary>
    ''' A public field, not a stored column, set by the caller; every one of the gauge-level
    ''' properties below reads through it, so it must be assigned before those values show anything.
    ''' </summary>
    Public mContextGauge As IGaugeDensityInfo

    ''' <summary>
    ''' Leaves fGaugeGID as Guid.Empty and fIndex as 0 until they are assigned.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets only the two identifying fields; every measured value stays Nothing until it is set.
    ''' </summary>
    Public Sub New(pGaugeGID As Guid, pIndex As Integer)
        fGaugeGID = pGaugeGID
        fIndex = pIndex
    End Sub

    <SRDisplayName(GetType(RSTankGaugeEntity), "rsGaugeName")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsGaugeInfo")>
    Public ReadOnly Property mGaugeName As String
        Get
            ' Yields String.Empty rather than Nothing when no gauge is attached, so string
            ' consumers never see a null name.
            If mContextGauge Is Nothing Then Return String.Empty
            Return mContextGauge.mGaugeName
        End Get
    End Property

    <SRReplaceDisplayName(GetType(RSTankGaugeEntity), "{rsLevel}({rsLengthDefaultUnit})")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsGaugeInfo")>
    Public ReadOnly Property mLevel As Decimal?
        Get
            ' Nothing here means no gauge context, which a display cannot tell apart from a gauge
            ' that has no level.
            If mContextGauge Is Nothing Then Return Nothing
            Return mContextGauge.mLevel
        End Get
    End Property


    <SRReplaceDisplayName(GetType(RSTankGaugeEntity), "{rsServoAvgDensity}({rsDensityDefaultUnit})")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsMainInfo")>
    Public ReadOnly Property mServoDensity As Decimal?
        Get
            ' Same pass-through as mLevel: Nothing when detached, else the gauge's servo average
            ' density.
            If mContextGauge Is Nothing Then Return Nothing
            Return mContextGauge.mServoDensity
        End Get
    End Property

    <SRDisplayName(GetType(RSTankGaugeEntity), "rsMeasureTime")>
    <SRCategory(GetType(RSTankGaugeEntity), "rsMainInfo")>
    Public ReadOnly Property mServoDensityTime As Date?
        Get
            ' Nothing when detached, else the time of the gauge's servo density reading.
            If mContextGauge Is Nothing Then Return Nothing
            Return mContextGauge.mServoDensityTime
        End Get
    End Property


End Class

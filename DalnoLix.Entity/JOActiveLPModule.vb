''' <summary>
''' Level-and-value pair with a remark, serialized to JSON. Under OptIn, only the three JsonProperty
''' members are written, and their display names come from RSTankGaugeEntity resource keys.
''' </summary>
<Serializable, Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class JOActiveLPModule
    Implements IComparable(Of JOActiveLPModule)
    
    <Newtonsoft.Json.JsonProperty()>
    <Lorvinix.ShareModule.SRDisplayName(GetType(RSTankGaugeEntity), "rJOActiveLPModule_mLevel")>
    Public Property mLevel As Integer

    <Newtonsoft.Json.JsonProperty()>
    <Lorvinix.ShareModule.SRDisplayName(GetType(RSTankGaugeEntity), "rJOActiveLPModule_mLP")>
    Public Property mLP As Double

    <Newtonsoft.Json.JsonProperty()>
    <Lorvinix.ShareModule.SRDisplayName(GetType(RSTankGaugeEntity), "rRemark")>
    Public Property mRemark As String

    ''' <summary>
    ''' Orders by mLevel ascending and ignores mLP and mRemark, so two entries with equal levels
    ''' compare as 0.
    ''' </summary>
    Public Function CompareTo(other As JOActiveLPModule) As Integer Implements IComparable(Of JOActiveLPModule).CompareTo
        Return Me.mLevel.CompareTo(other.mLevel)
    End Function
End Class

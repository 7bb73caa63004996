' Holds extra values in JSON opt-in mode, so only members marked JsonProperty are written or read.
' TankDataExtend carries impurity volume, impurity mass and gross mass as nullable decimals, plus
' a nested EnrafGPUExtendCommand with one string and several nullable readings; mLP is paired with
' its timestamp mLPTime. Each shown property takes its display label from a key in the
' RSTankGaugeEntity resource.
Imports Newtonsoft.Json
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModule

<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class TankDataExtend
    Inherits ExtendBase
    <JsonProperty()>
    Public Property mEnrafGPUExtendCommand As EnrafGPUExtendCommand
    Public Sub New()
        MyBase.New
        ' Creating the nested object here means a freshly built instance never holds Nothing in
        ' this property, and a JSON payload that omits the property leaves this default in place.
        Me.mEnrafGPUExtendCommand = New EnrafGPUExtendCommand()
    End Sub

    ''' <summary>
    ''' Nullable decimals keep an unset value apart from zero.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rImpurityVolume")>
    <JsonProperty()>
    Public Property mImpurityVolume As Decimal?

    <SRDisplayName(GetType(RSTankGaugeEntity), "rImpurityMass")>
    <JsonProperty()>
    Public Property mImpurityWeight As Decimal?

    <SRDisplayName(GetType(RSTankGaugeEntity), "rGrossMass")>
    <JsonProperty()>
    Public Property mGrossWeight As Decimal?
End Class


''' <summary>
''' Opt-in mode means a new property must carry JsonProperty, or it is silently left out of the
''' JSON.
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class EnrafGPUExtendCommand
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsEnrafGPUExtendCommand_mQ1")>
    <JsonProperty()>
    Public Property mQ1 As String
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsEnrafGPUExtendCommand_mLP")>
    <JsonProperty()>
    Public Property mLP As Double?
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsEnrafGPUExtendCommand_mLPTime")>
    <JsonProperty()>
    Public Property mLPTime As Date?
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsEnrafGPUExtendCommand_mLG")>
    <JsonProperty()>
    Public Property mLG As Double?
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsEnrafGPUExtendCommand_mRG")>
    <JsonProperty()>
    Public Property mRG As Double?
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsEnrafGPUExtendCommand_mRF")>
    <JsonProperty()>
    Public Property mRF As Double?
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsEnrafGPUExtendCommand_mLM")>
    <JsonProperty()>
    Public Property mLM As Double?
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsEnrafGPUExtendCommand_mLN")>
    <JsonProperty()>
    Public Property mLN As Double?
    Public Sub New()
        MyBase.New()
    End Sub
End Class

' Holds extra gauge readings: density profile, temperature profile and gauge status codes, each
' with a timestamp, plus the temperature element count and a scan switch.
Imports Newtonsoft.Json
''' <summary>
''' Opt-in serialization means only properties marked JsonProperty are written to or read from JSON.
''' </summary>
<Serializable, JsonObject(MemberSerialization.OptIn)> _
Public Class GaugeDataExtendForCIU888

    '--------------------------------------------
    '--- The followings are usedful properties
    '--------------------------------------------

    <JsonProperty>
    Public Property mDensityProfileDataStatus As Integer
    <JsonProperty>
    Public Property mDensityProfileDataStatusTime As Date = Date.MinValue

    <JsonProperty>
    Public Property mTemperatureProfileDataStatus As Integer
    <JsonProperty>
    Public Property mMultitemperatureNumberOfElements As Integer = 16
    <JsonProperty>
    Public Property mTemperatureProfileDataStatusTime As Date
    ''' <summary>
    ''' 0 开启多温区扫描；1 关闭多温区扫描
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty>
    Public Property mTemperatureProfilesScanEnable As Integer

    '罐状态
    <JsonProperty>
    Public Property mGaugeStatus As Integer
    <JsonProperty>
    Public Property mGaugeStatusTime As Date

End Class

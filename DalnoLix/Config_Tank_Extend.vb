' Holds extra tank settings that are serialized to JSON by opt-in; only mPitchVCFTableClass is
' serialized, and it starts at 1.
Imports System.ComponentModel
Imports Lorvinix.DBProxy
Imports Newtonsoft.Json

<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class Config_Tank_Extend
    Inherits ExtendBase
    Sub New()
        mPitchVCFTableClass = 1
    End Sub
    <DisplayName("沥青VCF计算方法"), JsonProperty()>
    Public Property mPitchVCFTableClass As Integer

End Class

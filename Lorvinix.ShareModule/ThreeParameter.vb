' Holds three typed values as the properties of the IThreeValue contract, set either after
' construction or through the three-argument constructor. Opt-in Json.NET serialisation covers
' exactly these three properties.
Imports Newtonsoft.Json
Imports Lorvinix.Contracts.Share

Namespace Lorvinix.ShareModule
    ''' <summary>
    ''' 持有3个参数, Json可用
    ''' </summary>
    <Serializable(), JsonObject(MemberSerialization.OptIn)>
    Public Class ThreeParameter(Of T1, T2, T3)
        Implements IThreeValue(Of T1, T2, T3)

        ''' <summary>
        ''' Each property needs its own JsonProperty mark, because under OptIn an unmarked member is
        ''' skipped.
        ''' </summary>
        <JsonProperty()>
        Public Property mValue1 As T1 Implements IThreeValue(Of T1, T2, T3).mValue1
        <JsonProperty()>
        Public Property mValue2 As T2 Implements IThreeValue(Of T1, T2, T3).mValue2
        <JsonProperty()>
        Public Property mValue3 As T3 Implements IThreeValue(Of T1, T2, T3).mValue3

        Public Sub New()
        End Sub
        Public Sub New(pValue1 As T1, pValue2 As T2, pValue3 As T3)
            Me.mValue1 = pValue1
            Me.mValue2 = pValue2
            Me.mValue3 = pValue3
        End Sub
    End Class
End Namespace

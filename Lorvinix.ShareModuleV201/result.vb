' Outcome enums with fixed distinct numeric values, marked serializable and tagged for
' Newtonsoft.Json opt-in serialization.
Imports Newtonsoft.Json

<Serializable()> <JsonObject(MemberSerialization.OptIn)>
Public Enum EMYesNo
    resultUnknown = 2
    resultYes = 8
    resultNo = 16
End Enum

<Serializable()> <JsonObject(MemberSerialization.OptIn)>
Public Enum EMSuccessFail
    resultFail = 4
    resultSuccess = 8
    resultDoNothing = 16
End Enum

<Serializable()> <JsonObject(MemberSerialization.OptIn)>
Public Enum EMOKCancel
    resultLater = 2
    resultOK = 8
    resultCancel = 16
End Enum

''' <summary>
''' Unlike the other enums, this one has just two members, valued 1 and 2.
''' </summary>
<Serializable()> <JsonObject(MemberSerialization.OptIn)>
Public Enum EMProcessResult
    resultEnd = 1
    resultContinue = 2
End Enum

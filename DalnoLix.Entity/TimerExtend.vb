' Holds a timer's extra settings as a chain of three classes, each adding JSON-serialised options
' to its parent. ETUserTimer.mExtend is typed TimerExtendBase, so any of these classes can be held
' there.
Imports Lorvinix.DBProxy
Imports System.ComponentModel.Composition
Imports Newtonsoft.Json
''' <summary>
''' Only members marked JsonProperty are serialised, because of OptIn.
''' </summary>
<JsonObject(MemberSerialization.OptIn)>
Public Class TimerExtendBase
    Inherits ExtendBase
    <JsonProperty()> Public Property mdelayBeginForGMode As Boolean 'G模式下延迟启动
    <JsonProperty()> Public Property mRunWhenBeginTime As Boolean
    <JsonProperty()> Public Property mBeginTimeMinute As Integer
End Class
<JsonObject(MemberSerialization.OptIn)>
Public Class GaugeMissionTimerExtend : Inherits TimerExtendBase
    <JsonProperty()> Public Property mStopWhenTankBusy As Boolean
    <JsonProperty()> Public Property mShowBoxMessageWhenStop As Boolean
End Class
<JsonObject(MemberSerialization.OptIn)>
Public Class ManualListCommandTimerExtendBase
    Inherits GaugeMissionTimerExtend
    ''' <summary>
    ''' This has no initializer, so it stays Nothing until it is set or deserialised.
    ''' </summary>
    <JsonProperty()> Public Property mCommandList As List(Of String)
End Class

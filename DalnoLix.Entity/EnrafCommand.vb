' Holds one gauge polling command with its scheduling settings and derives the kind of gauge value
' it reads from the command text. Setting mCommand runs parseCommand and then raises eChanged,
' both before the new text is stored. A scheduler can use arriveTime, which counts calls against
' mInterval, or arriveTimeForHour, which compares the hours elapsed since mLastExecuteTime with
' mInterval. Opt-in JSON mode serializes only members marked JsonProperty.
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.TankMonitor
Imports EnumGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType

<Serializable, JsonObject(MemberSerialization.OptIn)>
Partial Public Class EnrafCommand

#Region "Properities"

    ''' <summary>
    ''' Not serialized; it is set again from the command text when mCommand changes, or given
    ''' directly by the three-argument constructor.
    ''' </summary>
    Public Property mGaugeValueType As EnumGaugeValueType

    Public Event eChanged As EventHandler(Of ValueChangedEventArgs(Of String))

    Private _Command As String = String.Empty

    <SRDisplayName(GetType(RSTankGaugeEntity), "rCmd"), JsonProperty>
    Public Property mCommand As String
        Get
            Return _Command
        End Get
        Set(ByVal value As String)
            ' VB string comparison treats Nothing and an empty string as equal, so neither one
            ' triggers parsing or an event against an empty command.
            If value <> _Command Then
                Me.parseCommand(value)
                ' Handlers receive the old value, then the new one, and mCommand still returns the
                ' old text while they run.
                RaiseEvent eChanged(Me, New ValueChangedEventArgs(Of String)(New TwoValue(Of String)(_Command, value)))
            End If
            _Command = value
        End Set
    End Property

    Public Shared ReadOnly Property displayMember() As String
        Get
            Return "mCommand"
        End Get
    End Property

    Public Shared ReadOnly Property valueMember() As String
        Get
            Return "mCommand"
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return mCommand
    End Function

    <SRDisplayName(GetType(RSTankGaugeEntity), "rPeriodInterval"), JsonProperty>
    Public Property mInterval As Integer

    <SRDisplayName(GetType(RSTankGaugeEntity), "rContinuousCmd"), JsonProperty>
    Public Property mRunContinuously As Boolean

    <SRDisplayName(GetType(RSTankGaugeEntity), "rFollowedCmd"), JsonProperty>
    Public Property mRunAfter As String

    Private _IntervalCounter As Integer = 0

    ''' <summary>
    ''' The constructors preset the counter to mInterval, so the first call returns true. For
    ''' example, mInterval 3 gives true, false, false, true. An interval of 1 or less returns true
    ''' on every call.
    ''' </summary>
    Public Function arriveTime() As Boolean
        Me._IntervalCounter += 1
        If Me._IntervalCounter >= mInterval Then
            _IntervalCounter = 0
            Return True
        Else
            Return False
        End If
    End Function

    Public Function arriveTimeForHour() As Boolean
        ' CInt rounds to the nearest whole number, so 1.5 elapsed hours count as 2. This method
        ' does not update mLastExecuteTime, so it keeps returning true until that property
        ' changes.
        Dim f As Integer = CInt(DateTime.Now.Subtract(mLastExecuteTime).TotalHours)
        If f >= mInterval Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Constructor"

    Public Sub New()
        Me.mCommand = ""
        Me.mInterval = 1
        Me.mGaugeValueType = EnumGaugeValueType.Undefined
        Me._IntervalCounter = 1
        Me.mLastExecuteTime = DateTime.Now
    End Sub

    Public Sub New(pCommand As String, pInterval As Integer)
        Me.mCommand = pCommand
        Me.mInterval = pInterval
        Me._IntervalCounter = pInterval
        Me.mLastExecuteTime = DateTime.Now
    End Sub

    Protected Overridable Sub parseCommand(pCommand As String)
        If String.IsNullOrEmpty(pCommand) Then
            Me.mGaugeValueType = EnumGaugeValueType.Undefined
            Return
        End If
        Select Case pCommand.ToUpper
            Case "BB"
                mGaugeValueType = EnumGaugeValueType.Temperature
            Case "BC"
                mGaugeValueType = EnumGaugeValueType.Density
        End Select
    End Sub

    Public Sub New(pCommand As String, pInterval As Integer, pGaugeValueType As EnumGaugeValueType)
        Me.New(pCommand, pInterval)
        Me.mGaugeValueType = pGaugeValueType
    End Sub

    Public Property mRowState As DataRowState = DataRowState.Unchanged

#End Region

    Public Property mLastExecuteTime As Date

End Class

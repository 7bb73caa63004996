' Stores one reminder rule for a tank task and decides, reading by reading, when it should raise
' an alert. Most mapped properties tell the base class before and after a change, and they skip
' the notice when the value is the same. remaindNeed keeps private state between calls. On its
' first call it builds a list of early thresholds from fValueSurge and fRemaindNumberBeforeEnd,
' and each early alert then uses up one of them. So one instance should see the readings of one
' task in order. mTask links the reminder to its task and is cleared on Dispose.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.TankMonitor.V1

<DBTable("TM_Data_TankTask_Remind2", True, "")>
Public Class TM_Data_TankTask_Remind
    Inherits Lorvinix.DBProxy.DBArmor.EntityNotifyableBase
    ''' <summary>
    ''' New reminders start at the current time and give three early alerts before the target.
    ''' remaindNeed reads the count only once, so set it before the first reading.
    ''' </summary>
    Sub New()
        fBeginTime = Date.Now
        fRemaindNumberBeforeEnd = 3
    End Sub
    <DBField, DBKey>
    Public Property fGID As Guid
        Get
            Return mGID
        End Get
        Set(value As Guid)
            If mGID <> value Then
                sendPropertyChanging()
                mGID = value
                sendPropertyChanged("fGID")
            End If
        End Set
    End Property
    Private _fGID As Guid
    <DBField()>
    Public Property fExpectedValue As Double
        Get
            Return _fExpectedValue
        End Get
        Set(value As Double)
            If _fExpectedValue <> value Then
                sendPropertyChanging()
                _fExpectedValue = value
                sendPropertyChanged("fExpectedValue")
            End If
        End Set
    End Property
    Private _fExpectedValue As Double

    <DBField()>
    Public Property fValueSurge As Double
        Get
            Return _fValueSurge
        End Get
        Set(value As Double)
            If _fValueSurge <> value Then
                sendPropertyChanging()
                _fValueSurge = value
                sendPropertyChanged("fValueSurge")
            End If
        End Set
    End Property
    Private _fValueSurge As Double
    <DBField()>
    Public Property fExpectedType As Integer
        Get
            Return _fExpectedType
        End Get
        Set(value As Integer)
            If _fExpectedType <> value Then
                sendPropertyChanging()
                _fExpectedType = value
                sendPropertyChanged("fExpectedType")
            End If
        End Set
    End Property
    Private _fExpectedType As Integer
    <DBField()>
    Public Property fExpectedTimeSpan As Integer?
        Get
            Return _fExpectedTimeSpan
        End Get
        Set(value As Integer?)
            ' Unlike the other setters, this one notifies even when the value is unchanged,
            ' including Nothing replaced by Nothing.
            sendPropertyChanging()
            _fExpectedTimeSpan = value
            sendPropertyChanged("fExpectedTimeSpan")
        End Set
    End Property
    Private _fExpectedTimeSpan As Integer?

    <DBField()>
    Public Property fSoundFile As String
        Get
            Return _fSoundFile
        End Get
        Set(value As String)
            ' String.Equals treats two Nothing values as equal, so assigning Nothing again sends
            ' no notification.
            If Not String.Equals(_fSoundFile, value) Then

                sendPropertyChanging()
                _fSoundFile = value
                sendPropertyChanged("fSoundFile")
            End If
        End Set
    End Property
    Private _fSoundFile As String
    <DBField()>
    Public Property fPlaySoundNumber As Integer
        Get
            Return _fPlaySoundNumber
        End Get
        Set(value As Integer)
            If _fPlaySoundNumber <> value Then
                sendPropertyChanging()
                _fPlaySoundNumber = value
                sendPropertyChanged("fPlaySoundNumber")
            End If
        End Set
    End Property
    Private _fPlaySoundNumber As Integer

    ''' <summary>
    ''' The "clearHistory" condition deletes the reminders that began at or before the given time.
    ''' </summary>
    <DBField(), DBCondition("clearHistory", CompareType.SmallAndEqual)>
    Public Property fBeginTime As Date
    ''' <summary>
    ''' Read only when remaindNeed builds its thresholds. It carries no DBField attribute, unlike
    ''' the properties above it.
    ''' </summary>
    Public Property fRemaindNumberBeforeEnd As Integer
    ''' <summary>
    ''' Decides whether a level reading should raise an alert. An early alert continues with
    ''' nextContinue, and the alert at the target continues with nextEnd.
    ''' </summary>
    Public Function remaindNeed(pValue As Double, pTaskType As Integer) As YesNoResult
        ' The thresholds are built once per instance, and later changes to fValueSurge or
        ' fRemaindNumberBeforeEnd do not rebuild them. With surge 300 and count 3, v is 100 and
        ' the list is 100, 200, 300. With a count of zero or less the loop never runs, so only the
        ' final alert remains.
        If _remaindValueBefore Is Nothing Then
            _remaindValueBefore = New List(Of Double)
            Dim v = CDbl(fValueSurge / fRemaindNumberBeforeEnd)
            For i = 1 To fRemaindNumberBeforeEnd
                _remaindValueBefore.Add(i * v)
            Next
        End If
        ' Filling tasks take thresholds from the largest down. With target 1000 and the list 100,
        ' 200, 300, alerts come at 700, 800 and 900, and then the final one at 1000.
        If pTaskType = EMTaskType.增 OrElse pTaskType = EMTaskType.接 Then
            Dim bMB As Double
            If _remaindValueBefore.Count = 0 Then
                bMB = 0
                ' Once the list is empty, every later reading at or above the target returns
                ' nextEnd again, because nothing refills the list.
                If pValue >= fExpectedValue Then Return YesNoResult.createYes.nextDo(Sub(p) p.mNext = EMNextStep.nextEnd)
            Else
                bMB = _remaindValueBefore(_remaindValueBefore.Count - 1)
                ' Only one threshold is removed per call. A reading that jumps past several
                ' thresholds still gives a single alert, and the following calls catch up one step
                ' each.
                If pValue >= fExpectedValue - bMB Then
                    _remaindValueBefore.RemoveAt(_remaindValueBefore.Count - 1)
                    Return YesNoResult.createYes.nextDo(Sub(p) p.mNext = EMNextStep.nextContinue)
                End If
            End If
        ElseIf pTaskType = EMTaskType.减 OrElse pTaskType = EMTaskType.抽 Then
            Dim bMB As Double
            If _remaindValueBefore.Count = 0 Then
                bMB = 0
                If pValue <= fExpectedValue Then Return YesNoResult.createYes.nextDo(Sub(p) p.mNext = EMNextStep.nextEnd)
            Else
                bMB = _remaindValueBefore(_remaindValueBefore.Count - 1)
                If pValue <= fExpectedValue + bMB Then
                    _remaindValueBefore.RemoveAt(_remaindValueBefore.Count - 1)
                    Return YesNoResult.createYes.nextDo(Sub(p) p.mNext = EMNextStep.nextContinue)
                End If
            End If
        End If

        ' Other task types, and readings short of the next threshold, give no alert.
        Return YesNoResult.mNo
    End Function
    Private _remaindValueBefore As List(Of Double)
    ''' <summary>
    ''' Neither property is mapped as a field, and the task reference is released in Dispose.
    ''' </summary>
    Public Property mTask As TM_Data_TankTask
    Public Property mProcess As EMTaskRemaindProcess
    ''' <summary>
    ''' The values are distinct powers of two.
    ''' </summary>
    ''' <summary>
    ''' The values of fExpectedType: 1 the target is a level, 2 a volume (FMTankTaskRemind).
    ''' </summary>
    Public Enum EMExpectedType As Integer
        ''' <summary>
        ''' level is another name for eLevel, so both stand for 1.
        ''' </summary>
        eLevel = 1
        eVolume = 2
        [level] = eLevel
    End Enum
    ''' <summary>
    ''' second and eBegin equal remaindBegin, while third and eEnd both equal remaindEnd. Turning 4
    ''' back into a name can therefore give any of those three names.
    ''' </summary>
    Public Enum EMTaskRemaindProcess As Integer
        remaindBegin = 1
        remaindChanged = 2
        remaindEnd = 4
        ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [second] = remaindBegin
        [third] = remaindEnd
        [eEnd] = remaindEnd
        [eBegin] = remaindBegin
        [eChanged] = remaindChanged
    End Enum
    ''' <summary>
    ''' Drops the task reference before the base disposal, so a disposed reminder no longer holds
    ''' its task.
    ''' </summary>
    Protected Overrides Sub Dispose(pDisposing As Boolean)
        mTask = Nothing
        MyBase.Dispose(pDisposing)
    End Sub
End Class

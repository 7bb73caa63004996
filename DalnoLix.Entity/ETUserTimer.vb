' Holds one timer row mapped to the Config_Timer table and exposes it through IETUserTimer. The
' identity and the extension object live in the base class. toTimerString turns the stored timer
' code into readable text by swapping code letters for localized words from the RSTimer resources.
' Clone copies the instance into a new ETUserTimer through the base's copyTo.
Imports System.ComponentModel.Composition
Imports Lorvinix.DBProxy.DBArmor
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.Models
Imports DalnoLix.Entity.EnumTankMonitor

<Serializable, DBTable("Config_Timer", True, ""), JsonObject(MemberSerialization.OptIn)>
Public Class ETUserTimer
    Inherits EntityFixedNameMultiExtendAbleBase
    Implements IETUserTimer
    ''' <summary>
    ''' fGID has no field of its own: reads and writes go to the base's mGID, so the interface's Gid
    ''' and the base identity are always one value.
    ''' </summary>
    Public Property fGID As Guid _
        Implements IETUserTimer.Gid
        Get
            Return MyBase.mGID
        End Get
        Set(value As Guid)
            MyBase.mGID = value
        End Set
    End Property

    Public Property fObjGID As Guid Implements IETUserTimer.fObjGID
    Public Property fModule As EMTimerModule Implements IETUserTimer.fModule
    Public Property fTimerType As Integer Implements IETUserTimer.fTimerType
    Public Property fTimer As String Implements IETUserTimer.fTimer
    Public Function toTimerString() As String Implements IETUserTimer.toTimerString
        Dim msg As String
        ' A leading G takes the interval branch, where any D survives for the day replacement
        ' below. The other branch has already turned every D into the timing word. A Nothing
        ' fTimer throws here.
        If fTimer.StartsWith("G") Then
            msg = fTimer.Replace("G", My.Resources.RSTimer.rInterval)
        Else
            msg = fTimer.Replace("D", My.Resources.RSTimer.rTiming)
        End If
        ' Replace is case-sensitive and runs over the text built so far. This keeps M (month) and
        ' m (minute) apart, but letters inside words already inserted are replaced too. Example:
        ' G30m gives the interval word, then 30, then the minute word.
        msg = msg.Replace("Y", My.Resources.RSTimer.rYear)
        msg = msg.Replace("M", My.Resources.RSTimer.rMonth)
        msg = msg.Replace("D", My.Resources.RSTimer.rDay)
        msg = msg.Replace("h", My.Resources.RSTimer.rHour)
        msg = msg.Replace("m", My.Resources.RSTimer.rMinute)
        Return msg
    End Function
    Public Property fCaption As String Implements IETUserTimer.fCaption
    Public Property fCustomData As String Implements IETUserTimer.fCustomData
    Public Property fRemark As String Implements IETUserTimer.fRemark
    Public Property fOne As Boolean Implements IETUserTimer.fOne
    Public Property fOneTime As Date Implements IETUserTimer.fOneTime
    Public Property fLastTime As Date Implements IETUserTimer.fLastTime
    Public Property fStatus As Integer Implements IETUserTimer.fStatus
    Public Property fCreator As String Implements IETUserTimer.fCreator
    Public Property fCreateTime As Date Implements IETUserTimer.fCreateTime
    Public Property fUpdator As String Implements IETUserTimer.fUpdator
    Public Property fUpdateTime As Date Implements IETUserTimer.fUpdateTime
    ReadOnly Property mInnerExtend As Object
        Get
            Return _innerExtend
        End Get
    End Property

    Private ReadOnly Property IETUserTimer_mExtend As Object Implements IETUserTimer.mExtend
        Get
            Return mExtend
        End Get
    End Property

    ''' <summary>
    ''' Returns the same base _innerExtend as mInnerExtend, typed as TimerExtendBase; the interface
    ''' member above passes it on as Object.
    ''' </summary>
    ReadOnly Property mExtend As TimerExtendBase
        Get
            Return _innerExtend
        End Get
    End Property

    ''' <summary>
    ''' The result is a separate ETUserTimer filled from this one by the base's copyTo, using
    ''' ETUserTimer's type for the copy.
    ''' </summary>
    Public Overrides Function Clone() As Object Implements IETUserTimer.Clone
        Dim obj = New ETUserTimer()
        copyTo(obj, GetType(ETUserTimer), False, True)
        Return obj
    End Function
    ''' <summary>
    ''' Starts True on every new instance, including the one Clone creates before copying into it.
    ''' </summary>
    Public Property mFirstRun As Boolean = True Implements IETUserTimer.mFirstRun
End Class

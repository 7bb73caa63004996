' DataAlarm is one alarm occurrence stored in the Alarm_Data table, held in plain auto-properties
' with display names and DB attributes. It implements IAlarmDataHostView through private functions
' that each return the matching property, so host-side code reading through the interface sees
' exactly the stored values. CompareTo orders records by fAlertUpdateTime, so sorting a list puts
' the least recently updated alarm first.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.HostSide
Imports Lorvinix.DBProxy
Imports System.ComponentModel

<DBTable("Alarm_Data")>
Public Class DataAlarm
    Inherits EntityBase
    Implements IComparable(Of DataAlarm)
    Implements IAlarmDataHostView

    <DisplayName("报警ID")>
    <DBKey>
    <DBField>
    Public Property fGID As Guid

    ''' <summary>
    ''' The override only forwards to the base; it exists so that Browsable(False) can hide the row
    ''' index from grids.
    ''' </summary>
    <Browsable(False)>
    Public Overrides Property mRowIndex As Integer
        Get
            Return MyBase.mRowIndex
        End Get
        Set(value As Integer)
            MyBase.mRowIndex = value
        End Set
    End Property

    <DBField>
    <Browsable(False)>
    Public Property fAlertSource As DalnoLix.Contracts.Base.EnumAlertSource

    <DBField>
    <DBIndex>
    <Browsable(False)>
    Public Property fClassGID As Guid

    <DBField(50)>
    <DisplayName("报警对像")>
    Public Property fObjectName As String

    ''' <summary>
    ''' This Count statistic uses the same name, AlertCount, as the DayGroup statistic on
    ''' fAlertTime.
    ''' </summary>
    <DBField>
    <DBIndex>
    <DBStatistics(EMSelectStatistics.Count, "AlertCount")>
    <Browsable(False)>
    Public Property fObjGID As Guid

    <DBField(50)>
    <DBIndex>
    <Browsable(False)>
    Public Property fAlertEntity As String

    <DisplayName("报警类型")>
    <DBField>
    Public Property fAlertType As DalnoLix.Contracts.Base.EnumAlertType

    <DisplayName("报警主题")>
    <DBField(100)>
    Public Property fAlertSubject As String

    <DisplayName("报警内容")>
    <DBField(250)>
    Public Property fAlertContent As String

    ''' <summary>
    ''' Here the value is a String of up to 50 characters, whereas Base_Alarm.fAlertValue is a
    ''' Double, so copying between them needs a conversion.
    ''' </summary>
    <DisplayName("报警值")>
    <DBField(50)>
    Public Property fAlertValue As String

    <DisplayName("报警最初时间")>
    <DBField>
    <DBStatistics(EMSelectStatistics.DayGroup, "AlertCount")>
    Public Property fAlertTime As Date

    <DisplayName("报警更新时间")>
    <DBField>
    Public Property fAlertUpdateTime As Date

    <DBField(50)>
    <Browsable(False)>
    Public Property fCurrentUser As String


    <DisplayName("报警处理操作员")>
    <DBField(50)>
    Public Property fReplyUser As String
    <DisplayName("报警处理时间")>
    <DBField>
    Public Property freplyTime As Date

    <DisplayName("处理确认内容")>
    <DBField(250)>
    Public Property fReplyContent As String

    <DisplayName("报警状态")>
    <DBField>
    <DBIndex>
    <Browsable(False)>
    Public Property fStatus As DalnoLix.Contracts.Base.StatusEnum

    ''' <summary>
    ''' Sorting is ascending by update time: an alarm updated at 10:00 compared with one updated at
    ''' 10:05 returns a negative number and sorts first. The other record must not be Nothing, or
    ''' reading its field throws NullReferenceException.
    ''' </summary>
    Public Function CompareTo(other As DataAlarm) As Integer Implements IComparable(Of DataAlarm).CompareTo
        Return Me.fAlertUpdateTime.CompareTo(other.fAlertUpdateTime)
    End Function

    Public Sub New()

    End Sub

    ''' <summary>
    ''' These implementations are Private, so their values are reachable only through an
    ''' IAlarmDataHostView reference.
    ''' </summary>
    Private Function fGID1() As Guid Implements IAlarmDataHostView.fGID
        Return fGID
    End Function

    ''' <summary>
    ''' Unlike the other interface members, this one is Public, and it returns the same constant
    ''' whatever the record holds.
    ''' </summary>
    Public Function mAlertCode() As String Implements IAlarmDataHostView.mAlertCode
        Return ""
    End Function

    Private Function fAlertSource1() As DalnoLix.Contracts.Base.EnumAlertSource Implements IAlarmDataHostView.fAlertSource
        Return fAlertSource
    End Function

    Private Function fClassGID1() As Guid Implements IAlarmDataHostView.fClassGID
        Return fClassGID
    End Function

    Private Function fObjectName1() As String Implements IAlarmDataHostView.fObjectName
        Return fObjectName
    End Function

    Private Function fObjGID1() As Guid Implements IAlarmDataHostView.fObjGID
        Return fObjGID
    End Function

    Private Function fAlertEntity1() As String Implements IAlarmDataHostView.fAlertEntity
        Return fAlertEntity
    End Function

    Private Function fAlertType1() As DalnoLix.Contracts.Base.EnumAlertType Implements IAlarmDataHostView.fAlertType
        Return fAlertType
    End Function

    Private Function fAlertSubject1() As String Implements IAlarmDataHostView.fAlertSubject
        Return fAlertSubject
    End Function

    Private Function fAlertContent1() As String Implements IAlarmDataHostView.fAlertContent
        Return fAlertContent
    End Function

    Private Function fAlertValue1() As String Implements IAlarmDataHostView.fAlertValue
        Return fAlertValue
    End Function

    Private Function fAlertTime1() As DateTime Implements IAlarmDataHostView.fAlertTime
        Return fAlertTime
    End Function

    Private Function fAlertUpdateTime1() As DateTime Implements IAlarmDataHostView.fAlertUpdateTime
        Return fAlertUpdateTime
    End Function

    Private Function fCurrentUser1() As String Implements IAlarmDataHostView.fCurrentUser
        Return fCurrentUser
    End Function

    Private Function fReplyUser1() As String Implements IAlarmDataHostView.fReplyUser
        Return fReplyUser
    End Function

    ''' <summary>
    ''' freplyTime is a non-nullable Date, so an alarm never replied to reports DateTime.MinValue
    ''' unless the value was set or loaded.
    ''' </summary>
    Private Function freplyTime1() As DateTime Implements IAlarmDataHostView.freplyTime
        Return freplyTime
    End Function

    Private Function fReplyContent1() As String Implements IAlarmDataHostView.fReplyContent
        Return fReplyContent
    End Function

    ''' <summary>
    ''' The status is returned unchanged, so host code filtering on it sees the same value that
    ''' DBIndex indexes in the table.
    ''' </summary>
    Private Function fStatus1() As DalnoLix.Contracts.Base.StatusEnum Implements IAlarmDataHostView.fStatus
        Return fStatus
    End Function

End Class

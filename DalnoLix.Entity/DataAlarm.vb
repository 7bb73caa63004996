' An alarm record stored in the Alarm_Data table, with a JSON extension of type Data_Alarm_Extend.
' One class implements the legacy alarm interface, its V1 form and the host-side view. Private
' explicit implementations forward to the public properties, so one stored value backs every
' interface. Only the V1 alert-type enum is stored; the older enum is converted through
' AdapterAlertEnum on each read or write. Sorting uses fAlertUpdateTime.
Imports System.ComponentModel
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Base.V1

''' <summary>
''' 报警
''' </summary>
<DBTable("Alarm_Data")>
Public Class DataAlarm
    Inherits EntityFixedNameExtendAbleBase(Of Data_Alarm_Extend)
    Implements DalnoLix.HostSide.IAlarmDataHostView
    Implements DalnoLix.Contracts.Base.IETAlarmData,
        Contracts.Base.V1.IETAlarmDataV1,
        IComparable(Of DataAlarm)

#Region "继承的主键GID不显示"

    ''' <summary>
    ''' Browsable(False) hides the inherited row index from property grids, while the value itself
    ''' still goes to the base property.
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

#End Region


    ''' <summary>
    ''' 报警对象GID
    ''' </summary>
    <DBField, DBKey>
    Public Property fGID As Guid Implements Base.IETAlarmData.fGID

    ''' <summary>
    ''' 报警来源
    ''' </summary>
    <DBField>
    Public Property fAlertSource As EnumAlertSource Implements Base.IETAlarmData.fAlertSource

    ''' <summary>
    ''' 模块
    ''' </summary>
    <DBField>
    Public Property fClassGID As Guid Implements Base.IETAlarmData.fClassGID

    ''' <summary>
    ''' DBField(50) sizes the object-name column to 50 characters; the subject, content and value
    ''' columns below use 100, 250 and 50.
    ''' </summary>
    <DBField(50)>
    Public Property fObjectName As String Implements Base.IETAlarmData.fObjectName

    ''' <summary>
    ''' 上级设备
    ''' </summary>
    <DBField>
    Public Property fObjGID As Guid Implements Base.IETAlarmData.fObjGID

    ''' <summary>
    ''' 报警实体
    ''' </summary>
    <DBField(50)>
    Public Property fAlertEntity As String Implements Base.IETAlarmData.fAlertEntity

    ''' <summary>
    ''' 报警类型
    ''' </summary>
    <DBField>
    Public Property fAlertType As Base.V1.EnumAlertTypeV1 Implements IETAlarmDataV1.fAlertType

    ''' <summary>
    ''' Holds no state of its own: reads convert the stored V1 fAlertType to the legacy enum, and
    ''' writes convert back. A round trip therefore depends on AdapterAlertEnum mapping the value in
    ''' both directions.
    ''' </summary>
    Private Property fAlertType2 As Base.EnumAlertType Implements Base.IETAlarmData.fAlertType
        Get
            ' Converts on every read, so the legacy value always follows the current fAlertType.
            Return AdapterAlertEnum.toEnumAlertType(fAlertType)
        End Get
        Set(value As Base.EnumAlertType)
            fAlertType = AdapterAlertEnum.toEnumAlertTypeV1(value)
        End Set
    End Property

    <DBField(100)>
    Property fAlertSubject As String Implements Base.IETAlarmData.fAlertSubject

    <DBField(250)>
    Property fAlertContent As String Implements Base.IETAlarmData.fAlertContent

    <DBField(50)>
    Property fAlertValue As String Implements Base.IETAlarmData.fAlertValue

    <DBField>
    Property fAlertTime As Date Implements Base.IETAlarmData.fAlertTime

    <DBField>
    Property fAlertUpdateTime As Date Implements Base.IETAlarmData.fAlertUpdateTime

    <DBField(50)>
    Property fCurrentUser As String Implements Base.IETAlarmData.fCurrentUser

    <DBField(50)>
    Property fReplyUser As String Implements Base.IETAlarmData.fReplyUser

    <DBField>
    Property freplyTime As Date Implements Base.IETAlarmData.freplyTime

    <DBField(250)>
    Property fReplyContent As String Implements Base.IETAlarmData.fReplyContent

    ''' <summary>
    ''' fStatus is the last persisted column; the members below add behaviour and interface
    ''' forwarding only.
    ''' </summary>
    <DBField>
    Property fStatus As StatusEnum Implements Base.IETAlarmData.fStatus

    ''' <summary>
    ''' Orders alarms ascending by last update time, ignoring fAlertTime; passing Nothing throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Function CompareTo(other As DataAlarm) As Integer Implements IComparable(Of DataAlarm).CompareTo
        Return fAlertUpdateTime.CompareTo(other.fAlertUpdateTime)
    End Function

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The host-side interface declares these members as functions, so each private function
    ''' forwards to the matching property.
    ''' </summary>
    Private Function fGID2() As Guid Implements HostSide.IAlarmDataHostView.fGID
        Return fGID
    End Function

    ''' <summary>
    ''' A single body serves both the host-side and base-interface mAlertCode members, so changing
    ''' it changes both.
    ''' </summary>
    Public Function mAlertCode() As String

        Return ""
    End Function

    Private Function mAlertCode2() As String Implements HostSide.IAlarmDataHostView.mAlertCode
        Return mAlertCode()
    End Function

    Private Function mAlertCode3() As String Implements Base.IETAlarmData.mAlertCode
        Return mAlertCode()
    End Function

    Private Function fAlertSource2() As EnumAlertSource Implements HostSide.IAlarmDataHostView.fAlertSource
        Return fAlertSource
    End Function

    Private Function fClassGID2() As Guid Implements HostSide.IAlarmDataHostView.fClassGID
        Return fClassGID
    End Function

    Private Function fObjectName2() As String Implements HostSide.IAlarmDataHostView.fObjectName
        Return fObjectName
    End Function

    Private Function fObjGID2() As Guid Implements HostSide.IAlarmDataHostView.fObjGID
        Return fObjGID
    End Function

    Private Function fAlertEntity2() As String Implements HostSide.IAlarmDataHostView.fAlertEntity
        Return fAlertEntity
    End Function

    ''' <summary>
    ''' Converts the same way as the private fAlertType2 getter, so the host view and the legacy
    ''' interface report the same value.
    ''' </summary>
    Private Function fAlertType3() As Base.EnumAlertType Implements HostSide.IAlarmDataHostView.fAlertType
        Return AdapterAlertEnum.toEnumAlertType(fAlertType)
    End Function

    Private Function fAlertSubject2() As String Implements HostSide.IAlarmDataHostView.fAlertSubject
        Return fAlertSubject
    End Function

    Private Function fAlertContent2() As String Implements HostSide.IAlarmDataHostView.fAlertContent
        Return fAlertContent
    End Function

    Private Function fAlertValue2() As String Implements HostSide.IAlarmDataHostView.fAlertValue
        Return fAlertValue
    End Function

    Private Function fAlertTime2() As Date Implements HostSide.IAlarmDataHostView.fAlertTime
        Return fAlertTime
    End Function

    ''' <summary>
    ''' Despite its name, fAlertTime3 implements the host view's fAlertUpdateTime and returns the
    ''' update time, not fAlertTime.
    ''' </summary>
    Private Function fAlertTime3() As Date Implements HostSide.IAlarmDataHostView.fAlertUpdateTime
        Return fAlertUpdateTime
    End Function

    Private Function fCurrentUser2() As String Implements HostSide.IAlarmDataHostView.fCurrentUser
        Return fCurrentUser
    End Function

    Private Function fReplyUser2() As String Implements HostSide.IAlarmDataHostView.fReplyUser
        Return fReplyUser
    End Function

    Private Function freplyTime2() As Date Implements HostSide.IAlarmDataHostView.freplyTime
        Return freplyTime
    End Function

    Private Function fReplyContent2() As String Implements HostSide.IAlarmDataHostView.fReplyContent
        Return fReplyContent
    End Function

    Private Function fStatus2() As StatusEnum Implements HostSide.IAlarmDataHostView.fStatus
        Return fStatus
    End Function
End Class

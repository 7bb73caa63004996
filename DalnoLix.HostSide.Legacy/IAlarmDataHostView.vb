Imports DalnoLix.ShareModuleV104

''' <summary> Report all alarm information collect by DalnoLix Housekeeper, run in any Operation, managed by Alrm manager control</summary>
Public Interface IAlarmDataHostView

    ''' <summary>
    ''' fGID identifies this alarm record, while mAlertCode identifies the alarm kind used for
    ''' database lookup.
    ''' </summary>
    Function fGID() As Guid

    'Inside code indicate a unique alarm, used for look up at database
    Function mAlertCode() As String

    Function fAlertSource() As EnumAlertSource

    Function fClassGID() As Guid

    ''' <summary>Maybe Gauge, Tank or Entire DalnoLix</summary>
    Function fObjectName() As String
    ''' <summary>
    ''' fObjGID pairs with fObjectName to identify the object the alert concerns.
    ''' </summary>
    Function fObjGID() As Guid

    ''' <summary>Display as which object GID, and where show the error</summary>
    Function fAlertEntity() As String

    Function fAlertType() As EnumAlertType

    Function fAlertSubject() As String

    Function fAlertContent() As String

    Function fAlertValue() As String

    Function fAlertTime() As Date

    Function fAlertUpdateTime() As Date

    Function fCurrentUser() As String

    Function fReplyUser() As String

    ''' <summary>
    ''' freplyTime returns a value-type Date, so an alert with no reply still yields a date,
    ''' never Nothing.
    ''' </summary>
    Function freplyTime() As Date

    Function fReplyContent() As String

    'Is value ack by last user or still hold this value
    Function fStatus() As StatusEnum

End Interface

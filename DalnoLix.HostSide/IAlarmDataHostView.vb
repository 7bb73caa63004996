' Exposes one alarm record as read-only accessor functions, one per field: source, class and
' object identifiers, type, subject, content, value, timing, user, reply and status.
Imports DalnoLix.Contracts.Base

Public Interface IAlarmDataHostView

    Function fGID() As Guid
    Function mAlertCode() As String
    Function fAlertSource() As EnumAlertSource
    Function fClassGID() As Guid
    Function fObjectName() As String
    Function fObjGID() As Guid
    Function fAlertEntity() As String
    Function fAlertType() As EnumAlertType
    Function fAlertSubject() As String
    Function fAlertContent() As String
    Function fAlertValue() As String
    ''' <summary>
    ''' Two timestamps are kept apart: when the alert was raised and when it was last updated.
    ''' </summary>
    Function fAlertTime() As Date
    Function fAlertUpdateTime() As Date
    Function fCurrentUser() As String
    Function fReplyUser() As String
    Function freplyTime() As Date
    Function fReplyContent() As String
    Function fStatus() As StatusEnum

End Interface

' MDI child form contract: setObject targets an object by GUID, with caller state.
Imports Lorvinix.ShareModule

Public Interface IMDIChildForm
    ''' <summary>
    ''' 设置指定ID的对象 </summary>
    Function setObject(pObjectGID As Guid, pUserState As Object) As SuccessFailResult
End Interface

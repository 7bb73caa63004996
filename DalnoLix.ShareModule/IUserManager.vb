' Contract for the signed-in user that inherits IPrincipal, which brings Identity and IsInRole. It
' adds login state, user id, name and group, a user-id-to-name lookup, logout, and access to the
' IRightManager.
Imports System.Security.Principal
Imports Lorvinix.ShareModule

Public Interface IUserManager
    Inherits IPrincipal

    ReadOnly Property isLogin() As Boolean

    Function getUserGID() As Guid

    Function getUserName() As String

    Function getUserGroup() As String

    Function getUserGIDNameDict() As SuccessFailResult(Of Dictionary(Of Guid, String))

    Function logout(ByVal pExitApplication As Boolean) As SuccessFailResult

    Function getRightManager() As IRightManager

End Interface

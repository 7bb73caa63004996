Imports Lorvinix.ShareModuleV200
Imports System.Security.Principal

''' <summary>
''' Because it inherits IPrincipal, an implementation must also supply Identity and IsInRole.
''' </summary>
Public Interface IUserManager
    Inherits IPrincipal

    ''' <summary>
    ''' check user is if current user ,a perfect user
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ReadOnly Property isLogin As Boolean

    Function getUserGID() As Guid

    Function getUserName() As String
    Function getUserGroup() As String
    ''' <summary>
    ''' pExitApplication says whether logging out also closes the application.
    ''' </summary>
    Function logout(ByVal pExitApplication As Boolean) As SuccessFailResult
    Function getRightManager() As IRightManager

    Function getUserGIDNameDict() As SuccessFailResult(Of Dictionary(Of Guid, String))
End Interface

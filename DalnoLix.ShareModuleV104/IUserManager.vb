Imports System.Security.Principal
Imports Lorvinix.ShareModuleV103

''' <summary>
''' 定义用户的管理接口
''' </summary>
''' <remarks></remarks>
Public Interface IUserManager
    Inherits IPrincipal
    ''' <summary>
    ''' As an IPrincipal, this also provides Identity and IsInRole.
    ''' </summary>
    ReadOnly Property isLogin As Boolean
    ''' <summary>
    ''' 获取用户GID
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getUserGID() As Guid
    ''' <summary>
    ''' 获取用户名
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getUserName() As String
    ''' <summary>
    ''' 获取用户的用户类型
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getUserGroup() As String

    ''' <summary>
    ''' 用户退出登录状态函数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function logout(ByVal pExitApplication As Boolean) As SuccessFailResult
    ''' <summary>
    ''' Gives the IRightManager that goes with this user manager.
    ''' </summary>
    Function getRightManager() As IRightManager
    ''' <summary>
    ''' Maps each user GID to a name. The map is wrapped in a result, so a failure is reported
    ''' instead of thrown.
    ''' </summary>
    Function getUserGIDNameDict() As SuccessFailResult(Of Dictionary(Of Guid, String))
End Interface

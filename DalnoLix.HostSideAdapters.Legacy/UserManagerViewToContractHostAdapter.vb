' Presents a host-side IUserManager to add-ins as IUserManagerContract. Simple queries and logout
' forward to the view. The rights manager is wrapped in a contract adapter, and the IPrincipal
' members are served by casting the view itself.
Option Strict On
Imports Lorvinix.ShareModuleV103
Imports DalnoLixHostView
Imports DalnoLix.ShareModuleV104
Imports DalnoLix.Contract
Imports System.AddIn.Pipeline
Imports System.Security.Principal

Public Class UserManagerViewToContractHostAdapter
    Inherits ContractBase
    Implements IUserManagerContract
    Private _view As IUserManager
    Public Sub New(pView As IUserManager)
        MyBase.New()
        _view = pView
    End Sub

    ''' <summary>
    ''' Friend accessor, so host code in this assembly can get the wrapped view back without going
    ''' through the contract.
    ''' </summary>
    Friend Function getSourceView() As IUserManager
        Return _view
    End Function

    Public Function getRightManager() As IRightManagerContract Implements IUserManagerContract.getRightManager
        ' A new RightManagerViewToContractHostAdapter is built on every call, so two calls return
        ' distinct contract objects over whatever the view returns.
        Return New RightManagerViewToContractHostAdapter(_view.getRightManager)
    End Function

    Public Function getUserGID() As System.Guid Implements IUserManagerContract.getUserGID
        Return _view.getUserGID
    End Function

    Public Function getUserGIDNameDict() As SuccessFailResult(Of System.Collections.Generic.Dictionary(Of System.Guid, String)) Implements IUserManagerContract.getUserGIDNameDict
        Return _view.getUserGIDNameDict
    End Function

    Public Function getUserGroup() As String Implements IUserManagerContract.getUserGroup
        Return _view.getUserGroup
    End Function

    Public Function getUserName() As String Implements IUserManagerContract.getUserName
        Return _view.getUserName
    End Function

    ReadOnly Property isLogin As Boolean Implements IUserManagerContract.isLogin
        Get
            Return _view.isLogin
        End Get
    End Property

    Public Function logout(pExitApplication As Boolean) As SuccessFailResult Implements IUserManagerContract.logout
        Return _view.logout(pExitApplication)
    End Function

    ReadOnly Property Identity As IIdentity Implements IUserManagerContract.Identity
        Get
            ' The view must also implement IPrincipal, because CType throws InvalidCastException
            ' at run time if it does not, both here and in IsInRole.
            Return CType(_view, IPrincipal).Identity
        End Get
    End Property

    Public Function IsInRole(ByVal role As String) As Boolean Implements IUserManagerContract.IsInRole
        Return CType(_view, IPrincipal).IsInRole(role)
    End Function
End Class

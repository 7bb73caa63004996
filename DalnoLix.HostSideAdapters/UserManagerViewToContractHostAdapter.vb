' Exposes the host's user manager to an add-in as IUserManagerContract by forwarding each member
' to an IUserManager view. getRightManager wraps the rights manager on every call. The IPrincipal
' members reach the view by converting it to IPrincipal, which the view object must implement.
Imports Lorvinix.ShareModuleV200
Imports System.Security.Principal
Imports DalnoLix.ShareModuleV201

Public Class UserManagerViewToContractHostAdapter
    Inherits System.AddIn.Pipeline.ContractBase
    Implements DalnoLix.Contract.IUserManagerContract

    Private _view As IUserManager

    Friend Function getSourceView() As IUserManager
        Return _view
    End Function

    Public Sub New(pView As IUserManager)
        _view = pView
    End Sub

    Public Function getRightManager() As DalnoLix.Contract.IRightManagerContract Implements DalnoLix.Contract.IUserManagerContract.getRightManager
        ' A new RightManagerViewToContractHostAdapter is made on each call over whatever the view
        ' returns, so repeated calls give distinct contract objects.
        Return New RightManagerViewToContractHostAdapter(_view.getRightManager())
    End Function

    Public Function getUserGID() As System.Guid Implements DalnoLix.Contract.IUserManagerContract.getUserGID
        Return _view.getUserGID
    End Function

    Public Function getUserGIDNameDict() As SuccessFailResult(Of System.Collections.Generic.Dictionary(Of System.Guid, String)) Implements DalnoLix.Contract.IUserManagerContract.getUserGIDNameDict
        ' The result object, including its dictionary of user identifiers and names, is passed to
        ' the add-in as the view returns it.
        Return _view.getUserGIDNameDict
    End Function

    Public Function getUserGroup() As String Implements DalnoLix.Contract.IUserManagerContract.getUserGroup
        Return _view.getUserGroup
    End Function

    Public Function getUserName() As String Implements DalnoLix.Contract.IUserManagerContract.getUserName
        Return _view.getUserName
    End Function

    ReadOnly Property isLogin() As Boolean Implements DalnoLix.Contract.IUserManagerContract.isLogin
        Get
            Return _view.isLogin
        End Get
    End Property

    Public Function logout(pExitApplication As Boolean) As SuccessFailResult Implements DalnoLix.Contract.IUserManagerContract.logout
        Return _view.logout(pExitApplication)
    End Function

    ReadOnly Property Identity() As System.Security.Principal.IIdentity Implements System.Security.Principal.IPrincipal.Identity
        Get
            ' Converting to IPrincipal routes Identity and IsInRole to the view's own principal
            ' members. If the view object did not implement IPrincipal, this conversion would fail
            ' at run time.
            Dim principal As IPrincipal = _view
            Return principal.Identity
        End Get
    End Property

    Public Function IsInRole(role As String) As Boolean Implements System.Security.Principal.IPrincipal.IsInRole
        Dim principal As IPrincipal = _view
        Return principal.IsInRole(role)
    End Function
End Class

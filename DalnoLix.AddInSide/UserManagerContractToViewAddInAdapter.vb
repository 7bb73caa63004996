' Presents a user manager contract from across the pipeline as the add-in's user manager view.
' Every member forwards to the contract and returns its result unchanged, except the rights
' manager, which gets its own adapter. A ContractHandle, made once at construction, holds the
' contract's lifetime token for as long as this adapter exists.
Imports System.AddIn.Pipeline

Imports Lorvinix.ShareModuleV200
Imports DalnoLix.AddView
Imports DalnoLix.Contract

Public Class UserManagerContractToViewAddInAdapter
    Implements IUserManagerAddInView

    Private _contract As IUserManagerContract
    Private _handle As ContractHandle
    Public Sub New(pContract As IUserManagerContract)
        _contract = pContract
        ' Unlike the tank adapter, there is no Nothing check before the handle is built, so the
        ' contract passed in must not be Nothing.
        _handle = New ContractHandle(_contract)
    End Sub


    ''' <summary>
    ''' Hands back the wrapped contract so that a view passed back to the host side can be unwrapped
    ''' instead of adapted twice.
    ''' </summary>
    Friend Function getSourceContract() As DalnoLix.Contract.IUserManagerContract
        Return _contract
    End Function


    Public Function getRightManager() As IRightManagerAddInView Implements IUserManagerAddInView.getRightManager
        ' Each call wraps the returned contract in a fresh rights adapter. Callers that compare
        ' results by reference will see different objects each time.
        Return New RightManagerContractToViewAddInAdapter(_contract.getRightManager)
    End Function

    Public Function getUserGID() As System.Guid Implements IUserManagerAddInView.getUserGID
        Return _contract.getUserGID
    End Function

    Public Function getUserGIDNameDict() As SuccessFailResult(Of System.Collections.Generic.Dictionary(Of System.Guid, String)) Implements IUserManagerAddInView.getUserGIDNameDict
        Return _contract.getUserGIDNameDict()
    End Function

    Public Function getUserGroup() As String Implements IUserManagerAddInView.getUserGroup
        Return _contract.getUserGroup
    End Function

    Public Function getUserName() As String Implements IUserManagerAddInView.getUserName
        Return _contract.getUserName
    End Function

    Public ReadOnly Property isLogin() As Boolean Implements IUserManagerAddInView.isLogin
        Get
            Return _contract.isLogin
        End Get
    End Property


    ''' <summary>
    ''' The flag is passed on as given. Whatever it causes, including whether the application exits,
    ''' is decided by the contract.
    ''' </summary>
    Public Function logout(pExitApplication As Boolean) As SuccessFailResult Implements IUserManagerAddInView.logout
        Return _contract.logout(pExitApplication)
    End Function
End Class

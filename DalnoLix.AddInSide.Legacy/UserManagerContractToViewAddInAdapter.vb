' Wraps the host's user-manager contract so that add-in code can query the current user, list
' users by GID, reach rights management and log out through IUserManagerAddInView. Every call
' forwards directly to the contract, and the AddInAdapter attribute marks the class for discovery
' by the add-in pipeline.
Imports System.AddIn.Pipeline
Imports DalnoLix.AddView
Imports System.AddIn
Imports System.AddIn.Contract
Imports DalnoLix.Contract
Imports Lorvinix.ShareModuleV103

<AddInAdapter()> _
Public Class UserManagerContractToViewAddInAdapter
    Implements DalnoLix.AddView.IUserManagerAddInView
    Private _contract As IUserManagerContract
    Private _handle As ContractHandle

    Public Sub New(ByVal pContract As IUserManagerContract)
        _contract = pContract
        ' The handle is created without checking for Nothing, so pContract must be a live
        ' contract; the field keeps its lifetime token alive for as long as this adapter lives.
        _handle = New ContractHandle(_contract)
    End Sub

    Friend Function getSourceContract() As IUserManagerContract
        Return _contract
    End Function

    Public Function getRightManager() As DalnoLix.AddView.IRightManagerAddInView Implements DalnoLix.AddView.IUserManagerAddInView.getRightManager
        ' Each call wraps the contract's right manager in a new adapter; nothing is cached, so two
        ' calls return distinct view objects.
        Return New RightManagerContractToViewAddInAdapter(_contract.getRightManager())
    End Function

    Public Function getUserGID() As System.Guid Implements DalnoLix.AddView.IUserManagerAddInView.getUserGID
        Return _contract.getUserGID()
    End Function

    ''' <summary>
    ''' The result object is passed back exactly as the contract returns it, so the caller must read
    ''' success or failure from it.
    ''' </summary>
    Public Function getUserGIDNameDict() As SuccessFailResult(Of Dictionary(Of System.Guid, String)) Implements DalnoLix.AddView.IUserManagerAddInView.getUserGIDNameDict
        Return _contract.getUserGIDNameDict()
    End Function

    Public Function getUserGroup() As String Implements DalnoLix.AddView.IUserManagerAddInView.getUserGroup
        Return _contract.getUserGroup()
    End Function

    Public Function getUserName() As String Implements DalnoLix.AddView.IUserManagerAddInView.getUserName
        Return _contract.getUserName()
    End Function

    Public ReadOnly Property isLogin() As Boolean Implements DalnoLix.AddView.IUserManagerAddInView.isLogin
        Get
            Return _contract.isLogin
        End Get
    End Property

    Public Function logout(ByVal pExitApplication As Boolean) As Lorvinix.ShareModuleV103.SuccessFailResult Implements DalnoLix.AddView.IUserManagerAddInView.logout
        ' The flag is forwarded unchanged, and the outcome comes back as the contract's
        ' SuccessFailResult, with no handling added here.
        Return _contract.logout(pExitApplication)
    End Function
End Class

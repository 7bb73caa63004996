' Lets add-in code ask the host about permissions through the view interface. Each call goes to
' the held rights contract unchanged, including the UI controls whose enabled state the contract
' is asked to set.
Imports System.AddIn.Pipeline
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.AddView
Imports DalnoLix.Contract
''' <summary>
''' 注册到插件的契约-权限
''' </summary>
''' <remarks></remarks>
Public Class RightManagerContractToViewAddInAdapter
    Implements IRightManagerAddInView
    Private _contract As DalnoLix.Contract.IRightManagerContract
    Private _handle As System.AddIn.Pipeline.ContractHandle

    Public Sub New(ByVal pContract As IRightManagerContract)
        _contract = pContract
        _handle = New System.AddIn.Pipeline.ContractHandle(_contract)
    End Sub
    ''' <summary>
    ''' Gives Friend code the wrapped contract itself rather than this adapter.
    ''' </summary>
    Friend Function getSourceContract() As DalnoLix.Contract.IRightManagerContract
        Return _contract
    End Function
    Function addModulRightDefine(pXMLString As String, pModuleName As String) As SuccessFailResult Implements IRightManagerAddInView.addModulRightDefine
        Return _contract.addModulRightDefine(pXMLString, pModuleName)
    End Function

    Function checkPurview(pRightKey As String) As Boolean Implements IRightManagerAddInView.checkPurview
        Return _contract.checkPurview(pRightKey)
    End Function

    Sub setControlEnable(pControl As DevComponents.DotNetBar.ButtonItem, Optional pIgnoreEnableState As Boolean = False) Implements IRightManagerAddInView.setControlEnable
        _contract.setControlEnable(pControl, pIgnoreEnableState)
    End Sub

    ''' <summary>
    ''' Both overloads pass the control object and the flag as they are; the Optional default of
    ''' False applies only when the add-in leaves the flag out.
    ''' </summary>
    Sub setControlEnable(pControl As Windows.Forms.Control, Optional pIgnoreEnableState As Boolean = False) Implements IRightManagerAddInView.setControlEnable
        _contract.setControlEnable(pControl, pIgnoreEnableState)
    End Sub

End Class

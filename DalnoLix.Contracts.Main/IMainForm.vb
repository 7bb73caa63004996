' Defines the main form contract by joining the command user control and host main UI contracts,
' then adding message display.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

''' <summary>
''' The main formular of a big application
''' </summary>
Public Interface IMainForm
    Inherits DalnoLix.Contracts.Base.ICommandUserControl
    Inherits IHostMainUI
    Sub showMessage(ByVal pMessage As String, _
                     ByVal pShowLocation As DalnoLix.Contracts.Base.EMGlobalMessageShowLocation, _
                     ByVal pMessageStatus As DalnoLix.Contracts.Base.EMMessageStatus, _
                     ByVal pTimeout As Integer)
    ''' <summary>
    ''' Gives callers the underlying Windows Forms form behind this contract.
    ''' </summary>
    Function getForm() As System.Windows.Forms.Form

End Interface

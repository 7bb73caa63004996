Imports Microsoft.VisualBasic.ApplicationServices
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Base

''' <summary>
''' Only one process runs at a time, and closing the main form ends the application.
''' </summary>
Public NotInheritable Class SingleInstanceApplication
    Inherits WindowsFormsApplicationBase

    Protected Overrides Sub OnCreateMainForm()
        ' Uses the default form instance, the same object My.Forms.FMMain returns elsewhere.
        Me.MainForm = My.Forms.FMMain
    End Sub
    ''' <summary>
    ''' 当多次启动的时候， 默认实现是弹出第二个程序的警告，
    ''' 现激活第一个程序
    ''' </summary>
    Protected Overrides Sub OnStartupNextInstance(eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)
        MyBase.OnStartupNextInstance(eventArgs)
        ' Runs when a second launch is redirected here. The running window is brought forward
        ' instead.
        Me.MainForm.Activate() ' Activate the application main form
    End Sub
    Public Sub New()
        MyBase.New()
        ' Set whether or not this is a single-instance application
        Me.IsSingleInstance = True
        ' Make sure the application quits when the main form is closed
        Me.ShutdownStyle = ShutdownMode.AfterMainFormCloses
    End Sub
End Class

Public Module MyHub
    Private _mainForm As FMMain
    Public mMultilingualHelper As Lorvinix.Multilingual.MultilingualHelper

    Public Function init() As SuccessFailResult
        Return DalnoLix.MyHub.init()
    End Function

    Public ReadOnly Property mBase As GlobalBase
        Get
            Return DalnoLix.MyHub.mBase
        End Get
    End Property

    ''' <summary>
    ''' Setting this also publishes the form to DalnoLix.MyHub.globalMainForm. Assign through the
    ''' property, not through _mainForm, to keep both in step.
    ''' </summary>
    Friend Property mMainForm As FMMain
        Get
            Return _mainForm
        End Get
        Set(value As FMMain)
            _mainForm = value
            DalnoLix.MyHub.globalMainForm = value
        End Set
    End Property

    Public Property mAddInManager As AddInManager

    Friend ReadOnly Property mTankMonitor As DalnoLix.TankMonitor.TankMonitorMain
        Get
            Return DalnoLix.TankMonitor.MyHub.mModuleMain
        End Get
    End Property
    ''' <summary>
    ''' The module hubs are disposed first and DalnoLix.MyHub last.
    ''' </summary>
    Public Sub disposeHub()
        DalnoLix.TankMonitorFacade.MyHub.disposeHub()
        DalnoLix.TankMonitor.MyHub.disposeMe()
        DalnoLix.TankMonitor.LNG.MyHub.disposeHub()
        DalnoLix.MyHub.disposeHub()

        _mainForm = Nothing
        mMultilingualHelper = Nothing
    End Sub

    ''' <summary>
    ''' Asks the user with pResult.mInfo in the text. One overload takes the interface type and the
    ''' other takes SuccessFailResult.
    ''' </summary>
    Public Function questionWhenFalse(pResult As Lorvinix.Contracts.Share.ISuccessFailResult) As Lorvinix.Contracts.Share.ISuccessFailResult
        Return Lorvinix.WinForm.Helper.MsgBoxHelper.questionWhenFalse(pResult, String.Format(My.Resources.rConfirmIgnoreExceptionFmt, pResult.mInfo), mBase.appTitle)
    End Function
    Public Function questionWhenFalse(pResult As SuccessFailResult) As SuccessFailResult
        Return Lorvinix.WinForm.Helper.MsgBoxHelper.questionWhenFalse(pResult, String.Format(My.Resources.rConfirmIgnoreExceptionFmt, pResult.mInfo), mBase.appTitle)
    End Function
End Module

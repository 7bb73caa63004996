' Carries notifications inside the module: code calls the raise methods, and subscribers within
' the module receive the matching events. Selecting a tank also switches the module's tank view.
' The older device-status call is forwarded to the general message event. The event-argument
' classes below package the values that each raise method passes on.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.ShareModuleV200.ILifecycle
Imports System.Collections.Concurrent


''' <summary>
''' 在同一个module中的事件通知，可以用event
''' </summary>
''' <remarks></remarks>
Public Class MyEvent : Implements Lorvinix.ShareModule.ILifecycle.IArm, IDisposable
    '仅用于本module内的event
    Public Event eTMEvent As TMEventHandler
    ''' <summary>
    ''' Raised by raiseTMMessage, and through it by raiseTMIOInfo.
    ''' </summary>
    Public Event eTMMessage As TMMessageHandler

    ''' <summary>
    ''' 发生错误，导致读取数据不成功的进行通知报告。不应该与eTMincident放在一路。用户应该尽量少的看到这样的错误
    ''' </summary>
    ''' <remarks></remarks>
    Public Event eTMIOInfo As TMIOInfoHandler

    ''' <summary>
    ''' 选择罐组 status:busy and enabled 选择状态
    ''' </summary>
    ''' <remarks>主程序监听此事件并转移到罐组选择页或其它</remarks>
    Public Event eSelectTankGroup As EventHandler(Of TwoEventArgs(Of Guid, String))

    ''' <summary>
    ''' 罐被选择，主要是从外部窗体操作罐
    ''' </summary>
    ''' <remarks></remarks>
    Public Event eSelectTank As EventHandler(Of TwoEventArgs(Of Guid, String))


    ''' <summary>
    ''' 选择了在线产品
    ''' </summary>
    ''' <remarks></remarks>
    Public Event eSelectProduct As EventHandler(Of OneTEventArgs(Of String))


    ''' <summary>
    ''' eSelectTankEvent is the backing delegate that Visual Basic declares for eSelectTank, so the
    ''' event is raised only when someone has subscribed. The tank view is still switched to the
    ''' named tank in every case, even with no listeners.
    ''' </summary>
    Public Sub raiseEventSelectTank(ByVal sender As Object, ByVal pTankGid As Guid, ByVal pTankName As String)
        If Me.eSelectTankEvent IsNot Nothing Then
            RaiseEvent eSelectTank(sender, New TwoEventArgs(Of Guid, String)(pTankGid, pTankName))
        End If


        MyHub.mModuleMain.mTankView.changCurrentTank(pTankName, True)
    End Sub

    <Obsolete("淘汰中，请使用具体事件")>
    Public Sub raiseTMEvent(ByVal sender As Object, ByVal pEvent As EnumTankMonitor.EnumTMEvents, ByVal pInfo As String, ByVal pValue As Object)
        RaiseEvent eTMEvent(sender, New TMEventArgs(pEvent, pInfo, pValue))
    End Sub

    Public Sub raiseTMMessage(ByVal sender As Object, ByVal pMessage As EnumTankMonitor.EnumTMMessage, ByVal pInfo As String, ByVal pStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        RaiseEvent eTMMessage(sender, New TMMessageArgs(pMessage, pInfo, pStatus))
    End Sub

    <Obsolete("淘汰中，请使用MessageCenter或raiseTMMessage代替")>
    Public Sub raiseTMIOInfo(ByVal sender As IOAdapterBase, ByVal pInfo As String, ByVal pStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        ' For older callers, the text goes out on eTMMessage as a deviceStatus message, with the
        ' adapter as sender.
        raiseTMMessage(sender, EnumTankMonitor.EnumTMMessage.deviceStatus, pInfo, pStatus)
    End Sub


    ''' <summary>
    ''' Nothing to prepare; it always reports success.
    ''' </summary>
    Public Function init() As HandleResult Implements Lorvinix.ShareModule.ILifecycle.IArm.init
        Return HandleResult.mOKResult

    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' No resources are held, so disposal only records the flag.
        If Not Me.disposedValue Then
            If disposing Then

            End If

        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic 添加此代码是为了正确实现可释放模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清除代码放在上面的 Dispose(ByVal disposing As Boolean) 中。
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class


#Region "事件参数"
''' <summary>
''' 业务层的事件参数，生命周期是一个事务。
''' </summary>
''' <remarks></remarks>
Public Class TMEventArgs : Inherits MMSEventArgs
    ''' <summary>
    ''' Identifies which business event these arguments belong to.
    ''' </summary>
    Public mEvent As EnumTankMonitor.EnumTMEvents
    Public Sub New(ByVal pEvent As EnumTankMonitor.EnumTMEvents)
        MyBase.new()
        Me.mEvent = pEvent
    End Sub
    ''' <summary>
    ''' mInfo and myValue are inherited from MMSEventArgs.
    ''' </summary>
    Public Sub New(ByVal pEvent As EnumTankMonitor.EnumTMEvents, ByVal pInfo As String, ByVal pValue As Object)
        MyBase.new()
        Me.mEvent = pEvent
        Me.mInfo = pInfo
        myValue = pValue
    End Sub

End Class

Public Class TMMessageArgs : Inherits MMSMessageArgs
    Public mMessageType As EnumTankMonitor.EnumTMMessage

    Public Sub New(ByVal pMessage As EnumTankMonitor.EnumTMMessage)
        MyBase.New()
        Me.mMessageType = pMessage
    End Sub

    ''' <summary>
    ''' Fills the inherited info text and status; the one-argument constructor leaves them at their
    ''' defaults.
    ''' </summary>
    Public Sub New(ByVal pMessage As EnumTankMonitor.EnumTMMessage, ByVal pInfo As String, ByVal pStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        MyBase.new()
        Me.mMessageType = pMessage
        Me.mInfo = pInfo
        Me.minfoStatus = pStatus
    End Sub
End Class
#End Region

' An IO adapter that stands in for a serial or network port by routing outgoing data through
' MyHub.mModuleMain.mRemoting. Being "connected" means that remoting object exists and is active.
' start and disConnected both test this: start returns a fail result and posts a message when it
' is not ready, while sendData quietly does nothing. sendData raises a send event with the raw
' bytes, then passes an ASCII string to requestCommData on an asynchronous delegate call; failures
' are reported from the completion callback. The buffer-size properties and receiveData throw
' NotSupportedException.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Security
Imports System.ComponentModel
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class VirtualIOAdapter
    Inherits IOAdapterBase

    Private disposedValue As Boolean = False

    ''' <summary>
    ''' pComConfig must not be Nothing, since mSlaveMode is read from it before it is stored.
    ''' </summary>
    Public Sub New(pComConfig As DalnoLix.Entity.Config_Communication, pReceiveDataCaller As DGReceiveData)
        MyBase.New(pReceiveDataCaller, pComConfig.mSlaveMode)

        mCommConfig = pComConfig
    End Sub

    ''' <summary>
    ''' DirectCast throws if mExtend does not match the media type. Any other media type, or a
    ''' missing config, gives an empty string.
    ''' </summary>
    Public Overrides ReadOnly Property portName() As String
        Get
            If mCommConfig IsNot Nothing Then
                If mCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.Serial Then
                    Return DirectCast(mCommConfig.mExtend, SerialPortExtendBase).fSerialPort & "(虚拟)"
                ElseIf mCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.Net Then
                    Return DirectCast(mCommConfig.mExtend, TcpExtendBase).fName & "(虚拟)"
                End If
            End If
            Return String.Empty
        End Get
    End Property
    Public Overrides ReadOnly Property mIsVirtual As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides ReadOnly Property mIsBackup As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Evaluated on each read, so it follows the remoting state live.
    ''' </summary>
    Public Overrides ReadOnly Property disConnected As Boolean
        Get
            If MyHub.mModuleMain.mRemoting Is Nothing OrElse MyHub.mModuleMain.mRemoting.mIsActive = False Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    '获取或设置接收缓冲区的大小，单位为字节
    Public Overrides Property readBufferSize() As Integer
        Get
            Throw New NotSupportedException("虚拟串口类不支持此方法")
        End Get
        Set(ByVal value As Integer)
            Throw New NotSupportedException("虚拟串口类不支持此方法")
        End Set
    End Property

    Protected Overrides Sub receiveData(ByVal pData() As Byte)
        Throw New NotSupportedException("虚拟串口类不支持此方法")
    End Sub

    '启动
    Public Overrides Function start() As SuccessFailResult
        ' Nothing is opened here; start only checks readiness and reports the outcome to the
        ' status bar, the debug trace or the IO info event.
        If MyHub.mModuleMain.mRemoting Is Nothing OrElse MyHub.mModuleMain.mRemoting.mIsActive = False Then
            Dim xResult As SuccessFailResult
            xResult = SuccessFailResult.createFailResult("远程环境未准备好，无法启动虚拟串口")
            MyHub.mBase.mMessageCenter.addMessage(xResult.mInfo, EMMessageStatus.Error, EMGlobalMessageShowLocation.StatusBar, EMImportanceDegree.Normal)
            MyHub.mBase.mDebugLog.writerTrace(xResult.mInfo, "VirtualTankComm")
            Return xResult.getSelf()
        End If
        MyHub.mModuleMain.mEvent.raiseTMIOInfo(Me, "远程环境已准备好，启动虚拟串口", EMMessageStatus.Information)
        MyHub.mBase.mDebugLog.writerTrace("远程环境已准备好，启动虚拟串口", "VirtualTankComm")
        Return SuccessFailResult.mSuccessResult
    End Function


    Private Delegate Sub sendData2Caller(ByVal pData As String) '过程的定义同委托


    '发送数据
    Public Overrides Function sendData(theData() As Byte, Optional pUserData As String = Nothing) As SuccessFailResult
        Try
            ' A disconnected adapter returns DoNothing, not a failure, and raises no send event.
            If disConnected = True Then
                Return SuccessFailResult.mDoNothingResult
            End If
            ' ASCII decoding turns each byte above 127 into '?', so 0xFF is sent as "?". The event
            ' below still gets the raw bytes.
            Dim xData As String = System.Text.Encoding.ASCII.GetString(theData)
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(DalnoLix.Entity.ModShareDefind.EMCommMessageClass.Send, theData, mCommConfig, "虚拟串口")

            Dim xde As New sendData2Caller(AddressOf sendData2)

            ' Success is returned as soon as the call is queued, so it does not mean the remote
            ' side received the data. The delegate itself is passed as state so the callback can
            ' call EndInvoke on it.
            xde.BeginInvoke(xData, New AsyncCallback(AddressOf sendData2Completed), xde)

            Return SuccessFailResult.mSuccessResult
        Catch ioEx As IOException
            MyHub.mBase.mDebugLog.writeOftenError(Me, ioEx, "VirtualIOAdapter.sendData", "VirtualIOAdapter.sendData")
            Return SuccessFailResult.createFailResult("发送出现错误：" & ioEx.Message)

        End Try
    End Function
    Private Sub sendData2(pData As String)
        ' Runs on a background thread and reads mRemoting again, at the time of sending.
        MyHub.mModuleMain.mRemoting.requestCommData(mCommConfig.mGID, pData)

    End Sub
    Private Sub sendData2Completed(ByVal pResult As IAsyncResult)
        Dim xde As sendData2Caller = DirectCast(pResult.AsyncState, sendData2Caller)
        Try
            ' EndInvoke rethrows any exception raised inside sendData2, which is how send failures
            ' get logged here.
            xde.EndInvoke(pResult)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerTrace("虚拟串口发送失败：" & ex.Message, "VirtualTankComm")
            MyHub.mModuleMain.mEvent.raiseTMIOInfo(Me, "虚拟串口发送失败：" & ex.Message, EMMessageStatus.Error)
        End Try
    End Sub

    Public Overrides Property writeBufferSize() As Integer
        Get
            Throw New NotSupportedException("虚拟串口类不支持此方法")
        End Get
        Set(ByVal value As Integer)
            Throw New NotSupportedException("虚拟串口类不支持此方法")
        End Set
    End Property

#Region "释放"

    ''' <summary>
    ''' The closing message is raised at most once, on the first call with disposing True, but the
    ''' base Dispose runs on every call.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' release any managed resources.
                MyHub.mModuleMain.mEvent.raiseTMIOInfo(Me, "虚拟串口关闭", EMMessageStatus.Information)
            End If

        End If
        disposedValue = True

        ' Call the overridden dispose method of the base class' resource manager to release resources
        MyBase.Dispose(disposing)
    End Sub


#End Region
End Class

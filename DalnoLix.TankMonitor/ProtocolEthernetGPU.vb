''' <summary>
''' Runs a monitoring protocol whose I/O goes through a UDP adapter, or through a virtual adapter
''' when the module's remoting is in client mode, with incoming messages handed to getInputMessage.
''' A patrol routine compares the time since _LastTime with _CIUWaitSecond to decide that the CIU is
''' lost. It raises alerts once, counts further patrols, probes the CIU, and every tenth patrol
''' tries to switch communication. Past 100 patrols it restarts the adapter. runMainComm holds
''' _MutexPatrol while it replaces the adapter with a UDP one.
''' </summary>
Public Class ProtocolEthernetGPU : Inherits  ProtocolEnraf
    ''' <summary>
    ''' 通讯适配器
    ''' </summary>
    ''' <remarks></remarks>
    Private _communicationAdapter As IOAdapterBase
   
    Public Overrides Property mIOAdapter() As IOAdapterBase
        Get
            Return _communicationAdapter
        End Get
        Set(ByVal value As IOAdapterBase)
            _communicationAdapter = value
        End Set
    End Property
    Protected Overrides Sub createIOAdapter()
        ' The adapter is created and initialised only once; later calls keep the existing adapter
        ' until something else closes or replaces it.
        If Me.mIOAdapter Is Nothing Then
            If MyHub.mModuleMain.mRemoting IsNot Nothing AndAlso MyHub.mModuleMain.mRemoting.mIsClient Then
                mIOAdapter = New VirtualIOAdapter(mCommConfig, AddressOf getInputMessage)
            Else
                mIOAdapter = New UDPCommunicationAdapter(mCommConfig, AddressOf getInputMessage)
            End If
            mIOAdapter.init()
        End If
    End Sub
    Protected Overrides Sub patrolCIU()
        '启动时必须査查CIU
        '通讯IO断开或异常时，必须查查CIU
        '每 IntervalOfInquiry 间隔查查CIU
        If _Halt Then Return
    
        ' _LastTime is not updated here, so the gap keeps growing across patrols until received
        ' data moves it forward.
        Dim mLostSeconds As TimeSpan = Date.Now.Subtract(_LastTime)

        '当间隔超过  _CIUWaitSecond 秒，确定CIU中断
        If mLostSeconds.TotalSeconds > _CIUWaitSecond Then
            mCIUFound = False
            ' A count of zero or less means this outage has not been reported yet, so the report
            ' and alert go out only once per outage.
            If _connectCIUTryCount <= 0 Then
                _connectCIUTryCount = 1
              
                Call MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "CIU中断" & CInt(mLostSeconds.TotalSeconds) & "秒", DalnoLix.Entity.EnumMessageStatus.Report)
                MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumCommon.EnumTMEvents.ciuDisconnected, "CIU失去连接", "")
                MyHub.mModuleMain.mAlert.addTankAlert(TankAlert.mAllGID, _
                                  "串口通讯异常", _
                                  "与CIU通讯中断，请检查CIU或计算机串口之连接或设置是否正确", _
                                  CInt(mLostSeconds.TotalSeconds) & "秒", _
                                  9, mIOAdapter.portName, _
                                  0, TankAlert.mCommPortAlertClassGID)
            Else
                _connectCIUTryCount += 1
            End If
        End If

        If mCIUFound Then
            _checkCIU = False

        Else
            ' With the count at 101 the adapter is restarted and the count goes back to 0. If the
            ' gap is still too long on the next patrol, the outage is reported again as new.
            If _connectCIUTryCount > 100 Then
                Call MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "CIU中断" & CInt(mLostSeconds.TotalSeconds) & "秒,无法恢复连接", DalnoLix.Entity.EnumMessageStatus.Report)
                Call MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumCommon.EnumTMEvents.ciuDisconnected, "CIU断开,无法恢复连接", "")
                restartIOAdapter()
                _connectCIUTryCount = 0

            ElseIf _connectCIUTryCount Mod 10 = 0 Then '每10次报告一次
                Call MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumCommon.EnumTMEvents.ciuDisconnected, "CIU失去连接", "")
                ' runVirtualComm is tried only when virtual comm is not in use, and real comm is
                ' started only if that attempt returns False.
                If Not Me.mIsUseVirtualComm AndAlso Not Me.runVirtualComm() Then
                    Me.runMainComm()
                End If
            Else
                sendCommand2CIU("X"c)
            End If
            _checkCIU = True
        End If

    End Sub

  
    Public Overrides Function runMainComm() As Boolean
        ' If the mutex is not obtained within 5 seconds, or an exception is caught, the function
        ' reaches its end without Return and yields the default False.
        If _MutexPatrol.WaitOne(5000, False) Then
            Try
                MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EnumGlobalMessageShowType.BallonTips, "尝试启用真实通讯", DalnoLix.Entity.EnumMessageStatus.Report)
                closeIOAdapter() '关闭已工作的通信适配器
                Dim mComm As New UDPCommunicationAdapter(mCommConfig, AddressOf getInputMessage)
                mIOAdapter = mComm
                mIOAdapter.init()
                Return mIOAdapter.run()
            Catch ex As Exception
                Call MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "遇到问题，真实通讯无法恢复", DalnoLix.Entity.EnumMessageStatus.Fail)
            Finally
                ' The Finally block also runs after the Return in the Try block, so the mutex is
                ' released on every path that acquired it.
                _MutexPatrol.ReleaseMutex()
            End Try
        Else
            Call MyHub.mModuleMain.mEvent.raiseTMIOInfo(mIOAdapter, "通讯忙，无法切换到真实通讯，稍候再试", DalnoLix.Entity.EnumMessageStatus.Fail)
        End If
    End Function
 
    Public Sub New(ByVal pGID As Guid)
        MyBase.New(pGID)
    End Sub
End Class

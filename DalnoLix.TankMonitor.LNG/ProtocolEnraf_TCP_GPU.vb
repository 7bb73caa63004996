''' <summary>
''' Enraf GPU protocol over TCP (LNGTankProtocolFactory: EnrafTCP on an Ethernet link): the Enraf
''' protocol with a TCP client channel to the GPU in place of the serial port, or the virtual
''' channel when asked for one and the redundancy partner provides it.
''' </summary>
Public Class ProtocolEnraf_TCP_GPU
    Inherits ProtocolEnraf

    Public Sub New(ByVal pGID As Guid, pManager As TankProtocolManager)
        MyBase.New(pGID, pManager)
    End Sub

    Protected Overrides Function createIOAdapter(Optional pCommChannelType As EMCommChannelType = EMCommChannelType.eMain) As SuccessFailResult
        If pCommChannelType = EMCommChannelType.Virtual AndAlso haveVirtualComm.mResult = EMYesNo.resultYes Then
            mIOAdapter = New VirtualIOAdapter(mCommConfig, New DGReceiveData(AddressOf getInputMessage))
        Else
            mIOAdapter = New TcpClientCommunicationAdapter(mCommConfig, New DGReceiveData(AddressOf getInputMessage))
        End If
        mIOAdapter.init()
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

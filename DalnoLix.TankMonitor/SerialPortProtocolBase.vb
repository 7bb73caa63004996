' Supplies the I/O adapter for serial-port tank protocols: each create function builds an adapter
' from mCommConfig that is wired to getInputMessage, stores it in mIOAdapter and records the
' active channel type. The backup path commits only after useBackupComm succeeds.
Option Strict On
Option Explicit On
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

''' <summary>
''' 串口设备协议通讯基类
''' </summary>
Public MustInherit Class SerialPortProtocolBase
    Inherits TankProtocolBase
    Sub New(ByVal pGID As Guid, ByVal pManager As TankProtocolManager)
        MyBase.New(pGID, pManager)
    End Sub

    Protected Overrides Function createMainAdapter() As SuccessFailResult
        Dim vAdapter As New TankCommunicationAdapter(mCommConfig, AddressOf getInputMessage, mCommConfig.mSlaveMode)
        mIOAdapter = vAdapter
        _commChannelType = EMCommChannelType.RTU
        Return SuccessFailResult.mSuccessResult
    End Function

    Protected Overrides Function createBackAdapter() As SuccessFailResult
        Dim vAdapter As New TankCommunicationAdapter(mCommConfig, AddressOf getInputMessage, mCommConfig.mSlaveMode)
        Dim vResult = vAdapter.useBackupComm
        If vResult.mResult = EMSuccessFail.resultSuccess Then
            mIOAdapter = vAdapter
            _commChannelType = EMCommChannelType.RTU_Back
            Return SuccessFailResult.mSuccessResult
        End If
        ' On failure the unused adapter is disposed, and mIOAdapter and the channel type keep
        ' their previous values, so the caller sees only the returned error with an added note.
        vAdapter.Dispose()
        vResult.insertInfo("无法创建备用通讯")
        Return vResult.toSuccessFailResult
    End Function

    Protected Overrides Function createVirtualAdapter() As SuccessFailResult
        mIOAdapter = New VirtualIOAdapter(mCommConfig, AddressOf getInputMessage)
        _commChannelType = EMCommChannelType.Virtual
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

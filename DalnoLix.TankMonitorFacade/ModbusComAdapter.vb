' Opens the serial port for Modbus traffic and marks the time of every chunk of bytes it receives
' before handing the bytes to the base adapter. If the port will not open, the error goes to the
' debug log and the message center, is raised as a global message through the manager chain, and
' is returned as a failed result.
Option Explicit On

Imports DalnoLix.Contracts.Base
Imports DalnoLix.Entity
Imports System.IO.Ports
Imports System.Threading.Thread
Imports Lorvinix.ShareModule
Imports Lorvinix.ProtocolParse

Public Class ModbusComAdapter : Inherits ComAdapterBase

    Public mManager As ModbusProtocolBase

    Public Sub New(pComConfig As Entity.Config_Communication, pReceiveDataCaller As DGReceiveData, pManager As ModbusProtocolBase)
        MyBase.New(pComConfig, pReceiveDataCaller, True)
        mManager = pManager
    End Sub

    Protected Overrides Sub receiveData(pData() As Byte)
        ' Stamp the receive time before the base call, so anything that call triggers already sees
        ' the new time.
        mReceiveTime = Date.Now
        MyBase.receiveData(pData)
    End Sub
    Protected Overrides Function openCom() As SuccessFailResult
        Try
            xComCtrl.Open()
            ' Drop bytes left in both buffers so the first exchange after opening does not read
            ' stale data.
            xComCtrl.DiscardInBuffer()
            xComCtrl.DiscardOutBuffer()
            ' A successful open resets the restart count kept by the base adapter.
            _RestartCount = 0
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Dim rErrMsg As String = String.Format(My.Resources.rErrCommCannotOpendFmt2, portName, ex.Message)
            MyHub.mBase.mDebugLog.writerError("ModbusComAdapter.openCom", ex, rErrMsg)
            MyHub.mBase.mMessageCenter.addMessage(rErrMsg, EMMessageStatus.ShowInDebugLog_ShowAlert_Ack, EMGlobalMessageShowLocation.NotCreateRecord, EMImportanceDegree.Error)
            ' The global message uses a format without the exception text, while the log and
            ' message center get the full message.
            mManager.mManager.mManager.raiseEventGlobalMessage(String.Format(My.Resources.rErrCommCannotOpendFmt, portName), EMMessageStatus.ShowInDebugLog_ShowAlert_Ack)
            Return SuccessFailResult.createFailResult(rErrMsg)
        End Try
    End Function
End Class

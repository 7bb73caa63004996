Imports System.Runtime.CompilerServices

''' <summary>
''' The requests of the tank monitor to the host's message center (MessageCenter, DalnoLix): a message the
''' operator answers (confirm or cancel), whose answer (fHandleResult) goes to the caller's call back
''' together with the parameters it handed over (mCallParameter). The message is kept and shown in
''' the message center like any other; the question is asked in a message box on a thread of its own,
''' so a polling thread that asks does not wait for the answer.
''' </summary>
Public Module MessageCenterRequest

    <Extension>
    Public Function createRequestMessage(pCenter As MessageCenter, pMessage As String, pCallBack As Action(Of ETCombinedMessage),
                                         pConfirmType As EMConfirmType, pClassGID As Guid, pAutoCloseSecond As Integer,
                                         ParamArray pCallParameter() As Object) As ETCombinedMessage
        Dim lMessage As New ETCombinedMessage
        lMessage.fKey = Guid.NewGuid
        lMessage.fMessage = pMessage
        lMessage.fNeedConfirm = True
        lMessage.fConfirmType = pConfirmType
        lMessage.fClassGID = pClassGID
        lMessage.fAutoCloseSecond = pAutoCloseSecond
        lMessage.fCreateTime = Date.Now
        lMessage.fMessageStatus = EMMessageStatus.Warning
        lMessage.mCallBack = pCallBack
        lMessage.mCallParameter = If(pCallParameter, New Object() {})
        Return lMessage
    End Function

    <Extension>
    Public Sub addMessageObject(pCenter As MessageCenter, pMessage As ETCombinedMessage)
        If pMessage Is Nothing Then Return
        pCenter.addMessage(pMessage.fMessage, pMessage.fClassGID, pMessage.fMessageStatus, EMGlobalMessageShowLocation.StatusBar)
        If Not pMessage.fNeedConfirm Then Return
        Threading.ThreadPool.QueueUserWorkItem(
            Sub(state)
                Dim lButtons = If(pMessage.fConfirmType = EMConfirmType.eYesNo, MsgBoxStyle.YesNo, MsgBoxStyle.OkCancel)
                Dim lAnswer = MsgBox(pMessage.fMessage, lButtons Or MsgBoxStyle.Question)
                pMessage.fHandleResult = If(lAnswer = MsgBoxResult.Ok OrElse lAnswer = MsgBoxResult.Yes,
                                            EMMessageHandleResult.userDO, EMMessageHandleResult.userCancel)
                pMessage.fHandleTime = Date.Now
                If pMessage.mCallBack IsNot Nothing Then pMessage.mCallBack.DynamicInvoke(pMessage)
            End Sub)
    End Sub

    <Extension>
    Public Sub addRequestMessage(pCenter As MessageCenter, pMessage As String, pCallBack As Action(Of ETCombinedMessage),
                                 pConfirmType As EMConfirmType, pClassGID As Guid, pAutoCloseSecond As Integer,
                                 ParamArray pCallParameter() As Object)
        pCenter.addMessageObject(pCenter.createRequestMessage(pMessage, pCallBack, pConfirmType, pClassGID, pAutoCloseSecond, pCallParameter))
    End Sub

    <Extension>
    Public Sub addRequestMessage(pCenter As MessageCenter, pMessage As String, pCallBack As Action(Of ETCombinedMessage),
                                 pConfirmType As EMConfirmType, pClassGID As Guid, pCallParameter() As Object)
        pCenter.addMessageObject(pCenter.createRequestMessage(pMessage, pCallBack, pConfirmType, pClassGID, 0, pCallParameter))
    End Sub
End Module

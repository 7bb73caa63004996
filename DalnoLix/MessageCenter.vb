' Collects the messages that modules post through the addMessage family; every path ends in post.
' Each MessageItem takes its time when it is created, is stored in a capped, lock-guarded list
' when it is to be saved, is raised to eNewMessage subscribers, and is passed to the global
' display unless its location is none. The overloads differ only in defaults: no class GUID, the
' status bar, common importance and 30 seconds. addAutoReductionMessage puts a per-text time check
' in front of that path, and mMessageList hands out copies so readers do not hold the lock while
' they enumerate.
Imports CB = DalnoLix.Contracts.Base

''' <summary>
''' 消息中心: the messages of all modules. Each message is kept in mMessageList (newest last, at most
''' mMaxCount), raised as eNewMessage and shown where its location says through
''' GlobalEvent.raiseGlobalMessageEvent (status bar, task pop-up or message box). Not-saved messages
''' are shown but not kept.
''' </summary>
Public Class MessageCenter
    Implements CB.IMessageCenter

    ''' <summary>
    ''' One posted message. mTime is set when the item is constructed, just before post runs, so it
    ''' holds the posting time. mImportanceDegree and mAutoCloseSecond reach only eNewMessage
    ''' subscribers and mMessageList readers; post does not pass them to the global display.
    ''' </summary>
    Public Class MessageItem
        Public Property mTime As Date = Date.Now
        Public Property mMessage As String
        Public Property mClassGID As Guid
        Public Property mStatus As CB.EMMessageStatus
        Public Property mShowLocation As CB.EMGlobalMessageShowLocation
        Public Property mImportanceDegree As CB.EMImportanceDegree
        Public Property mAutoCloseSecond As Integer
        ''' <summary>The names the modules' message handlers (DalnoLix.TankMonitorFacade, TankMonitorExportExecutor) read.</summary>
        Public ReadOnly Property fClassGID As Guid
            Get
                Return mClassGID
            End Get
        End Property
        Public ReadOnly Property fMessage As String
            Get
                Return mMessage
            End Get
        End Property
        Public ReadOnly Property fMessageStatus As CB.EMMessageStatus
            Get
                Return mStatus
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Raised for every posted message, saved or not, on the posting thread and outside the list
    ''' lock, so a handler may read mMessageList without deadlocking. A handler that throws stops
    ''' post before the global display.
    ''' </summary>
    Public Event eNewMessage As EventHandler(Of OneTEventArgsOfMessage)
    Public Class OneTEventArgsOfMessage
        Inherits EventArgs
        Public ReadOnly Property mMessage As MessageItem
        Public Sub New(pMessage As MessageItem)
            mMessage = pMessage
        End Sub
    End Class

    ''' <summary>
    ''' Each saved add removes at most one oldest item. With 500 stored, the 501st add drops index 0
    ''' and the count stays at 500.
    ''' </summary>
    Public mMaxCount As Integer = 500
    Private ReadOnly _List As New List(Of MessageItem)
    ''' <summary>
    ''' The same message is not shown again within this many seconds (addAutoReductionMessage).
    ''' </summary>
    Private ReadOnly _LastShown As New Dictionary(Of String, Date)

    ''' <summary>
    ''' Empties the stored list only; the repeat-suppression times in _LastShown are kept. The
    ''' result is always True.
    ''' </summary>
    Public Function init() As Boolean
        SyncLock _List
            _List.Clear()
        End SyncLock
        Return True
    End Function

    ''' <summary>
    ''' Each read copies the list under the lock, so callers can enumerate while other threads post.
    ''' The MessageItem objects inside are the same instances as in the store.
    ''' </summary>
    Public ReadOnly Property mMessageList As List(Of MessageItem)
        Get
            SyncLock _List
                Return New List(Of MessageItem)(_List)
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Picks one display for a flag combination by priority: messageBox beats toastNotification,
    ''' and anything with neither bit goes to the status bar. For example, messageBox Or
    ''' toastNotification gives messageBox.
    ''' </summary>
    Private Shared Function toShowType(pLocation As CB.EMGlobalMessageShowLocation) As EnumGlobalMessageShowType
        If (pLocation And CB.EMGlobalMessageShowLocation.messageBox) <> 0 Then Return EnumGlobalMessageShowType.messageBox
        If (pLocation And CB.EMGlobalMessageShowLocation.toastNotification) <> 0 Then Return EnumGlobalMessageShowType.taskPop
        Return EnumGlobalMessageShowType.statusControl
    End Function

    ''' <summary>
    ''' The two status enums share their bit values (common 1, warning/alarm 2, error 4, success 8, fail 16).
    ''' </summary>
    Private Shared Function toStatus(pStatus As CB.EMMessageStatus) As EnumMessageStatus
        ' none has no display status of its own, so it is shown as common; every other value is
        ' converted by its number.
        If pStatus = CB.EMMessageStatus.none Then Return EnumMessageStatus.common
        Return CType(pStatus, EnumMessageStatus)
    End Function

    ''' <summary>
    ''' The item is saved before the event is raised, so a subscriber already finds it in
    ''' mMessageList. Not-saved items skip the list but still reach subscribers and the display.
    ''' </summary>
    Private Sub post(pItem As MessageItem, pSave As Boolean)
        If pSave Then
            SyncLock _List
                _List.Add(pItem)
                If _List.Count > mMaxCount Then _List.RemoveAt(0)
            End SyncLock
        End If
        RaiseEvent eNewMessage(Me, New OneTEventArgsOfMessage(pItem))
        ' A none location keeps the message off screen while it is still stored (when saved) and
        ' still raised as eNewMessage.
        If pItem.mShowLocation <> CB.EMGlobalMessageShowLocation.none Then
            MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(toShowType(pItem.mShowLocation), pItem.mMessage, toStatus(pItem.mStatus))
        End If
    End Sub

    Public Sub addMessageBase(pMessage As String, pClassGID As Guid, pMsgStatus As CB.EMMessageStatus, pShowType As CB.EMGlobalMessageShowLocation, pImportanceDegree As CB.EMImportanceDegree, pAutoCloseSecond As Integer) Implements CB.IMessageCenter.addMessageBase
        ' Every addMessage and addBoxMessage overload ends here, and the item is always saved.
        post(New MessageItem With {.mMessage = pMessage, .mClassGID = pClassGID, .mStatus = pMsgStatus, .mShowLocation = pShowType, .mImportanceDegree = pImportanceDegree, .mAutoCloseSecond = pAutoCloseSecond}, True)
    End Sub

    Public Sub addMessage(pMessage As String, pMsgStatus As CB.EMMessageStatus) Implements CB.IMessageCenter.addMessage
        ' Defaults for the shortest form: no class GUID, status bar, common importance and a
        ' 30-second auto-close.
        addMessageBase(pMessage, Guid.Empty, pMsgStatus, CB.EMGlobalMessageShowLocation.statusControl, CB.EMImportanceDegree.idCommon, 30)
    End Sub

    ''' <summary>
    ''' A status-bar message of the given importance.
    ''' </summary>
    Public Sub addMessage(pMessage As String, pMsgStatus As CB.EMMessageStatus, pImportanceDegree As CB.EMImportanceDegree)
        addMessageBase(pMessage, Guid.Empty, pMsgStatus, CB.EMGlobalMessageShowLocation.statusControl, pImportanceDegree, 30)
    End Sub

    Public Sub addMessage(pMessage As String, pType As CB.EMMessageStatus, pShowLocation As CB.EMGlobalMessageShowLocation) Implements CB.IMessageCenter.addMessage
        addMessageBase(pMessage, Guid.Empty, pType, pShowLocation, CB.EMImportanceDegree.idCommon, 30)
    End Sub

    Public Sub addMessage(pMessage As String, pType As CB.EMMessageStatus, pShowLocation As CB.EMGlobalMessageShowLocation, pImportanceDegree As CB.EMImportanceDegree) Implements CB.IMessageCenter.addMessage
        addMessageBase(pMessage, Guid.Empty, pType, pShowLocation, pImportanceDegree, 30)
    End Sub

    Public Sub addMessage(pMessage As String, pType As CB.EMMessageStatus, pShowLocation As CB.EMGlobalMessageShowLocation, pImportanceDegree As CB.EMImportanceDegree, pAutoCloseSecond As Integer) Implements CB.IMessageCenter.addMessage
        addMessageBase(pMessage, Guid.Empty, pType, pShowLocation, pImportanceDegree, pAutoCloseSecond)
    End Sub

    ''' <summary>
    ''' The class-tagged forms keep common importance; only addMessageBase takes both a GUID and an
    ''' importance.
    ''' </summary>
    Public Sub addMessage(pMessage As String, pClassGID As Guid, pMsgStatus As CB.EMMessageStatus, pShowType As CB.EMGlobalMessageShowLocation) Implements CB.IMessageCenter.addMessage
        addMessageBase(pMessage, pClassGID, pMsgStatus, pShowType, CB.EMImportanceDegree.idCommon, 30)
    End Sub

    Public Sub addMessage(pMessage As String, pClassGID As Guid, pMsgStatus As CB.EMMessageStatus, pShowType As CB.EMGlobalMessageShowLocation, pAutoCloseSecond As Integer) Implements CB.IMessageCenter.addMessage
        addMessageBase(pMessage, pClassGID, pMsgStatus, pShowType, CB.EMImportanceDegree.idCommon, pAutoCloseSecond)
    End Sub

    Public Sub addNotSaveMessage(pMessage As String, pType As CB.EMMessageStatus, pShowType As CB.EMGlobalMessageShowLocation, pImportanceDegree As CB.EMImportanceDegree) Implements CB.IMessageCenter.addNotSaveMessage
        ' The message is not saved, so it never appears in mMessageList. Its class GUID stays
        ' Guid.Empty because neither not-save overload takes one.
        post(New MessageItem With {.mMessage = pMessage, .mStatus = pType, .mShowLocation = pShowType, .mImportanceDegree = pImportanceDegree, .mAutoCloseSecond = 30}, False)
    End Sub

    Public Sub addNotSaveMessage(pMessage As String, pType As CB.EMMessageStatus, pShowType As CB.EMGlobalMessageShowLocation, pAutoCloseSecond As Integer) Implements CB.IMessageCenter.addNotSaveMessage
        post(New MessageItem With {.mMessage = pMessage, .mStatus = pType, .mShowLocation = pShowType, .mImportanceDegree = CB.EMImportanceDegree.idCommon, .mAutoCloseSecond = pAutoCloseSecond}, False)
    End Sub

    ''' <summary>
    ''' Shows the message unless the same text was shown less than pNotShowSecond seconds ago.
    ''' </summary>
    Public Function addAutoReductionMessage(pMessage As String, pMsgStatus As CB.EMMessageStatus, Optional pNotShowSecond As Integer = 30) As Lorvinix.Contracts.Share.ISuccessFailResult Implements CB.IMessageCenter.addAutoReductionMessage
        SyncLock _LastShown
            Dim lLast As Date
            ' The key is the exact message text. The time is refreshed only when the message is
            ' shown. With the default 30 seconds and the same text every 10 seconds, it shows at
            ' 0, is skipped at 10 and 20, and shows again at 30 because 30 is not less than 30.
            If _LastShown.TryGetValue(pMessage, lLast) AndAlso (Date.Now - lLast).TotalSeconds < pNotShowSecond Then Return SuccessFailResult.mDoNothing
            _LastShown(pMessage) = Date.Now
        End SyncLock
        ' The lock is released before display. A shown message takes the default addMessage path,
        ' so it is stored and goes to the status bar.
        addMessage(pMessage, pMsgStatus)
        Return SuccessFailResult.mSuccess
    End Function

    Public Sub addBoxMessage(pMessage As String, pType As CB.EMMessageStatus, pAutoCloseSecond As Integer) Implements CB.IMessageCenter.addBoxMessage
        ' Box messages are stored like any other and shown through the message-box display.
        addMessageBase(pMessage, Guid.Empty, pType, CB.EMGlobalMessageShowLocation.messageBox, CB.EMImportanceDegree.idCommon, pAutoCloseSecond)
    End Sub

    Public Sub addBoxMessage(pMessage As String, pClassGID As Guid, pType As CB.EMMessageStatus, pAutoCloseSecond As Integer) Implements CB.IMessageCenter.addBoxMessage
        addMessageBase(pMessage, pClassGID, pType, CB.EMGlobalMessageShowLocation.messageBox, CB.EMImportanceDegree.idCommon, pAutoCloseSecond)
    End Sub

    Public Sub addMessageBoxMessage(pMessage As String, pType As CB.EMMessageStatus, pAutoCloseSecond As Integer)
        ' Same as addBoxMessage without a class GUID.
        addBoxMessage(pMessage, pType, pAutoCloseSecond)
    End Sub
End Class

' Pairs onShowHelpInfo, which takes text, a status and an auto-close delay, with an eHelpInfo
' event carrying ETHelpInfo.
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
''' <summary>
''' 消息提供
''' </summary>
Public Interface IHelpProvider

    Event eHelpInfo As EventHandler(Of OneTEventArgs(Of ETHelpInfo))

    Sub onShowHelpInfo(ByVal pHelpInfo As String, ByVal pStatus As EMMessageStatus, Optional ByVal pAutoCloseSecond As Integer = 0)

End Interface

' Data holder for one help or status message, implementing IETHelpInfo with a text, a status, a
' creation time, a unique key and a count of auto-close seconds.
Imports Lorvinix
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Models

''' <summary>
''' 进行帮助提示,这个模块是用于作为一个
''' </summary>
''' <remarks></remarks>
Public Class ETHelpInfo
    Implements IETHelpInfo
    ''' <summary>
    ''' 用来做唯一键值的,用来判断那个进行移除和是哪个用来进行,用来
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mKey As Guid Implements IETHelpInfo.mKey

    ''' <summary>
    ''' 其他内容
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mMessage As String Implements IETHelpInfo.mMessage
    ''' <summary>
    ''' 创建时间
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mCreateTime As Date Implements IETHelpInfo.mCreateTime

    ''' <summary>
    ''' 状态
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mStatus As EMMessageStatus Implements IETHelpInfo.mStatus


    ''' <summary>
    ''' Stamps the local creation time and a fresh Guid, so two messages with identical text still
    ''' get distinct keys.
    ''' </summary>
    Public Sub New(pMessage As String, pStatus As EMMessageStatus)
        mMessage = pMessage
        mStatus = pStatus
        mCreateTime = Date.Now
        mKey = Guid.NewGuid
    End Sub

    ''' <summary>
    ''' Chains to the two-argument constructor first, then sets the auto-close seconds, which
    ''' otherwise stay 0.
    ''' </summary>
    Public Sub New(pMessage As String, pStatus As EMMessageStatus, pAutoCloseSecond As Integer)
        Me.New(pMessage, pStatus)
        mAutoCloseSecond = pAutoCloseSecond
    End Sub


    Public Property mAutoCloseSecond As Integer = 0 Implements IETHelpInfo.mAutoCloseSecond
End Class

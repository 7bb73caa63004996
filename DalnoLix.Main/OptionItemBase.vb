' OptionItemBase gives IOptionUCItem pages their defaults: a subclass supplies the name, title,
' width and the init, start, checkReady and saveData steps, and everything else answers empty,
' zero, Nothing or OK. OptionNormal, for example, keeps the master in _Master during init and
' marks _initResult true, and close clears both so that a later init builds afresh. A subclass
' wires its panel's changed event to the protected onChanged overload, which re-raises it as
' eChanged with the page as sender. showHelp reaches the master only while one is held.
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule

''' <summary>
''' Base of the option pages that the option view (mBase.openOptionView) hosts: the page's panel
''' comes from init, the view checks, saves and closes it through the members below.
''' </summary>
Public MustInherit Class OptionItemBase
    Implements IOptionUCItem

    ''' <summary>
    ''' Set by a subclass's init and cleared by close. showHelp tests it for Nothing, so help sent
    ''' before init or after close is silently dropped.
    ''' </summary>
    Protected _Master As IOptionMaster
    ''' <summary>
    ''' Starts as DoNothing. OptionNormal calls setTrue on it after building its panel, and close
    ''' puts a fresh DoNothing back in its place.
    ''' </summary>
    Protected _initResult As SuccessFailResult = SuccessFailResult.createDoNothing(String.Empty)
    ''' <summary>
    ''' OptionNormal sets this to mSuccess in start. close does not reset it.
    ''' </summary>
    Protected _startResult As ISuccessFailResult = SuccessFailResult.createDoNothing(String.Empty)

    Public Event eChanged As EventHandler Implements IOptionUCItem.eChanged
    Public Event eSaved As EventHandler Implements IOptionUCItem.eSaved

    Public Sub onChanged(e As EventArgs) Implements IOptionUCItem.onChanged
        RaiseEvent eChanged(Me, e)
    End Sub

    ''' <summary>
    ''' The panel's changed event is handed on as the page's eChanged.
    ''' </summary>
    Protected Sub onChanged(sender As Object, e As EventArgs)
        ' Calling the public overload makes the page, not the panel, the sender of eChanged.
        onChanged(e)
    End Sub

    Public Sub onSaved(e As EventArgs) Implements IOptionUCItem.onSaved
        RaiseEvent eSaved(Me, e)
    End Sub

    Public MustOverride ReadOnly Property mName As String Implements IOptionUCItem.mName
    Public MustOverride ReadOnly Property mTitle As String Implements IOptionUCItem.mTitle

    ''' <summary>
    ''' These five string properties default to empty: no group, group title, group right key, image
    ''' key or right key. OptionNormal overrides only mRightKey.
    ''' </summary>
    Public Overridable ReadOnly Property mGroup As String Implements IOptionUCItem.mGroup
        Get
            Return String.Empty
        End Get
    End Property

    Public Overridable ReadOnly Property mGroupTitle As String Implements IOptionUCItem.mGroupTitle
        Get
            Return String.Empty
        End Get
    End Property

    Public Overridable ReadOnly Property mGroupRightKey As String Implements IOptionUCItem.mGroupRightKey
        Get
            Return String.Empty
        End Get
    End Property

    Public Overridable ReadOnly Property mImgKey As String Implements IOptionUCItem.mImgKey
        Get
            Return String.Empty
        End Get
    End Property

    Public Overridable ReadOnly Property mRightKey As String Implements IOptionUCItem.mRightKey
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Nothing: the view saves the page through saveData.
    ''' </summary>
    Public Overridable ReadOnly Property mApplyHandler As Func(Of ISuccessFailResult) Implements IOptionUCItem.mApplyHandler
        Get
            Return Nothing
        End Get
    End Property

    Public Overridable ReadOnly Property mOKHandler As Func(Of ISuccessFailResult) Implements IOptionUCItem.mOKHandler
        Get
            Return Nothing
        End Get
    End Property

    Public MustOverride ReadOnly Property mDesiredWidth As Integer Implements IOptionUCItem.mDesiredWidth

    Public Overridable ReadOnly Property mDefaultLevel As Integer Implements IOptionUCItem.mDefaultLevel
        Get
            ' Default level is zero unless a subclass overrides it.
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Returns the panel the view hosts. OptionNormal hands back the same instance on repeated
    ''' calls until close.
    ''' </summary>
    Public MustOverride Function init(pMaster As IOptionMaster) As ISuccessFailResult(Of UserControl) Implements IOptionUCItem.init
    Public MustOverride Function start() As ISuccessFailResult Implements IOptionUCItem.start
    Public MustOverride Function checkReady() As IYesNoResult Implements IOptionUCItem.checkReady
    Public MustOverride Function saveData() As ISuccessFailResult Implements IOptionUCItem.saveData

    Public Overridable Function closing() As IOKCancelResult Implements IOptionUCItem.closing
        ' By default a page never holds up closing.
        Return OKCancelResult.mOK
    End Function

    ''' <summary>
    ''' Lets go of the master; a later init starts the page anew.
    ''' </summary>
    Public Overridable Function close() As ISuccessFailResult Implements IOptionUCItem.close
        _Master = Nothing
        _initResult = SuccessFailResult.createDoNothing(String.Empty)
        ' Always succeeds. OptionNormal merges this result with its own through
        ' filtrateFailResult.
        Return SuccessFailResult.mSuccess
    End Function

    Public Sub showHelp(pMessage As String, pMsgType As EMMessageStatus, Optional pAutoCloseSecond As Integer = 0) Implements IOptionUCItem.showHelp
        If _Master IsNot Nothing Then _Master.showHelp(pMessage, pMsgType, pAutoCloseSecond)
    End Sub

End Class

' Presents the UCOptionView control as one page of an options master through the OptionItemBase
' contract. init creates the control and forwards its changed event to the base's onChanged. start
' checks that the control exists, checkReady and saveData delegate to it, and close disposes it.
' Readiness here is translated from a plain Boolean returned by the control. When no control
' exists, readiness is unknown and saving returns mDoNothing.
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports Newtonsoft.Json

Public Class OptionView
    Inherits OptionItemBase
    Private mUC As UCOptionView

    Public Overrides ReadOnly Property mName() As String
        Get
            Return "OptionView"
        End Get
    End Property

    Public Overrides ReadOnly Property mTitle As String
        Get
            Return My.Resources.rOptionView
        End Get
    End Property

    Public Overrides ReadOnly Property mRightKey() As String
        Get
            Return "DalnoLix.Main.Config.SystemConfig.Update"
        End Get
    End Property

    Public Overrides ReadOnly Property mDesiredWidth() As Integer
        Get
            If mUC Is Nothing Then
                Return 0
            Else
                Return mUC.Width
            End If
        End Get
    End Property

    Public Overrides Function init(pMaster As IOptionMaster) As ISuccessFailResult(Of UserControl)
        Try
            ' A control is created only when none exists or the recorded init result is false.
            ' Otherwise the existing one is handed back unchanged.
            If mUC Is Nothing OrElse _initResult.isFalse Then
                _Master = pMaster
                mUC = New UCOptionView
                AddHandler mUC.changed, AddressOf onChanged
                _initResult.setTrue()
            End If
            Return SuccessFailResult.createSuccess(CType(mUC, UserControl))
        Catch ex As Exception
            ' Exceptions are logged and converted into a failed result tagged with a fixed GUID.
            Return MyHub.mBase.createExceptionResultAndLog(Of UserControl)(New Guid("{0A11BAE8-BBB3-4D8A-AB7A-9B87027E680C}"), ex, "init failed")
        End Try
    End Function

    Public Overrides Function start() As ISuccessFailResult
        If mUC Is Nothing Then
            Return SuccessFailResult.createFail(My.Resources.rCannotStartBeforeInit)
        End If
        _startResult = SuccessFailResult.mSuccess
        Return _startResult
    End Function

    Public Overrides Function checkReady() As IYesNoResult
        If mUC Is Nothing Then
            ' Unknown rather than yes before init, so the master cannot take an unbuilt page as
            ' ready.
            Return YesNoResult.mUnknown
        Else
            ' The control's checkReady is called with False and returns a Boolean. True maps to
            ' mYes and False to mNo.
            If mUC.checkReady(False) Then
                Return YesNoResult.mYes
            Else
                Return YesNoResult.mNo
            End If
        End If
    End Function

    Public Overrides Function saveData() As ISuccessFailResult
        Try
            ' mDoNothing tells the caller nothing was saved because the page was never built or
            ' was already closed.
            If mUC Is Nothing Then Return SuccessFailResult.mDoNothing
            Return mUC.saveData()
        Catch ex As Exception
            Return MyHub.mBase.createExceptionResultAndLog("{4AD47A7B-4ABC-47A5-9702-56260F70A20F}", ex, "save failed")
        End Try
    End Function

#Region "Structure"
    Public Overrides Function close() As ISuccessFailResult
        If mUC IsNot Nothing Then mUC.Dispose()
        mUC = Nothing
        ' Disposing and clearing mUC resets the page so init builds anew. The base close result is
        ' merged with success through filtrateFailResult.
        Return SuccessFailResult.filtrateFailResult(SuccessFailResult.mSuccess, MyBase.close)
    End Function


#End Region


End Class

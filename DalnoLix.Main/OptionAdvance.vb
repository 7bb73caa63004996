' Presents the UCOptionAdvance control as one page of an options master through the OptionItemBase
' contract. init builds the control and hooks its changed event to the base's onChanged. start,
' checkReady and saveData then forward to or depend on that control, and close disposes it. Until
' init has run, or once close has cleared the control, members return fixed results: width 0,
' unknown readiness, success on save and failure on start.
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule

Public Class OptionAdvance
    Inherits OptionItemBase
    Private mUC As UCOptionAdvance

    Public Overrides ReadOnly Property mName() As String
        Get
            Return "OptionAdvance"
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

    Public Overrides ReadOnly Property mTitle As String
        Get
            Return My.Resources.rOptionAdvance
        End Get
    End Property

    Public Overrides Function init(pMaster As IOptionMaster) As ISuccessFailResult(Of UserControl)
        Try
            ' A new control is built only when none exists or the earlier init did not record
            ' success. Otherwise the same control is returned, and the master passed in is
            ' ignored.
            If mUC Is Nothing OrElse _initResult.isFalse Then
                _Master = pMaster
                mUC = New UCOptionAdvance
                AddHandler mUC.changed, AddressOf onChanged
                _initResult.setTrue()
            End If
            Return SuccessFailResult.createSuccess(CType(mUC, UserControl))
        Catch ex As Exception
            ' Any exception becomes a logged failure result tagged with a fixed GUID instead of
            ' escaping to the caller.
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
            ' Before init, readiness is unknown rather than yes, so the page does not claim to be
            ' ready without a control.
            Return YesNoResult.mUnknown
        Else
            Return mUC.checkReady
        End If
    End Function

    Public Overrides Function saveData() As ISuccessFailResult
        Try
            If mUC Is Nothing Then
                Return SuccessFailResult.mSuccess
            Else
                Return mUC.saveData
            End If
        Catch ex As Exception
            Return MyHub.mBase.createExceptionResultAndLog("{4AD47A7B-4ABC-47A5-9702-56260F70A20F}", ex, "save failed")
        End Try

    End Function

    Public Overrides Function close() As ISuccessFailResult
        If mUC IsNot Nothing Then mUC.Dispose()
        mUC = Nothing
        ' Clearing mUC makes the next init build a fresh control. The base close still runs, and
        ' its result is merged with success through filtrateFailResult.
        Return SuccessFailResult.filtrateFailResult(SuccessFailResult.mSuccess, MyBase.close)
    End Function
End Class

' Presents the UCOptionDataSave control as one page of an options master through the
' OptionItemBase contract. init creates the control and routes its changed event to the base's
' onChanged. start, checkReady and saveData rely on that control, and close disposes it and clears
' the field. A page that was never built reports itself ready and returns mDoNothing from
' saveData, while start still fails with the cannot-start-before-init message.
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports Newtonsoft.Json

Public Class OptionDataSave
    Inherits OptionItemBase

    Private mUC As UCOptionDataSave

    Public Overrides ReadOnly Property mName() As String
        Get
            Return "OptionDataSave"
        End Get
    End Property

    Public Overrides ReadOnly Property mTitle As String
        Get
            Return My.Resources.rDataSave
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
            ' Reuses the existing control unless it is missing or the recorded init result is
            ' false. In that case a new control is built, its handler is wired, and success is
            ' recorded.
            If mUC Is Nothing OrElse _initResult.isFalse Then
                _Master = pMaster
                mUC = New UCOptionDataSave
                AddHandler mUC.changed, AddressOf onChanged
                _initResult.setTrue()
            End If
            Return SuccessFailResult.createSuccess(CType(mUC, UserControl))
        Catch ex As Exception
            ' Exceptions are logged and returned as a failed result carrying a fixed GUID instead
            ' of propagating.
            Return MyHub.mBase.createExceptionResultAndLog(Of UserControl)(New Guid("{839356C9-EF9B-48CE-B184-85FE8690D445}"), ex, "init failed")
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
            ' Without a control there is nothing left unfinished on this page, so readiness is yes
            ' rather than unknown.
            Return YesNoResult.mYes
        Else
            Return mUC.checkReady
        End If
    End Function

    Public Overrides Function saveData() As ISuccessFailResult
        Try
            ' mDoNothing, rather than success, lets the caller tell that no data was written.
            If mUC Is Nothing Then Return SuccessFailResult.mDoNothing
            Return mUC.saveData()
        Catch ex As Exception
            Return MyHub.mBase.createExceptionResultAndLog("{4C6DC382-00E8-4EB4-B71A-62B8CBCAC235}", ex, "save failed")
        End Try
    End Function

#Region "Structure"
    Public Overrides Function close() As ISuccessFailResult
        If mUC IsNot Nothing Then mUC.Dispose()
        mUC = Nothing
        ' After this, mDesiredWidth returns 0 and a later init creates a new control. The base
        ' close result is merged with success through filtrateFailResult.
        Return SuccessFailResult.filtrateFailResult(SuccessFailResult.mSuccess, MyBase.close)
    End Function


#End Region


End Class

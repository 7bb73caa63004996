' Presents the UCOptionSafe control as one page of an options master through the OptionItemBase
' contract. init creates the control and sends its changed event to the base's onChanged.
' checkReady and saveData delegate to the control, start only checks that it exists, and close
' disposes it. When no control exists, width is 0, readiness is yes and saving returns mDoNothing,
' so an unopened page reports itself ready and writes nothing.
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports Newtonsoft.Json

Public Class OptionSafe
    Inherits OptionItemBase

    Private mUC As UCOptionSafe

    Public Overrides ReadOnly Property mName() As String
        Get
            Return "OptionSafe"
        End Get
    End Property

    Public Overrides ReadOnly Property mTitle As String
        Get
            Return My.Resources.rOptionSafe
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
            ' The control is rebuilt only when missing or when the stored init result is false. A
            ' repeat call after a successful init returns the existing control, keeping the first
            ' master.
            If mUC Is Nothing OrElse _initResult.isFalse Then
                _Master = pMaster
                mUC = New UCOptionSafe
                AddHandler mUC.changed, AddressOf onChanged
                _initResult.setTrue()
            End If
            Return SuccessFailResult.createSuccess(CType(mUC, UserControl))
        Catch ex As Exception
            ' Failures during construction are logged and returned as a failed result tagged with
            ' a fixed GUID.
            Return MyHub.mBase.createExceptionResultAndLog(Of UserControl)(New Guid("{839356C9-EF9B-48CE-B184-85FE8690D445}"), ex, "init failed")
        End Try
    End Function

    Public Overrides Function start() As ISuccessFailResult
        If mUC Is Nothing Then
            Return SuccessFailResult.createFail(My.Resources.rCannotStartBeforeInit)
        End If
        ' Success is stored in _startResult as well as returned.
        _startResult = SuccessFailResult.mSuccess
        Return _startResult
    End Function

    Public Overrides Function checkReady() As IYesNoResult
        If mUC Is Nothing Then
            Return YesNoResult.mYes
        Else
            Return mUC.checkReady
        End If
    End Function

    Public Overrides Function saveData() As ISuccessFailResult
        Try
            ' mDoNothing rather than success signals that no data was written.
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
        ' Clearing mUC lets the next init start over with a fresh control. The base close runs
        ' too, and its result is merged with success through filtrateFailResult.
        Return SuccessFailResult.filtrateFailResult(SuccessFailResult.mSuccess, MyBase.close)
    End Function


#End Region


End Class

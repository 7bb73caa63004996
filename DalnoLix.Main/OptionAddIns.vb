' Exposes the plugin enable/disable grid as a page of the options dialog, guarded by the
' system-configuration rights keys. The host passes its master to init, which builds one
' UCOptionAddIns and wires its changed event to onChanged. start, checkReady and saveData then
' delegate to that control, and give a failure, an unknown answer or a plain success while it does
' not exist. close disposes the control and clears the field, so the next init builds a new one.
Imports System.ComponentModel
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Entity

Public Class OptionAddins
    Inherits OptionItemBase

    Private mUC As UCOptionAddIns
    Public Overrides ReadOnly Property mName As String
        Get
            Return "OptionAddins"
        End Get
    End Property

    Public Overrides ReadOnly Property mTitle As String
        Get
            Return My.Resources.rOptionAddins
        End Get
    End Property

    Public Overrides ReadOnly Property mRightKey As String
        Get
            Return "DalnoLix.Main.Config.SystemConfig.Update"
        End Get
    End Property

    Public Overrides ReadOnly Property mGroupRightKey As String
        Get
            Return "DalnoLix.Main.Config.SystemConfig"
        End Get
    End Property

    Public Overrides Function init(pMaster As DalnoLix.Contracts.Base.IOptionMaster) As ISuccessFailResult(Of UserControl)
        Try


            ' Reuses the existing control unless it was never built or the last init did not
            ' succeed, so repeated init calls return the same instance.
            If mUC Is Nothing OrElse _initResult.isFalse Then
                _Master = pMaster

                mUC = New UCOptionAddIns
                AddHandler mUC.changed, AddressOf onChanged

                _initResult.setTrue()
            End If

            init = SuccessFailResult.createSuccess(Of UserControl)(mUC)
        Catch ex As Exception
            init = mBase.createExceptionResultAndLog(Of UserControl)("{522A2133-2D22-4635-B871-3660C3755485}", ex, "init failed")
        End Try
    End Function

    Public Overrides ReadOnly Property mDesiredWidth As Integer
        Get
            If mUC Is Nothing Then
                ' Nothing converts to 0 for an Integer, so the page asks for no width before init.
                Return Nothing
            End If
            mDesiredWidth = mUC.Width
        End Get
    End Property

    Public Overrides Function start() As ISuccessFailResult
        If mUC Is Nothing Then

            Return SuccessFailResult.createFail(My.Resources.rCannotStartBeforeInit)
        End If

        ' The only condition for starting is that the control exists.
        _startResult = SuccessFailResult.mSuccess
        Return _startResult
    End Function


    Public Overrides Function checkReady() As IYesNoResult
        If mUC Is Nothing Then
            Return YesNoResult.mUnknown
        End If

        If mUC.checkReady Then
            Return YesNoResult.mYes
        End If

        Return YesNoResult.mNo
    End Function


    Public Overrides Function saveData() As ISuccessFailResult
        Try
            If mUC IsNot Nothing Then
                ' Without a control there is nothing to save, and the call still reports success.
                mUC.saveData(True)
            End If

            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return mBase.createExceptionResultAndLog("{5A4491E5-1EDF-4CBE-815A-51652052FCC1}", ex, "save failed")
        End Try
    End Function


    Public Overrides Function close() As ISuccessFailResult
        If mUC IsNot Nothing Then
            mUC.Dispose()
        End If
        ' Clearing the field makes start fail and checkReady answer unknown until init runs again.
        mUC = Nothing

        Return SuccessFailResult.filtrateFailResult( _
            SuccessFailResult.mSuccess, _
            MyBase.close)
    End Function
End Class

' A user control for editing six retention-month settings that live on
' MyHub.mBase.mGlobalProperty. On Load it copies the global values into the six input controls and
' only then marks itself loaded, so ValueChanged events raised by that first copy are skipped.
' Later edits set a dirty flag and re-raise the changed event. saveData writes the control values
' back to the global properties and records each old and new pair in the operation log, clearing
' the dirty flag only after that log call returns.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main

Public Class UCOptionDataSave

    ''' <summary>
    ''' Dirty flag. It is set by onChanged and cleared after a successful save; while it is false,
    ''' saveData does nothing.
    ''' </summary>
    Private _changed As YesNoResult = YesNoResult.createNo()
    ''' <summary>
    ''' Set once loadData has filled the controls. It gates both valueChanged and saveData, so
    ''' control values that were never loaded are not written back. Nothing here resets it.
    ''' </summary>
    Private mLoaded As YesNoResult = YesNoResult.createNo()

    Public Event changed As EventHandler
    ''' <summary>
    ''' Marks the control dirty without checking mLoaded, so an outside call counts as an edit even
    ''' before loading.
    ''' </summary>
    Public Sub onChanged(sender As Object, e As EventArgs)
        Me._changed.setTrue()

        checkControl(sender, True)

        RaiseEvent changed(sender, e)
    End Sub

    ''' <summary>
    ''' If an exception occurs partway through, properties already assigned keep their new values
    ''' and _changed stays true, so a later call writes them all again.
    ''' </summary>
    Public Function saveData() As SuccessFailResult
        If Me.mLoaded.isFalseOrNothing Then
            Return SuccessFailResult.mDoNothing
        End If

        If Me._changed.isFalse Then
            Return SuccessFailResult.mDoNothing
        End If

        Try
            ' Each TwoValue holds the current global value first and the control value second. The
            ' old value must be read before the assignment on the following line, or both entries
            ' would show the new value.
            Dim IList As New Dictionary(Of String, TwoValue(Of String))

            IList.Add("LogSaveMonth", New TwoValue(Of String)(MyHub.mBase.mGlobalProperty.mLogSaveMonth.ToString, Me.xLogSaveMonth.Value.ToString))
            MyHub.mBase.mGlobalProperty.mLogSaveMonth = Me.xLogSaveMonth.Value
            IList.Add("DebugLogSaveMonth", New TwoValue(Of String)(MyHub.mBase.mGlobalProperty.mDebugLogSaveMonth.ToString, Me.xDebugLogSaveMonth.Value.ToString))
            MyHub.mBase.mGlobalProperty.mDebugLogSaveMonth = Me.xDebugLogSaveMonth.Value
            IList.Add("MessageSaveMonth", New TwoValue(Of String)(MyHub.mBase.mGlobalProperty.mMessageSaveMonth.ToString, Me.xMessageSaveMonth.Value.ToString))
            MyHub.mBase.mGlobalProperty.mMessageSaveMonth = Me.xMessageSaveMonth.Value
            IList.Add("AlarmSaveMonth", New TwoValue(Of String)(MyHub.mBase.mGlobalProperty.mAlarmSaveMonth.ToString, Me.xAlarmSaveMonth.Value.ToString))
            MyHub.mBase.mGlobalProperty.mAlarmSaveMonth = Me.xAlarmSaveMonth.Value
            IList.Add("GaugeAccessSaveMonth", New TwoValue(Of String)(MyHub.mBase.mGlobalProperty.mGaugeAccessSaveMonth.ToString, Me.xGaugeAccessSaveMonth.Value.ToString))
            MyHub.mBase.mGlobalProperty.mGaugeAccessSaveMonth = Me.xGaugeAccessSaveMonth.Value

            IList.Add("DefaultHistorySaveMonth", New TwoValue(Of String)(MyHub.mBase.mGlobalProperty.mDefaultHistorySaveMonth.ToString, Me.xDefaultHistorySaveMonth.Value.ToString))
            MyHub.mBase.mGlobalProperty.mDefaultHistorySaveMonth = Me.xDefaultHistorySaveMonth.Value

            Me.checkControl(Me, False)
            MyHub.mBase.mOperationLog.addUserLog(EMLogType.update, ExtendModuleEnum.manager, My.Resources.rsChangedSystemOptionDataSave, IList)

            _changed.setFalse()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            '存檔失敗
            Return MyHub.mBase.createExceptionResultAndLog("{BE9B2602-6D4A-456A-AD56-336BCA29CC9D}", ex, "save failed")
        End Try
    End Function

    ''' <summary>
    ''' Shared handler for all six inputs. Events raised in the designer or before loadData finishes
    ''' are dropped.
    ''' </summary>
    Private Sub valueChanged(sender As Object, e As EventArgs) Handles xGaugeAccessSaveMonth.ValueChanged, xAlarmSaveMonth.ValueChanged, xDefaultHistorySaveMonth.ValueChanged, xLogSaveMonth.ValueChanged, xDebugLogSaveMonth.ValueChanged, xMessageSaveMonth.ValueChanged
        If Me.DesignMode Then
            Exit Sub
        End If


        If Me.mLoaded.isFalseOrNothing Then
            Exit Sub
        End If


        onChanged(sender, e)
    End Sub

    Public Sub loadData()
        Try
            Me.xLogSaveMonth.Value = MyHub.mBase.mGlobalProperty.mLogSaveMonth
            Me.xDebugLogSaveMonth.Value = MyHub.mBase.mGlobalProperty.mDebugLogSaveMonth
            Me.xMessageSaveMonth.Value = MyHub.mBase.mGlobalProperty.mMessageSaveMonth
            Me.xAlarmSaveMonth.Value = MyHub.mBase.mGlobalProperty.mAlarmSaveMonth

            Me.xGaugeAccessSaveMonth.Value = MyHub.mBase.mGlobalProperty.mGaugeAccessSaveMonth

            Me.xDefaultHistorySaveMonth.Value = MyHub.mBase.mGlobalProperty.mDefaultHistorySaveMonth

            Me.mLoaded.setTrue()
            checkControl(Me, False)
        Catch ex As Exception
            '載入失敗
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{8BA30B22-CE0B-4857-BF0B-87E6A9C6FAFC}", ex, "load failed")
        End Try
    End Sub

    Public Sub checkControl(sender As Object, pIsChange As Boolean)
        If Me.DesignMode Then
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Always reports ready; this control has no condition that blocks it.
    ''' </summary>
    Public Function checkReady() As YesNoResult
        Return YesNoResult.mYes
    End Function

    ''' <summary>
    ''' The designer skips loading, so it never reads MyHub.
    ''' </summary>
    Private Sub UCOptionDataSave_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Me.DesignMode Then
            Exit Sub
        End If


        loadData()


    End Sub

End Class

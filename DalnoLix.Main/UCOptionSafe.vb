' Edits three security options kept in the global properties: whether rights are checked, whether
' auto logout is on, and the auto logout timeout. On Load the stored values are copied into the
' controls, and only then is mLoaded set, so the change events fired by that copy do not mark the
' control as changed. Later edits pass through onChanged, which sets the changed flag and raises
' changed. saveData writes the values back with an operation log entry for each option.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base

Public Class UCOptionSafe

#Region "Event"
    Private _changed As YesNoResult = YesNoResult.createNo
    Public Event changed As EventHandler
    Public Sub onChanged(sender As Object, e As EventArgs)
        ' The flag stays set until a save fully succeeds, so saveData can tell whether there is
        ' anything to write.
        _changed.setTrue()
        checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub

    Public Function saveData() As SuccessFailResult
        ' Returns mDoNothing when loading has not finished or nothing was edited.
        If mLoaded = False Then Return SuccessFailResult.mDoNothing
        If _changed.isFalse Then Return SuccessFailResult.mDoNothing
        Try
            ' Each entry records the old and new value before the property is assigned;
            ' throwIfFalse turns a logging failure into an exception, and the Catch then returns a
            ' failure result with _changed still set.
            Dim lOperationLog As IDictionary = MyHub.mBase.mOperationLog.
                beginAndCreateFirstDictionary("NeedCheckRight", MyHub.mBase.mGlobalProperty.mNeedCheckRight, chkRight.Checked).
                throwIfFalse.mValue

            MyHub.mBase.mGlobalProperty.mNeedCheckRight = chkRight.Checked

            MyHub.mBase.mOperationLog.
                addToDictionary(lOperationLog, "AutoLogout", MyHub.mBase.mGlobalProperty.mAutoLogout, xAutoLogout.Checked).
                throwIfFalse

            MyHub.mBase.mGlobalProperty.mAutoLogout = xAutoLogout.Checked

            MyHub.mBase.mOperationLog.
                addToDictionary(lOperationLog, "AutoLogoutTimeout", MyHub.mBase.mGlobalProperty.mAutoLogoutTimeout, CInt(xAutoLogoutTime.Value)).
                throwIfFalse

            MyHub.mBase.mGlobalProperty.mAutoLogoutTimeout = CInt(xAutoLogoutTime.Value)

            checkControl(Me, False)
            MyHub.mBase.mOperationLog.addUserLog(EMLogType.modify, ExtendModuleEnum.manager, My.Resources.rsChangedSystemOptionSafe, lOperationLog)

            _changed.setFalse()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return MyHub.mBase.createExceptionResultAndLog("{3E9A5ECC-B39F-405B-A117-E543E1C330A9}",
                                                           ex,
                                                           "save failed")
        End Try
    End Function

    Private Sub valueChanged(sender As Object, e As EventArgs) Handles chkRight.CheckedChanged,
        xAutoLogout.CheckedChanged, xAutoLogoutTime.ValueChanged
        If DesignMode Then Exit Sub
        If mLoaded = False Then Exit Sub
        onChanged(sender, e)
    End Sub

    Public Sub loadData()
        chkRight.Checked = MyHub.mBase.mGlobalProperty.mNeedCheckRight

        xAutoLogout.Checked = MyHub.mBase.mGlobalProperty.mAutoLogout

        xAutoLogoutTime.Value = MyHub.mBase.mGlobalProperty.mAutoLogoutTimeout

        ' Set after the assignments above so their change events are ignored by valueChanged.
        mLoaded = True
        checkControl(Me, False)
    End Sub

    Public Sub checkControl(sender As Object, pIsChange As Boolean)
        If DesignMode Then Exit Sub

        ' The check box can be edited only if the current user holds the right named in its Tag.
        chkRight.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview(CStr(chkRight.Tag))
    End Sub

    Public Function checkReady() As YesNoResult
        Return YesNoResult.mYes
    End Function

    Private Sub UCOptionSafe_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode = True Then Exit Sub

        loadData()
    End Sub

    ''' <summary>
    ''' Typing into the timeout box marks the control as changed on each key release.
    ''' </summary>
    Private Sub udLogNum_KeyUp(sender As Object, e As KeyEventArgs) Handles xAutoLogoutTime.KeyUp
        If DesignMode Then Exit Sub
        If mLoaded = False Then Exit Sub
        onChanged(sender, e)
    End Sub
#End Region

    Private _Loaded As Boolean = False
    Public Property mLoaded As Boolean
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property

End Class

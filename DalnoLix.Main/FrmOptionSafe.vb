''' <summary>
''' Edits a few global settings through a form part: auto-clearing the application log and its
''' retention in months, permission checking, and auto logout with its timeout. The Load handler
''' calls loadData, which copies the settings into the controls and only then sets mLoaded. Until
''' mLoaded is set, saveData and the change handlers return early. Edits reported by value or key
''' events refresh which controls are enabled and raise changed. saveData writes the controls back
''' and persists them only when asked.
''' </summary>
Public Class FrmOptionSafe
    Implements DalnoLix.Entity.IFormPart

    Public Event changed As System.EventHandler Implements DalnoLix.Entity.IFormPart.changed

    Private _Loaded As Boolean = False

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements DalnoLix.Entity.IFormPart.saveData
        ' Before loading, the controls do not hold the stored settings, so saving then would
        ' overwrite them.
        If mLoaded = False Then Return

        MyHub.mBase.mGlobalProperty.mAutoClearAppLog = chkClearLog.Checked
        MyHub.mBase.mGlobalProperty.mLogSaveMonth = xLogSaveMonth.Value
        MyHub.mBase.mGlobalProperty.mNeedCheckRight = chkRight.Checked
        MyHub.mBase.mGlobalProperty.mAutoLogout = xAutoLogout.Checked
        MyHub.mBase.mGlobalProperty.mAutoLogoutTimeout = xAutoLogoutTime.Value
        ' With False, the values are only set on mGlobalProperty and not persisted.
        If pSaveToStorage Then MyHub.mBase.mGlobalProperty.save(Nothing)
        checkControl(Me, False)
    End Sub

    Private Sub valueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles xLogSaveMonth.ValueChanged, chkClearLog.CheckedChanged, _
            chkRight.CheckedChanged, xAutoLogout.CheckedChanged, xAutoLogoutTime.ValueChanged
        If Me.DesignMode Then Return
        If mLoaded = False Then Return

        checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub

    Public Sub loadData() Implements DalnoLix.Entity.IFormPart.loadData
        chkClearLog.Checked = MyHub.mBase.mGlobalProperty.mAutoClearAppLog
        xLogSaveMonth.Value = MyHub.mBase.mGlobalProperty.mLogSaveMonth
        chkRight.Checked = MyHub.mBase.mGlobalProperty.mNeedCheckRight
        xAutoLogout.Checked = MyHub.mBase.mGlobalProperty.mAutoLogout
        xAutoLogoutTime.Value = MyHub.mBase.mGlobalProperty.mAutoLogoutTimeout

        ' Set after the assignments so that the ValueChanged events they fire are ignored by
        ' valueChanged.
        mLoaded = True
        checkControl(Me, False)
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        If Me.DesignMode Then Return

        ' The permission checkbox is enabled only if checkPurview accepts the key held in its Tag.
        chkRight.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview(chkRight.Tag)

        ' The retention months and their label are editable only while auto-clear is checked.
        If chkClearLog.Checked Then
            Label11.Enabled = True
            xLogSaveMonth.Enabled = True
        Else
            Label11.Enabled = False
            xLogSaveMonth.Enabled = False
        End If
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements DalnoLix.Entity.IFormPart.checkReady
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function

    Private Sub FrmOptionSafe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then Return

        loadData()
    End Sub

    ''' <summary>
    ''' Typing into either numeric input counts as an edit too, and changed is raised with empty
    ''' event args.
    ''' </summary>
    Private Sub udLogNum_KeyUp(sender As Object, e As KeyEventArgs) Handles xLogSaveMonth.KeyUp, xAutoLogoutTime.KeyUp
        If Me.DesignMode Then Return
        If mLoaded = False Then Return

        checkControl(sender, True)
        RaiseEvent changed(sender, EventArgs.Empty)
    End Sub

    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property
End Class

' Options dialog that fills its controls from shared settings, enables Apply and OK only after an
' edit by a user with the right to change them, and writes every part back on save. Load calls
' loadData. That fills the controls, sets mLoaded and disables the buttons. From then on, each
' change event calls checkControl with True. saveData has each option part save its values,
' persists the global and computer settings and applies the process priority. If the server role
' changed, it asks for a restart by closing the main form.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV104

Friend Class FrmOptions
    Implements DalnoLix.Entity.IFormPartContainer
    '////////////////////////////////////////////////////////
    '功能：显示当前选项设置 并且保存
    '日期：2006-3-13
    '
    '////////////////////////////////////////////////////////
    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        ' Apply saves but keeps the dialog open; saveData disables both buttons again once it
        ' finishes.
        saveData(True)
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' When saveData sets the restart flag, it has already hidden this form and closed the main
        ' form before Close runs here.
        saveData(True)
        Me.Close()
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        loadData()
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements IFormPartContainer.checkControl
        Dim vRight As Boolean
        ' Passing False always disables both buttons; True enables them only if the rights check
        ' passes for the key stored in cmdApply.Tag.
        vRight = pIsChange AndAlso mBase.mUserManager.mRightManager.checkPurview(CStr(Me.cmdApply.Tag))
        cmdApply.Enabled = vRight
        cmdOK.Enabled = vRight
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements IFormPartContainer.checkReady

        Try
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Public Sub loadData() Implements IFormPartContainer.loadData
        Dim vEnumProvider As New EnumProvider

        vEnumProvider.bindCommPriority(cmbPriority)
        ' The combo is bound first so that this value can match one of its items.
        cmbPriority.SelectedValue = mBase.processPriority

        Me.xHighPerformance.Checked = mBase.MyComputerHighPerformance

        ' On a client machine, four tabs are removed and only the remaining pages are shown.
        If Not mBase.mLocalIsServer Then
            '只有服务端才显示系统设置
            SSTab1.TabPages.Remove(Me.xTabAdvanc)
            SSTab1.TabPages.Remove(Me.xTabPlugins)
            SSTab1.TabPages.Remove(Me.xTabSafe)
            SSTab1.TabPages.Remove(Me.xTabView)
        End If
        xSystemConfig.Checked = mBase.mGlobalProperty.mSystemConfigOK

        ' Set only after the controls are filled, so the change events raised by the assignments
        ' above are ignored by the handlers.
        Me.mLoaded = True

        checkControl(Me, False)
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPartContainer.saveData
        Dim oldServer As Boolean
        ' Captured before the parts save because a save may change mLocalIsServer. For example,
        ' False before and True after sets the restart flag below.
        oldServer = mBase.mLocalIsServer

        ' Each part is called with False, and the persistent writes follow through
        ' mGlobalProperty.save and saveComputerOption.
        xOptionSafe.saveData(False)
        xOptionView.saveData(False)
        xOptionExtend.saveData(False)

        xOptionNormal.saveData(False)

        mBase.mGlobalProperty.mSystemConfigOK = Me.xSystemConfig.Checked

        mBase.mGlobalProperty.save(Nothing)
        mBase.saveComputerOption()
        ' With no item selected, the current process priority is kept and not reapplied.
        If Me.cmbPriority.SelectedItem IsNot Nothing Then
            mBase.processPriority = CType(Me.cmbPriority.SelectedValue, ProcessPriorityClass)
            mBase.applyProcessPriority()
        End If
        mBase.MyComputerHighPerformance = Me.xHighPerformance.Checked
        If oldServer <> mBase.mLocalIsServer Then
            mBase.mRestartFlag = True
        End If
        mBase.mAppLog.addUserLog(EMLogType.Logic, ExtendModuleEnum.gm, "更改了全局设置！")

        checkControl(Me, False)
        ' The flag may also have been set earlier, so a restart can be requested even when the
        ' server role did not change.
        If mBase.mRestartFlag Then
            MsgBox("设置完成,更改的设置要求重启系统!")
            Me.Hide()
            mMainForm.Close()
        Else
            MsgBox("设置完成,但有一些设置必须在重新启动本系统后才能生效!")
        End If
    End Sub

    Private Sub part_changed(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles xOptionSafe.changed, xOptionView.changed, xOptionExtend.changed, xOptionNormal.changed, _
            xSystemConfig.CheckedChanged
        ' Skips events raised while loadData is still filling the controls.
        If Not mLoaded Then Exit Sub
        checkControl(sender, True)
    End Sub

    Public Property mLoaded() As Boolean Implements DalnoLix.Entity.IFormPartContainer.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal Value As Boolean)
            _Loaded = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays False until loadData completes.
    ''' </summary>
    Private _Loaded As Boolean = False

    Private Sub cmbPriority_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cmbPriority.SelectedIndexChanged
        If Not mLoaded Then Exit Sub
        checkControl(sender, True)
    End Sub

    Private Sub xHighPerformance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
          Handles xHighPerformance.CheckedChanged
        If Not mLoaded Then Exit Sub
        checkControl(sender, True)
    End Sub
End Class

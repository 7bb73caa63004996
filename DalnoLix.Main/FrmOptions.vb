' An options dialog that copies process priority, the high-performance flag and the system-config
' flag from mBase into its controls, and writes them back along with four embedded option parts.
' loadData fills the controls first and only then sets mLoaded, so change events raised while
' binding are ignored. After loading, any change enables Apply and OK, provided the user holds the
' right named by cmdApply.Tag. saveData persists everything, logs the change, and then either
' closes the main form or shows a message.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule

Friend Class FrmOptions
	Inherits DevComponents.DotNetBar.OfficeForm
	Implements IFormPartContainer
	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
		saveData(True)
	End Sub
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
           Close()
	End Sub
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		saveData(True)
           Call Me.Close()
	End Sub

	Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
           loadData()

	End Sub
	Public Sub checkControl(sender As Object, pIsChange As Boolean) Implements IFormPartContainer.checkControl
		' Both buttons share this result: they are enabled only for a real change by a permitted
		' user, so the calls with False after loading and saving disable them.
		Dim lHasRight As Boolean = pIsChange AndAlso mBase.mUserManager.mRightManager.checkPurview(cmdApply.Tag)
		cmdApply.Enabled = lHasRight
		cmdOK.Enabled = lHasRight
	End Sub

	Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements IFormPartContainer.checkReady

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
           
           Dim lEnum = New DalnoLix.Entity.EnumProvider
           Call lEnum.bindCommPriority(cmbPriority)
           cmbPriority.SelectedValue = mBase.processPriority

           xHighPerformance.Checked = mBase.MyComputerHighPerformance

           ' In non-host mode three tabs are removed from view, but saveData still saves the
           ' option parts.
           If Not mBase.isMonitHost Then
               Me.SSTab1.TabPages.Remove(xTabAdvanc)
               Me.SSTab1.TabPages.Remove(xTabSafe)
               Me.SSTab1.TabPages.Remove(xTabView)
           End If
           xSystemConfig.Checked = mBase.mGlobalProperty.mSystemConfigOK

           ' Set after binding, because filling cmbPriority and the check boxes fires their change
           ' handlers, which must not enable the buttons yet.
           mLoaded = True
           Call checkControl(Me, False)
	End Sub

	Public Sub saveData(pSaveToStorage As Boolean) Implements IFormPartContainer.saveData
           ' Captured before the parts save, so that a host-mode change caused by saving them can
           ' be detected below.
           Dim lHostMode = mBase.isMonitHost


		' Each part gets False, and the global property and computer options are persisted
		' afterwards in one step.
		Call xOptionSafe.saveData(False)
		Call xOptionView.saveData(False)
           Call xOptionExtend.saveData(False)
           Call xOptionNormal.saveData(False)

           mBase.mGlobalProperty.mSystemConfigOK = xSystemConfig.Checked
           Call mBase.mGlobalProperty.save(Nothing)
           Call mBase.saveComputerOption()

           ' With no item selected, the stored priority is left unchanged and is not applied
           ' again.
           If Me.cmbPriority.SelectedItem IsNot Nothing Then
               mBase.processPriority = Me.cmbPriority.SelectedValue
               Call mBase.applyProcessPriority()
           End If
           mBase.MyComputerHighPerformance = xHighPerformance.Checked

           ' For example, if host mode was True before saving and is False after, a restart is
           ' flagged.
           If lHostMode <> mBase.isMonitHost Then
               mBase.mRestartFlag = True
           End If

           Call mBase.mAppLog.addUserLog(EMLogType.modify, ExtendModuleEnum.manager, "更改了全局设置！")
           Call checkControl(Me, False)


           ' When a restart is flagged, the dialog hides and the main form is closed; otherwise
           ' only a message is shown.
           If mBase.mRestartFlag Then
               MsgBox("设置完成,更改的设置要求重启系统!")
               Me.Hide()
               mMainForm.Close()
           Else
               MsgBox("设置完成,但有一些设置必须在重新启动本系统后才能生效!")
           End If
	End Sub

	''' <summary>
	''' One handler serves the four parts and the config check box.
	''' </summary>
	Private Sub part_changed(sender As Object, e As EventArgs) Handles xOptionSafe.changed, xOptionView.changed, xSystemConfig.CheckedChanged, xOptionNormal.changed, xOptionExtend.changed
		If mLoaded Then Call checkControl(sender, True)
	End Sub

	Private _Loaded As Boolean = False
	Public Property mLoaded As Boolean Implements IFormPartContainer.mLoaded
		Get
			Return _Loaded
		End Get
		Set(value As Boolean)
			_Loaded = value
		End Set
	End Property

	Private Sub cmbPriority_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPriority.SelectedIndexChanged
           If mLoaded Then Call checkControl(sender, True)
       End Sub

       Private Sub xHighPerformance_CheckedChanged(sender As Object, e As EventArgs) Handles xHighPerformance.CheckedChanged
           If mLoaded Then Call checkControl(sender, True)
       End Sub
   End Class

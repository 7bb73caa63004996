' Options dialog for the tank-monitor module: on Load it copies settings from
' mModuleMain.mProperty into the controls and removes tab pages according to the server role and
' export mode. Every edit event funnels into checkControl, which enables OK and Apply. OK and
' Apply run checkReady on the four embedded option panels and then saveData, which writes the
' controls back and persists both property stores. mConfigForExport must be set before the form
' loads, and mLoaded keeps load-time events from counting as edits.
Imports DalnoLix.TankMonitor.Base
Imports DalnoLix.Entity
Imports DalnoLix.TankMonitor.CIUModule

Public Class FrmOptions


    Private Sub xOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK.Click
        If checkReady() = False Then Exit Sub
        saveData(True)
        ' The message says some settings take effect only after the monitoring system is
        ' restarted.
        MsgBox("部份设置需要重新启动监控系统后才能生效。", MsgBoxStyle.OkOnly, mBase.appTitle)
        ' Setting DialogResult closes the modal dialog and reports OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        loadData()
    End Sub

    ''' <summary>
    ''' Each panel's checkReady is called with True, so a failure surfaces as an exception. The
    ''' first failing panel stops the remaining checks, shows its message and returns False, and the
    ''' callers then skip saving.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            xExportRealReport.checkReady(True)
            xDataSave.checkReady(True)
            xRemotingRedundancy.checkReady(True)
            xNormal.checkReady(True)
            Return True
        Catch ex As Exception
            MsgBox("出现错误:" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' This flag is read only inside loadData, so it has to be assigned before the form's Load
    ''' event to have any effect.
    ''' </summary>
    Private _ConfigForExport As Boolean = False
    Public Property mConfigForExport() As Boolean
        Get
            Return _ConfigForExport
        End Get
        Set(value As Boolean)
            _ConfigForExport = value
        End Set
    End Property
    Public Sub loadData()
        ' The checkbox only distinguishes 15 from anything else. A stored 20 shows checked and
        ' saves back as 20, while a stored 25 also shows checked but saveData writes 20.
        xRefTem.Checked = (mModuleMain.mProperty.mRefTemperature <> 15)
        xWaitCount.Value = mModuleMain.mProperty.mCIUWaitMaxSecond
        xMassInAir.Checked = Not mModuleMain.mProperty.mVacuumMassIsMain
        xMassVacuum.Checked = mModuleMain.mProperty.mVacuumMassIsMain
        xLPAnalyzer.Checked = mModuleMain.mProperty.mEnableLPAnalyzer
        xSoftNotCalcP7.Checked = mModuleMain.mProperty.mSoftNotCalcP7
        ' On a non-server machine the remoting, advanced, export and data-save pages are all
        ' dropped.
        If mBase.mLocalIsServer = False Then
            TabControl1.TabPages.Remove(xTabPageRemoting)
            TabControl1.TabPages.Remove(xTabPageAdvance)
            TabControl1.TabPages.Remove(xPabPageExport)
            TabControl1.TabPages.Remove(xTabDataSave)
        Else
            ' Export mode keeps the export page and removes the others listed, including the
            ' normal page.
            If mConfigForExport = True Then
                TabControl1.TabPages.Remove(xTabPageRemoting)
                TabControl1.TabPages.Remove(xTabPageAdvance)
                TabControl1.TabPages.Remove(xTabDataSave)
                TabControl1.TabPages.Remove(xTabNormal)
            End If
            ' Rights-based disabling is applied only to pages still in the tab control after the
            ' removals above.
            If TabControl1.TabPages.Contains(xPabPageExport) Then
                mBase.mUserManager.disableChildIfNoRight(xPabPageExport)
            End If
            If TabControl1.TabPages.Contains(xTabDataSave) Then
                mBase.mUserManager.disableChildIfNoRight(xTabDataSave)
            End If
            If TabControl1.TabPages.Contains(xTabPageRemoting) Then
                mBase.mUserManager.disableChildIfNoRight(xTabPageRemoting)
            End If
            If TabControl1.TabPages.Contains(xTabPageAdvance) Then
                mBase.mUserManager.disableChildIfNoRight(xTabPageAdvance)
            End If
        End If

        ' mLoaded is set only after the controls are filled. The change events raised while
        ' filling them therefore returned early in checkControl, and this call leaves OK and Apply
        ' disabled.
        mLoaded = True
        checkControl(Me, False)
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        mModuleMain.mProperty.mCIUWaitMaxSecond = xWaitCount.Value
        mModuleMain.mProperty.mEnableLPAnalyzer = xLPAnalyzer.Checked
        mModuleMain.mProperty.mSoftNotCalcP7 = xSoftNotCalcP7.Checked
        If xRefTem.Checked = True Then
            mModuleMain.mProperty.mRefTemperature = 20
        Else
            mModuleMain.mProperty.mRefTemperature = 15
        End If
        If xMassVacuum.Checked Then
            mModuleMain.mProperty.mVacuumMassIsMain = True
        Else
            mModuleMain.mProperty.mVacuumMassIsMain = False
        End If
        ' The panels save their values before the two store save() calls, so their changes are in
        ' place when persisted.
        xExportRealReport.saveData(False)
        xDataSave.saveData(False)
        xRemotingRedundancy.saveData(False)
        xNormal.saveData(False)
        mModuleMain.mProperty.save()
        mBase.mGlobalProperty.save()
        mBase.mAppLog.writeLog("修改了罐监控模块的选项设置", mModuleMain.getExtendKey)
        ' Once saving finishes, OK and Apply stay disabled until the next edit.
        checkControl(Me, False)
    End Sub

    Private Sub xApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xApply.Click
        If checkReady() = False Then Exit Sub
        saveData(True)
    End Sub

    Private Sub xExportRealReport_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xExportRealReport.changed
        checkControl(sender, True)
    End Sub

    Private Sub xOptionTask1_changed(ByVal sender As Object, ByVal e As System.EventArgs)
        checkControl(sender, True)
    End Sub

    Private Sub xWaitCount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xWaitCount.ValueChanged
        checkControl(sender, True)
    End Sub

    Private Sub xRefTem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xRefTem.CheckedChanged
        checkControl(sender, True)
    End Sub

    Private Sub xMassInAir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMassVacuum.CheckedChanged
        checkControl(sender, True)
    End Sub

    Private Sub xRemotingRedundancy_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xRemotingRedundancy.changed
        checkControl(sender, True)
    End Sub

    Private Sub xWaitCount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xWaitCount.KeyUp
        checkControl(sender, True)
    End Sub

    ''' <summary>
    ''' A single handler serves both the normal-options panel and the data-save panel.
    ''' </summary>
    Private Sub x_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xNormal.changed, xDataSave.changed
        checkControl(sender, True)
    End Sub
    ''' <summary>
    ''' Change handlers pass True, which enables OK and Apply. Load and save pass False, which
    ''' disables them. Each call also re-applies the redundancy-based disabling of the remoting page
    ''' and enables the LP analyzer group only while its checkbox is ticked.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        If mLoaded = False Then Exit Sub
        xOK.Enabled = pIsChange
        xApply.Enabled = pIsChange
        mBase.mSNControler.disableChildIfNotRedundance(xTabPageRemoting, "")
        xLPAnalyzerGroup.Enabled = xLPAnalyzer.Checked
    End Sub

    Private Sub xLPAnalyzer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xLPAnalyzer.CheckedChanged
        checkControl(sender, True)
    End Sub

    Private Sub xDisableAutoAnalyzer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        checkControl(sender, True)
    End Sub

    Private Sub xCalcP7BySoft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSoftNotCalcP7.CheckedChanged
        checkControl(sender, True)
    End Sub

    ''' <summary>
    ''' This stays False during loadData so that checkControl ignores events raised while the
    ''' controls are being populated.
    ''' </summary>
    Private _Loaded As Boolean = False
    Property mLoaded As Boolean
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property
End Class

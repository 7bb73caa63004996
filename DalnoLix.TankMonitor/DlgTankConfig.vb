''' <summary>
''' Edits one tank's settings through five parts (xNormal, xOptions, xProduct, xHandInput,
''' xPressOption), each on its own tab, plus a module-wide ambient temperature. On load it removes
''' the tabs the user has no right to, fills xTankList, selects the tank and calls loadData, which
''' fills only the parts whose tabs remain. Part changed events and edits to xAmbientTem go through
''' checkControl1, which enables Apply and OK only when checkReady passes. saveData first writes
''' each present part, then persists the tank farm, the module properties and the chosen tank, and
''' raises a config-end event. _SaveFailed tells the OK handler whether to close the dialog.
''' </summary>
Public Class DlgTankConfig


    Public mDataChange As Boolean = False
    Private _TankGID As Guid
    ''' <summary>
    ''' Reset to False on entry to saveData and set True before any write. It is cleared only when
    ''' the second stage finishes, or stays False when the local node is not the server.
    ''' </summary>
    Private _SaveFailed As Boolean = False
    Public Event changed As EventHandler

    ''' <summary>
    ''' The setter pushes the GUID into every part, so all five load and save the same tank. It must
    ''' be set before loadData runs.
    ''' </summary>
    Public Property mTankGID As System.Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As System.Guid)
            _TankGID = value
            xNormal.mTankGID = value
            xOptions.mTankGID = value
            xProduct.mTankGID = value
            xHandInput.mTankGID = value
            xPressOption.mTankGID = value
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing instead of throwing when the GUID is Empty or the tank is not in the farm.
    ''' </summary>
    Private ReadOnly Property mTank As DalnoLix.TankMonitor.TankBase
        Get
            If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(mTankGID) Then
                Return MyHub.mModuleMain.mTankFarm.mTankList(mTankGID)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Private Sub xButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonApply.Click
        Try
            ' Apply saves without closing the dialog. saveData catches most of its own errors, so
            ' this handler only sees the rest.
            saveData(True)

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.SaveData", ex)
            MsgBox("保存罐配置数据时出错:" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub DlgTankConfig_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub DlgTankConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Tabs are removed before loading because loadData, checkReady and saveData all skip any
        ' part whose tab is no longer in TabPages.
        checkPuview()
        Dim l As New TMLoadProxy
        l.loadTank(DalnoLix.Contracts.Base.StatusEnum.rNormal, xTankList)
        ' mLoaded is still False here, so the SelectedIndexChanged raised by setting SelectedValue
        ' exits early, and loadData runs only once, below.
        If mTankGID <> Guid.Empty Then
            xTankList.SelectedValue = mTankGID
        End If
        loadData()
    End Sub
    Private Sub xButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonOK.Click
        Try
            saveData(False)
            ' On a failed save the dialog stays open, and checkControl1 has already restored the
            ' buttons.
            If Not _SaveFailed Then Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.SaveData", ex)
            MsgBox("保存罐配置数据时出错:" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try
    End Sub
#Region "罐选择改变"
    Private Sub xTankList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTankList.SelectedIndexChanged
        ' Ignores selection changes raised while data loads, including the one from Load.
        If Not mLoaded Then Exit Sub
        If xTankList.SelectedIndex >= 0 Then
            ' Clearing mLoaded blocks re-entry until loadData sets it again. For example, picking
            ' tank B clears the flag, gives every part B's GUID, reloads them and leaves Apply and
            ' OK disabled.
            mLoaded = False
            mTankGID = xTankList.SelectedValue
            loadData()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Each tab's Tag holds the right key to check. A missing right removes that tab, except
    ''' xTMGlobal, which is only disabled.
    ''' </summary>
    Public Sub checkPuview()
        If Not MyHub.mBase.user.myUserRight.checkPurview(xTabNormal.Tag.ToString) Then
            xTabControl.TabPages.Remove(xTabNormal)
        End If
        If Not MyHub.mBase.user.myUserRight.checkPurview(xTabHandEnter.Tag.ToString) Then
            xTabControl.TabPages.Remove(xTabHandEnter)
        End If
        If Not MyHub.mBase.user.myUserRight.checkPurview(xTabPageDensity.Tag.ToString) Then
            xTabControl.TabPages.Remove(xTabPageDensity)
        End If
        If Not MyHub.mBase.user.myUserRight.checkPurview(xTabTemperature.Tag.ToString) Then
            xTabControl.TabPages.Remove(xTabTemperature)
        End If
        If Not MyHub.mBase.user.myUserRight.checkPurview(xTabFilter.Tag.ToString) Then
            xTabControl.TabPages.Remove(xTabFilter)
        End If
        If Not MyHub.mBase.user.myUserRight.checkPurview(xTMGlobal.Tag.ToString) Then
            xTMGlobal.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Apply and OK are enabled only when something changed and every part on a present tab passes
    ''' checkReady. Cancel is always re-enabled because saveData disables it.
    ''' </summary>
    Public Sub checkControl1(ByVal sender As Object, ByVal pIsChange As Boolean)
        If pIsChange Then
            If checkReady(False) Then
                xButtonApply.Enabled = True
                xButtonOK.Enabled = True
            Else
                xButtonApply.Enabled = False
                xButtonOK.Enabled = False
            End If
        Else
            xButtonApply.Enabled = False
            xButtonOK.Enabled = False
        End If
        xButtonCancel.Enabled = True
    End Sub
    ''' <summary>
    ''' Parts on removed tabs are not checked.
    ''' </summary>
    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean
        Try
            ' A removed tab is skipped. If the Temperature tab is gone, invalid xOptions data
            ' cannot block the buttons.
            If xTabControl.TabPages.Contains(xTabNormal) AndAlso Not xNormal.checkReady(False) Then Return False
            If xTabControl.TabPages.Contains(xTabTemperature) AndAlso Not xOptions.checkReady(False) Then Return False
            If xTabControl.TabPages.Contains(xTabPageDensity) AndAlso Not xProduct.checkReady(False) Then Return False
            If xTabControl.TabPages.Contains(xTabHandEnter) AndAlso Not xHandInput.checkReady(False) Then Return False
            If xTabControl.TabPages.Contains(xTabFilter) AndAlso Not xPressOption.checkReady(False) Then Return False
            Return True
        Catch ex As Exception
            ' With pThrowException False, an exception from a part counts as not ready.
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function

    Public Sub loadData()
        ' Ambient temperature belongs to the module, not to the tank, so switching tanks reloads
        ' the same value.
        xAmbientTem.Value = MyHub.mModuleMain.mProperty.mAmbientTem
        '环境温度可改
        If MyHub.mBase.checkPurview("DalnoLix.TankMonitor.Base.RealConfig.GlobalUpdate") Then
            xTMGlobal.Enabled = True
        Else
            xTMGlobal.Enabled = False
        End If
        If xTabControl.TabPages.Contains(xTabNormal) Then xNormal.loadData()
        If xTabControl.TabPages.Contains(xTabTemperature) Then xOptions.loadData()
        If xTabControl.TabPages.Contains(xTabPageDensity) Then xProduct.loadData()
        If xTabControl.TabPages.Contains(xTabHandEnter) Then xHandInput.loadData()
        If xTabControl.TabPages.Contains(xTabFilter) Then xPressOption.loadData()
        ' Set only after every part has loaded, so events raised during loading cannot start a
        ' tank switch.
        mLoaded = True
        ' Setting xAmbientTem.Value above may already have enabled the buttons through
        ' ValueChanged. This resets the freshly loaded data to unchanged.
        checkControl1(Me, False)
    End Sub

    Private _Loaded As Boolean = False
    Public Property mLoaded() As Boolean
        Get
            Return Me._Loaded
        End Get
        Set(ByVal value As Boolean)
            Me._Loaded = value
        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        _SaveFailed = False
        ' A node that is not the server saves nothing, and since _SaveFailed stays False, OK still
        ' closes the dialog.
        If Not MyHub.mBase.mGlobalProperty.mLocalIsServer Then Return
        _SaveFailed = True
        ' The buttons are disabled for the whole save. Every exit path calls checkControl1, which
        ' re-enables Cancel.
        xButtonApply.Enabled = False
        xButtonOK.Enabled = False
        xButtonCancel.Enabled = False
        Dim mTank As TankBase = Nothing
        Try
            If xTMGlobal.Enabled Then
                MyHub.mModuleMain.mProperty.mAmbientTem = CDbl(xAmbientTem.Value)
            End If
            If xTabControl.TabPages.Contains(xTabNormal) Then xNormal.saveData(False)
            If xTabControl.TabPages.Contains(xTabTemperature) Then xOptions.saveData(False)
            If xTabControl.TabPages.Contains(xTabPageDensity) Then xProduct.saveData(False)
            If xTabControl.TabPages.Contains(xTabHandEnter) Then xHandInput.saveData(False)
            If xTabControl.TabPages.Contains(xTabFilter) Then xPressOption.saveData(False)
        Catch ex As DalnoLix.Entity.FormPartException
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MyHub.mModuleMain.getExtendName())
            checkControl1(Me, True)
            Exit Sub
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.saveData", ex, "mMutexBaseTank")
            checkControl1(Me, True)
            Exit Sub
        End Try
        Try
            ' The second stage persists in this order: tank farm base, module properties, the
            ' tank's extended properties, then the farm data.
            MyHub.mModuleMain.mTankFarm.saveTankBase()
            MyHub.mModuleMain.mProperty.save()
            ' If the tank is no longer in the farm, the shared data is still saved, but no tank
            ' event or app log entry is written.
            If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(mTankGID) Then
                mTank = MyHub.mModuleMain.mTankFarm.mTankList(mTankGID)
                mTank.mExtendProperty.save()
                mTank.raiseBaseChangeEvent()
                ' Passing False marks the data as saved and disables Apply and OK again.
                checkControl1(Me, False)
                MyHub.mBase.mAppLog.writeLog("修改罐" & mTank.mTankName & "的实时参数", ExtendModuleEnum.TankMonitor)
            Else
                checkControl1(Me, False)
            End If
            MyHub.mModuleMain.mTankFarm.saveData(Nothing)
            ' The config-end event is raised only after every save call has returned.
            MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumCommon.EnumTMEvents.tankMonitorConfigEnd, "", "")
            _SaveFailed = False
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "DlgTankConfig.saveData")
            MsgBox("修改罐" & If(mTank Is Nothing, "", mTank.mTankName) & "的实时参数出现错误" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            checkControl1(Me, True)
        End Try

    End Sub

    ''' <summary>
    ''' Any part's change enables Apply and OK, but only if every present part passes checkReady.
    ''' </summary>
    Private Sub x_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xNormal.changed, xProduct.changed, xOptions.changed, xHandInput.changed, xPressOption.changed
        checkControl1(sender, True)
    End Sub

    ''' <summary>
    ''' KeyUp and ValueChanged both mark the form changed, so typing and value changes are treated
    ''' alike.
    ''' </summary>
    Private Sub xAmbientTem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xAmbientTem.KeyUp
        checkControl1(sender, True)
    End Sub

    Private Sub xAmbientTem_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAmbientTem.ValueChanged
        checkControl1(sender, True)
    End Sub
End Class

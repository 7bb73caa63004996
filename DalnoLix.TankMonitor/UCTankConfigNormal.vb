' Edits one tank's settings: display name, flow coefficient, run state and, when the tank is in
' the farm's live tank list, its auto-create-task flag and maximum flow. Setting mTankGID finds
' the live tank and subscribes to its data-changed event. loadData then copies the stored row into
' the controls under the farm's reader lock, and saveData writes them back under the writer lock.
' The mLoaded flag is shared by all of these: it stays False while controls are filled, so their
' change events stay silent, and saveData does nothing until a load has completed. Callers should
' set mTankGID, then call loadData, then saveData.
Imports DalnoLixReg.fTankEditorBase

Public Class UCTankConfigNormal


    ''' <summary>
    ''' Key for both the live tank list and the row lookup in mBase_Tank.
    ''' </summary>
    Private _TankGID As System.Guid
    ''' <summary>
    ''' Declared WithEvents, so assigning it in searchTank attaches _Tank_eChanged to the new tank's
    ''' eDataChanged and detaches the previous tank.
    ''' </summary>
    Private WithEvents _Tank As TankBase
    ''' <summary>
    ''' Backing field for mLoaded; False until loadData has filled every control.
    ''' </summary>
    Private _Loaded As Boolean = False
    ''' <summary>
    ''' Has the same signature as _Tank_eChanged, so the handler can post itself to the UI thread.
    ''' </summary>
    Private Delegate Sub _Tank_eChangedCaller(ByVal sender As Object, ByVal e As TankChangedEventArgs)
    ''' <summary>
    ''' The tank is looked up again only at run time and only for a non-empty GID; setting
    ''' Guid.Empty stores the value but leaves _Tank as it was.
    ''' </summary>
    Property mTankGID() As Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            If Not (Me.DesignMode) Then
                If _TankGID <> Guid.Empty Then
                    searchTank()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' If the GID is not in the list, _Tank keeps its previous tank and subscription.
    ''' </summary>
    Private Sub searchTank()
        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(_TankGID) = True Then
            _Tank = MyHub.mModuleMain.mTankFarm.mTankList.Item(_TankGID)
        End If
    End Sub
    Private Sub _Tank_eChanged(ByVal sender As Object, ByVal e As TankChangedEventArgs) Handles _Tank.eDataChanged

        ' eDataChanged can arrive on a non-UI thread, and controls may only be touched on the
        ' thread that owns them.
        If Me.InvokeRequired Then
            Dim d As New _Tank_eChangedCaller(AddressOf _Tank_eChanged)
            ' BeginInvoke queues the call asynchronously, so the raising thread does not wait on
            ' the UI.
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            checkControl(sender, False)
        End If
    End Sub
    Public Event changed(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
    End Sub
    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean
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
    Public Sub loadData()
        Dim vTank As TankBase = Nothing

        ' The live tank is looked up before the lock is taken; the row itself is read only while
        ' the lock is held.
        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(Me.mTankGID) = True Then
            vTank = MyHub.mModuleMain.mTankFarm.mTankList.Item(Me.mTankGID)
        End If
        Try
            ' On a one-second timeout this throws before the inner Try is entered, so no release
            ' is attempted; the error is logged and the controls are not changed.
            MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireReaderLock(1000)
            Try
                Dim vBase As LBase_Tank = (From c In MyHub.mModuleMain.mTankFarm.mBase_Tank _
                                                Where _
                                                   c.fGID = Me.mTankGID _
                                                   Select c).FirstOrDefault
                ' The Finally still releases the lock. mLoaded and checkControl are left
                ' untouched.
                If vBase Is Nothing Then
                    MsgBox("当前罐的数据已不存在,无法导入参数。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                    Return
                End If
                ' Turned off while filling, so the CheckedChanged and ValueChanged handlers do not
                ' raise changed for values the code sets itself.
                mLoaded = False

                With vBase

                    xTextBoxTankShowName.Text = .fTankShowName

                    xFlowFitfulCoefficient.Value = CDec(.fFlowFitfulCoefficient)

                    ' Any value that matches none of the first three cases selects xAuto.
                    If .fTankFettle = 1 Then
                        xNormal.Checked = True
                    ElseIf .fTankFettle = EnumCommon.EnumTankRunState.Come Then
                        xIn.Checked = True
                    ElseIf .fTankFettle = EnumCommon.EnumTankRunState.Out Then
                        xOut.Checked = True
                    Else
                        xAuto.Checked = True
                    End If

                    ' Without a live tank, the two extended-property controls keep whatever values
                    ' they held before.
                    If Not (vTank Is Nothing) Then
                        ' Visibility follows the task-manager setting, but the checkbox value is
                        ' loaded either way.
                        If MyHub.mModuleMain.mProperty.mUseTaskManager Then
                            Me.xAutoCreateTask.Visible = True
                        Else
                            Me.xAutoCreateTask.Visible = False
                        End If
                        Me.xAutoCreateTask.Checked = vTank.mExtendProperty.mAutoCreateTask
                        Me.xMaxFlow.Value = CDec(vTank.mExtendProperty.mMaxFlow)
                    End If

                End With
                ' Reached only if every assignment succeeded; if one throws, mLoaded stays False
                ' and later saves are skipped.
                mLoaded = True
            Finally
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseReaderLock()
            End Try
            checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mRWLockBaseTank")
        End Try

    End Sub
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property
    Public Sub saveData(ByVal pSaveToStorage As Boolean)

        Dim vTank As TankBase = Nothing
        ' This prevents overwriting the row with default control values before a load has
        ' completed.
        If mLoaded = False Then
            Exit Sub
        End If
        If Me.DesignMode Then Exit Sub
        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(Me.mTankGID) = True Then
            vTank = MyHub.mModuleMain.mTankFarm.mTankList.Item(Me.mTankGID)
        End If
        Try
            ' On a timeout the exception is logged and nothing is written.
            MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireWriterLock(1000)
            Try
                Dim vBase As LBase_Tank = (From c In MyHub.mModuleMain.mTankFarm.mBase_Tank _
                                                Where _
                                                   c.fGID = Me.mTankGID _
                                                   Select c).FirstOrDefault
                If vBase Is Nothing Then
                    ' The Finally releases the lock before the outer Catch logs this, so the
                    ' caller does not see the exception.
                    Throw New DalnoLix.Entity.FormPartException("操作的数据行已被删除，无法保存数据。")
                End If
                With vBase

                    .fTankShowName = Me.xTextBoxTankShowName.Text
                    .fFlowFitfulCoefficient = CDbl(xFlowFitfulCoefficient.Value)
                    ' The radio buttons are checked in order; if none is checked, the state
                    ' becomes Auto.
                    Dim vState As EnumCommon.EnumTankRunState
                    If Me.xNormal.Checked Then
                        vState = EnumCommon.EnumTankRunState.Normal
                    ElseIf Me.xIn.Checked Then
                        vState = EnumCommon.EnumTankRunState.Come
                    ElseIf Me.xOut.Checked Then
                        vState = EnumCommon.EnumTankRunState.Out
                    Else
                        vState = EnumCommon.EnumTankRunState.Auto
                    End If
                    ' The log entry is written only on a real change, for example from a stored
                    ' Out state to a checked xIn.
                    If .fTankFettle <> vState Then
                        .fTankFettle = vState
                        MyHub.mBase.mAppLog.writeLog("修改" & .fTankName & "的作业状态为" & TMEnumProvider.getTankRunStateText(vState), ExtendModuleEnum.SchedulingTask)
                    End If
                    If Not (vTank Is Nothing) Then
                        vTank.mExtendProperty.mAutoCreateTask = Me.xAutoCreateTask.Checked
                        vTank.mExtendProperty.mMaxFlow = CDbl(Me.xMaxFlow.Value)
                        ' pSaveToStorage affects only the extended properties; the row fields
                        ' above are updated in memory regardless.
                        If pSaveToStorage Then
                            vTank.mExtendProperty.save()
                        End If
                    End If
                End With
            Finally
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseWriterLock()
            End Try
            checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.saveData", ex, "mMutexBaseTank")
        End Try

    End Sub
    Private Sub DlgTankConfigNormal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
        End If
    End Sub

    ''' <summary>
    ''' Typing in these controls notifies the host, but only after a load, so programmatic filling
    ''' stays silent.
    ''' </summary>
    Private Sub x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xMaxFlow.KeyUp, xFlowFitfulCoefficient.KeyUp, xTextBoxTankShowName.KeyUp
        If Not (Me.DesignMode) AndAlso mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub
    Private Sub x_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xNormal.CheckedChanged, xAuto.CheckedChanged, xOut.CheckedChanged, xIn.CheckedChanged, xMaxFlow.ValueChanged, xFlowFitfulCoefficient.ValueChanged
        If Not (Me.DesignMode) AndAlso mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Uses the same mLoaded gate as the other change handlers.
    ''' </summary>
    Private Sub xAutoCreateTask_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAutoCreateTask.CheckedChanged
        If Not (Me.DesignMode) AndAlso mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xFlowAdvance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xFlowAdvance.Click
        ' The dialog is disposed by Using. changed is raised only when the dialog returns OK, and
        ' it carries empty args because the click arguments say nothing about the new settings.
        Using vForm As New FmFlowOptions
            vForm.mTankGID = _TankGID
            If vForm.ShowDialog = DialogResult.OK Then
                RaiseEvent changed(sender, EventArgs.Empty)
            End If
            vForm.Close()
        End Using
    End Sub
End Class

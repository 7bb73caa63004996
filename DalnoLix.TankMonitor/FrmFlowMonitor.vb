' Shows two side-by-side lists of tank flow views, incoming in xPanel1 and outgoing in xPanel2,
' and totals their flow rate, volume change and mass change on a timer. Tanks enter the lists in
' three ways: through the selection dialog, through automatic addition of tanks in input or output
' state, or through addTank from outside. Each view's control Name is its tank name, which is how
' duplicate checks find it, and the dialog paths keep a tank out of both lists at once.
' checkControl recomputes button states after every change and whenever the shared tank view's
' current tank changes. run wires events on load and disposeMe unhooks them on close.
Imports DevComponents.DotNetBar
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class FrmFlowMonitor
    Inherits MaxFormBase
    Implements IFormRun

    ''' <summary>
    ''' Shared global event source; assigning it in bindEvent hooks the Handles-clause handlers
    ''' below, and setting it to Nothing in disposeMe detaches them.
    ''' </summary>
    Private WithEvents _globalEvent As GlobalEvent


    ''' <summary>
    ''' Adds a dialog-selected tank to the incoming list, refusing it if its name is already a
    ''' control in either panel. A cancelled dialog, empty name or unknown tank adds nothing, but
    ''' the timer is still started. The dialog is disposed in Finally, so the early Exit Sub on a
    ''' duplicate still releases it, though it skips the checkControl call after the Try.
    ''' </summary>
    Private Sub xAddIn_Click(sender As Object, e As EventArgs) Handles xAddIn.Click
        Dim vObj As New DlgTankSelect
        Try
            If vObj.ShowDialog() = DialogResult.OK AndAlso (Not String.IsNullOrEmpty(vObj.mTankName)) Then
                Dim vTank As TankBase = mModuleMain.mTankFarm.getTank(vObj.mTankName)
                If vTank IsNot Nothing Then
                    ' ContainsKey matches on control Name, which addInTank and addOutTank set to
                    ' the tank name.
                    If xPanel1.Controls.ContainsKey(vTank.mTankName) Then
                        MsgBox("罐" & vTank.mTankName & "已存在，不能重复添加", MsgBoxStyle.OkOnly, mBase.appTitle)
                        Exit Sub
                    ElseIf xPanel2.Controls.ContainsKey(vTank.mTankName) Then
                        MsgBox("罐" & vTank.mTankName & "已存在出货列表，请从出货列表移除后再添加", MsgBoxStyle.OkOnly, mBase.appTitle)
                        Exit Sub
                    End If
                    addInTank(vTank)
                End If
            End If
            beginSum()
        Catch vEx As Exception
            mBase.mDebugLog.writerError(Me, vEx, "FrmFlowMonitor.xAddIn_Click")
            MsgBox("出现错误：" & vEx.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            vObj.Dispose()
        End Try
        checkControl(Me)
    End Sub

    ''' <summary>
    ''' Creates a view bound to the tank in input state and names it after the tank so later
    ''' ContainsKey lookups find it. A repeated call with the same tank name does nothing, which
    ''' lets the auto-add path call it freely without duplicating views.
    ''' </summary>
    Private Sub addInTank(pTank As TankBase)
        If Not xPanel1.Controls.ContainsKey(pTank.mTankName) Then
            Dim vView = New UCTankFlowView With {
                .mTank = pTank,
                .Name = pTank.mTankName,
                .mStatus = DalnoLix.ShareModule.EnumTankWorkState.input
                }
            xPanel1.Controls.Add(vView)
            checkControl(Me)
            beginSum()
        End If
    End Sub

    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Entry for callers outside the form: the 输油 and DC输出 tasks go to the incoming list, 检尺 and
    ''' DC输入 go to the outgoing list, and any other task value is ignored.
    ''' </summary>
    Public Sub addTank(pTank As TankBase, pTankTask As EMTankTask)

        If pTankTask = EMTankTask.输油 OrElse pTankTask = EMTankTask.DC输出 Then
            addInTank(pTank)
        ElseIf pTankTask = EMTankTask.检尺 OrElse pTankTask = EMTankTask.DC输入 Then
            addOutTank(pTank)
        End If
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, adds each tank from getTankObjectDict(False) whose run state is
    ''' input or output to the matching list. Tanks in any other state, such as still, are skipped,
    ''' and tanks already listed are left alone by the add helpers.
    ''' </summary>
    Private Sub xAutoAdd_Click(sender As Object, e As EventArgs) Handles xAddAuto.Click
        If MsgBox("将要自动添加所有正在作业的罐，是否继续?", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim vTanks As Dictionary(Of Guid, TankBase) = mModuleMain.mTankFarm.getTankObjectDict(False)
        For Each vTank As TankBase In vTanks.Values
            If vTank.mRunState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                addInTank(vTank)
            ElseIf vTank.mRunState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                addOutTank(vTank)
            End If
        Next
        beginSum()
        checkControl(sender)
    End Sub

    Private Sub FrmFlowMonitor_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Outside multi-view mode the form always fills the window each time it is activated.
        If Not mBase.mGlobalProperty.mMultiView Then
            Me.WindowState = FormWindowState.Maximized
        End If
        checkControl(Me, False)
    End Sub


    ''' <summary>
    ''' Runs only after FormClosing has not cancelled the close.
    ''' </summary>
    Private Sub FrmFlowMonitor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    Private Sub FrmFlowMonitor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Asks for confirmation only when the form is not already halted and at least one listed
        ' tank is not still; answering No keeps the form open. Once disposeMe has set mHalt, later
        ' closes skip the prompt.
        If mHalt = False AndAlso checkAllStoped() = False Then
            If MsgBox("当前还有正在作业的罐，是否要退出？", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' run binds events and sets initial button states before mLoaded is set True.
    ''' </summary>
    Private Sub FrmFlowMonitor_Load(sender As Object, e As EventArgs) Handles Me.Load
        run()
        mLoaded = True
    End Sub

    ''' <summary>
    ''' Handler for the global busy-status event, which may be raised off the UI thread. It
    ''' re-enters itself on the UI thread through Invoke, blocking the raiser until done, and closes
    ''' the form only when the status is Disposing. That close still passes through FormClosing, so
    ''' the stop prompt can appear.
    ''' </summary>
    Public Sub systemExitEvent(e As BusyEventArgs)
        If InvokeRequired Then
            Dim _busyHandle As New BusyStatusEventHandler(AddressOf systemExitEvent)
            Invoke(_busyHandle, {e})
        ElseIf e.mBusyStatus = BusyStatusEnum.Disposing Then
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Centres the splitter: for a container 800 wide, ClientSize.Width / 2 gives 400, clamped
    ''' between Panel1MinSize and Width minus Panel2MinSize. It does nothing while minimized or when
    ''' the client area is under 50 pixels wide.
    ''' </summary>
    Private Sub SplitContainer1_Resize(sender As Object, e As EventArgs)
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If (Me.xSplitContainer1.ClientSize.Width < 50) Then Return
        Me.xSplitContainer1.SplitterDistance =
            CInt(Math.Max(Me.xSplitContainer1.Panel1MinSize,
                Math.Min(Me.xSplitContainer1.Width - Me.xSplitContainer1.Panel2MinSize,
                Me.xSplitContainer1.ClientSize.Width / 2)))
    End Sub

    ''' <summary>
    ''' Mirror of addInTank for the outgoing list, with the view in output state.
    ''' </summary>
    Private Sub addOutTank(pTank As TankBase)
        If Not xPanel2.Controls.ContainsKey(pTank.mTankName) Then
            Dim vView = New UCTankFlowView With {
                        .mTank = pTank,
                        .Name = pTank.mTankName,
                        .mStatus = DalnoLix.ShareModule.EnumTankWorkState.output
                    }
            xPanel2.Controls.Add(vView)
            checkControl(Me)
            beginSum()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of xAddIn_Click for the outgoing list. The duplicate exits skip the checkControl and
    ''' beginSum calls placed after the Try.
    ''' </summary>
    Private Sub xAddOut_Click(sender As Object, e As EventArgs) Handles xAddOut.Click

        Dim vObj As New DlgTankSelect
        Try
            If vObj.ShowDialog() = DialogResult.OK AndAlso (Not String.IsNullOrEmpty(vObj.mTankName)) Then
                Dim vTank As TankBase = mModuleMain.mTankFarm.getTank(vObj.mTankName)
                If vTank IsNot Nothing Then
                    If xPanel2.Controls.ContainsKey(vTank.mTankName) Then
                        MsgBox("罐" & vTank.mTankName & "已存在，不能重复添加", MsgBoxStyle.OkOnly, mBase.appTitle)
                        Exit Sub
                    ElseIf xPanel1.Controls.ContainsKey(vTank.mTankName) Then
                        MsgBox("罐" & vTank.mTankName & "已存在进货列表，请从进货列表移除后再添加", MsgBoxStyle.OkOnly, mBase.appTitle)
                        Exit Sub
                    End If
                    addOutTank(vTank)
                End If
            End If
        Catch vEx As Exception
            mBase.mDebugLog.writerError(Me, vEx, "FrmFlowMonitor.xAddIn_Click")
            MsgBox("出现错误：" & vEx.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            vObj.Dispose()
        End Try
        checkControl(sender)
        beginSum()
    End Sub

    ''' <summary>
    ''' The timer is stopped only in disposeMe, so once started, totals refresh on every tick even
    ''' if both lists become empty, in which case they show zero.
    ''' </summary>
    Private Sub xTimer1_Tick(sender As Object, e As EventArgs) Handles xTimer1.Tick
        sum()
    End Sub

    ''' <summary>
    ''' Start only enables the timer, so calling this after every change is harmless when it is
    ''' already running.
    ''' </summary>
    Private Sub beginSum()
        xTimer1.Start()
    End Sub

    ''' <summary>
    ''' Totals each list separately, reusing the three accumulators after a reset. Incoming flow
    ''' adds fVolumeFlow as is. Outgoing flow takes the absolute value with null treated as 0, so a
    ''' tank reporting -120 contributes 120. TOV and mass changes keep their signs in both lists.
    ''' Each total is formatted by the unit manager for its unit class.
    ''' </summary>
    Public Sub sum()
        Dim vView As UCTankFlowView
        Dim vFlow As Double, vTov As Double, vMass As Double
        For Each vTemp As Control In xPanel1.Controls

            If TypeOf vTemp Is UCTankFlowView Then
                vView = CType(vTemp, UCTankFlowView)

                vFlow += Convert.ToDouble(vView.mTank.mData.fVolumeFlow)
                vTov += vView.mTank.mTOVChange
                vMass += vView.mTank.mMassChange
            End If
        Next
        xInFlow.Text = mModuleMain.mUnitManager.formatToUIByUnitClass(DalnoLix.Contracts.Base.EMUnitClass.FLOWRATE, vFlow)
        xInTov.Text = mModuleMain.mUnitManager.formatToUIByUnitClass(DalnoLix.Contracts.Base.EMUnitClass.TOV, vTov)
        xInMass.Text = mModuleMain.mUnitManager.formatToUIByUnitClass(DalnoLix.Contracts.Base.EMUnitClass.MASS, vMass)

        ' Clears the incoming totals so the outgoing loop starts from zero.
        vFlow = 0 : vTov = 0 : vMass = 0
        For Each vTemp As Control In xPanel2.Controls
            If TypeOf vTemp Is UCTankFlowView Then
                vView = CType(vTemp, UCTankFlowView)
                vFlow += Convert.ToDouble(Math.Abs(vView.mTank.mData.fVolumeFlow.GetValueOrDefault))
                vTov += vView.mTank.mTOVChange
                vMass += vView.mTank.mMassChange
            End If
        Next
        xOutFlow.Text = mModuleMain.mUnitManager.formatToUIByUnitClass(DalnoLix.Contracts.Base.EMUnitClass.FLOWRATE, vFlow)
        xOutTov.Text = mModuleMain.mUnitManager.formatToUIByUnitClass(DalnoLix.Contracts.Base.EMUnitClass.TOV, vTov)
        xOutMass.Text = mModuleMain.mUnitManager.formatToUIByUnitClass(DalnoLix.Contracts.Base.EMUnitClass.MASS, vMass)

    End Sub

    ''' <summary>
    ''' Removes the view of the tank currently selected in the shared tank view from the incoming
    ''' list; nothing happens when no tank is selected or the user answers No. Views are matched to
    ''' the tank with Equals.
    ''' </summary>
    Private Sub xRemoveIn_Click(sender As Object, e As EventArgs) Handles xRemoveIn.Click
        If mModuleMain.mTankView.mCurrentTank Is Nothing Then Exit Sub
        If MsgBox(String.Format("确实要移除罐{0}的流量监测吗？", mModuleMain.mTankView.mCurrentTank.mTankName),
               MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then Exit Sub

        Dim vView As UCTankFlowView
        For Each vTemp As Control In xPanel1.Controls
            If TypeOf vTemp Is UCTankFlowView Then
                vView = CType(vTemp, UCTankFlowView)
                If vView.mTank.Equals(mModuleMain.mTankView.mCurrentTank) Then
                    vView.Hide()
                    ' Disposing the view also takes it out of xPanel1.Controls, and Exit For ends
                    ' the scan at that first match.
                    vView.Dispose()
                    Exit For
                End If
            End If
        Next
        checkControl(sender)
        beginSum()
    End Sub

    ''' <summary>
    ''' Mirror of xRemoveIn_Click for the outgoing list.
    ''' </summary>
    Private Sub xRemoveOut_Click(sender As Object, e As EventArgs) Handles xRemoveOut.Click
        If mModuleMain.mTankView.mCurrentTank Is Nothing Then Exit Sub
        If MsgBox(String.Format("确实要移除罐{0}的流量监测吗？", mModuleMain.mTankView.mCurrentTank.mTankName),
               MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then Exit Sub

        Dim vView As UCTankFlowView
        For Each vTemp As Control In xPanel2.Controls
            If TypeOf vTemp Is UCTankFlowView Then
                vView = CType(vTemp, UCTankFlowView)
                If vView.mTank.Equals(mModuleMain.mTankView.mCurrentTank) Then
                    vView.Hide()
                    vView.Dispose()
                    Exit For
                End If
            End If
        Next
        beginSum()
        checkControl(sender)
    End Sub

    ''' <summary>
    ''' Collects the still-state views from both lists, halting and hiding each during the scan. It
    ''' disposes them only after both loops finish, because disposing a view removes it from the
    ''' Controls collection being enumerated.
    ''' </summary>
    Private Sub xAutoEnd_Click(sender As Object, e As EventArgs) Handles xAutoEnd.Click
        If MsgBox("确实要移除作业停止罐的流量监测吗？",
               MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then Exit Sub

        Dim vView As UCTankFlowView
        Dim vViews As New List(Of UCTankFlowView)
        For Each vTemp As Control In xPanel1.Controls
            If TypeOf vTemp Is UCTankFlowView Then
                vView = CType(vTemp, UCTankFlowView)
                If vView.mTank.mRunState = DalnoLix.ShareModule.EnumTankWorkState.still Then
                    vView.mHalt = True
                    vView.Hide()
                    vViews.Add(vView)
                End If
            End If
        Next
        For Each vTemp As Control In xPanel2.Controls
            If TypeOf vTemp Is UCTankFlowView Then
                vView = CType(vTemp, UCTankFlowView)
                If vView.mTank.mRunState = DalnoLix.ShareModule.EnumTankWorkState.still Then
                    vView.mHalt = True
                    vView.Hide()
                    vViews.Add(vView)
                End If
            End If
        Next
        If vViews.Count > 0 Then
            For Each vTemp As UCTankFlowView In vViews
                vTemp.Dispose()
            Next
        End If
        beginSum()
        checkControl(sender)
    End Sub

    ''' <summary>
    ''' Returns False as soon as any listed tank has a run state other than still.
    ''' </summary>
    Private Function checkAllStoped() As Boolean
        For Each vTemp As Control In Me.xPanel1.Controls
            If TypeOf vTemp Is UCTankFlowView Then
                If CType(vTemp, UCTankFlowView).mTank.mRunState <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                    Return False
                End If
            End If
        Next
        For Each vTemp As Control In Me.xPanel2.Controls
            If TypeOf vTemp Is UCTankFlowView Then
                If CType(vTemp, UCTankFlowView).mTank.mRunState <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Marshals to the UI thread with BeginInvoke, which does not wait, then refreshes button
    ''' states for the new user rights.
    ''' </summary>
    Private Sub _globalEvent_eUserRightChange(sender As Object, e As EventArgs) Handles _globalEvent.eUserRightChange
        If InvokeRequired Then
            BeginInvoke(New EventHandler(AddressOf _globalEvent_eUserRightChange), {sender, e})
        Else
            checkControl(sender)
        End If
    End Sub

    ''' <summary>
    ''' Delegate type used to re-post globalStatusChange onto the UI thread.
    ''' </summary>
    Private Delegate Sub _globalEvent_globalStatusChangeCaller(sender As Object, e As GlobalStatusChangedEventArgs)
    Private Sub _globalEvent_globalStatusChange(ByVal sender As System.Object, ByVal e As DalnoLix.GlobalStatusChangedEventArgs) Handles _globalEvent.globalStatusChange
        If InvokeRequired Then
            BeginInvoke(New _globalEvent_globalStatusChangeCaller(AddressOf _globalEvent_globalStatusChange), {sender, e})
        End If
    End Sub

    ''' <summary>
    ''' Computes every button's enabled state from scratch. Add, auto-add and close are enabled;
    ''' auto-end and the close-stopped-task button need at least one control in either panel. Each
    ''' remove button needs the current tank to have a view in its own panel. Example: current tank
    ''' listed only in the outgoing list enables xRemoveOut while xRemoveIn stays disabled.
    ''' </summary>
    Private Sub checkControl(sender As Object, Optional pIsChanged As Boolean = True)
        Me.xAddAuto.Enabled = False
        Me.xAutoEnd.Enabled = False
        Me.xCloseStopTask.Enabled = False
        Me.xClose.Enabled = False
        Me.xAddIn.Enabled = False
        Me.xRemoveIn.Enabled = False
        Me.xAddOut.Enabled = False
        Me.xRemoveOut.Enabled = False

        ' Net effect of the two blocks: these four buttons always end enabled.
        xAddAuto.Enabled = True
        xAddIn.Enabled = True
        xAddOut.Enabled = True
        xClose.Enabled = True

        If xPanel1.Controls.Count > 0 Then
            xAutoEnd.Enabled = True
            xCloseStopTask.Enabled = True
            If mModuleMain.mTankView.mCurrentTank IsNot Nothing Then
                For Each vTemp As Control In xPanel1.Controls
                    If TypeOf vTemp Is UCTankFlowView Then
                        If CType(vTemp, UCTankFlowView).mTank.Equals(mModuleMain.mTankView.mCurrentTank) Then
                            xRemoveIn.Enabled = True
                            Exit For
                        End If
                    End If
                Next
            End If
        End If

        If xPanel2.Controls.Count > 0 Then
            xAutoEnd.Enabled = True
            xCloseStopTask.Enabled = True
            If mModuleMain.mTankView.mCurrentTank IsNot Nothing Then
                For Each vTemp As Control In xPanel2.Controls
                    If TypeOf vTemp Is UCTankFlowView Then
                        If CType(vTemp, UCTankFlowView).mTank.Equals(mModuleMain.mTankView.mCurrentTank) Then
                            xRemoveOut.Enabled = True
                            Exit For
                        End If
                    End If
                Next
            End If
        End If
    End Sub

#Region "IFormRun 成员"
    ''' <summary>
    ''' True once Load has run run.
    ''' </summary>
    Public Property mLoaded As Boolean Implements Entity.IFormRun.mLoaded

    ''' <summary>
    ''' Assigning _globalEvent hooks the Handles-clause handlers; the busy-status and current-tank
    ''' handlers are added by hand. breakEvent must remove exactly these two, or the shared objects
    ''' would keep calling into a closed form.
    ''' </summary>
    Public Sub bindEvent() Implements Entity.IFormRun.bindEvent
        Me._globalEvent = mBase.mGlobalEvent
        Try
            AddHandler mBase.mGlobalEvent.eBusyStatus, AddressOf systemExitEvent
            AddHandler mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
        Catch ex As Exception
            Stop
        End Try

    End Sub

    Public Sub breakEvent() Implements Entity.IFormRun.breakEvent
        Try
            RemoveHandler mBase.mGlobalEvent.eBusyStatus, AddressOf systemExitEvent
            RemoveHandler mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
        Catch ex As Exception
            Stop
        End Try


    End Sub

    ''' <summary>
    ''' Runs on FormClosed. It sets mHalt so a later FormClosing skips the prompt, unhooks events,
    ''' then halts and hides every view in both lists. It then disposes the incoming views, stops
    ''' the timer so sum no longer runs, and drops the global event reference.
    ''' </summary>
    Public Sub disposeMe()
        Me.mHalt = True
        breakEvent()
        Dim vView As UCTankFlowView
        For Each vCtrl As Control In xPanel1.Controls
            If TypeOf vCtrl Is UCTankFlowView Then
                vView = CType(vCtrl, UCTankFlowView)
                vView.Hide()
                vView.mHalt = True

            End If
        Next
        ' Walks backwards by index because each disposal removes the control from the collection,
        ' shifting the indexes above it.
        For i As Integer = Me.xPanel1.Controls.Count - 1 To 0 Step -1
            Me.xPanel1.Controls(i).Dispose()
        Next
        Me.xPanel1.Controls.Clear()
        For Each vCtrl As Control In xPanel2.Controls
            If TypeOf vCtrl Is UCTankFlowView Then
                vView = CType(vCtrl, UCTankFlowView)
                vView.Hide()
                vView.mHalt = True
            End If
        Next
        xTimer1.Stop()

        Me._globalEvent = Nothing
    End Sub

    ''' <summary>
    ''' Set True by disposeMe; FormClosing reads it to skip the stop prompt.
    ''' </summary>
    Public Property mHalt As Boolean

    ''' <summary>
    ''' Called from Load; events are bound before the first button refresh.
    ''' </summary>
    Public Sub run() Implements Entity.IFormRun.run
        bindEvent()
        checkControl(Me)

    End Sub


    ''' <summary>
    ''' Keeps the remove buttons tracking the tank selected in the shared tank view.
    ''' </summary>
    Private Sub currentTankChanged(sender As Object, e As EventArgs)
        checkControl(sender)
    End Sub

#End Region

    '窗体大小改变时，重置分隔栏距离，使两边显示一致的大小
    Private Sub FrmFlowMonitor_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' Width minus splitter width, then halved and clamped. Width 800 with SplitterWidth 4
        ' gives 796 / 2 = 398. Width 801 gives 398.5, which CInt rounds to the even 398. The
        ' result is kept between Panel1MinSize and Width minus Panel2MinSize.
        Dim halfWidth As Integer = xSplitContainer1.Width - xSplitContainer1.SplitterWidth
        Dim newDistance As Integer = CInt(Math.Min(
                xSplitContainer1.Width - xSplitContainer1.Panel2MinSize,
                Math.Max(xSplitContainer1.Panel1MinSize, halfWidth / 2)))

        xSplitContainer1.SplitterDistance = newDistance
    End Sub

End Class

' Hosts the operating panel for one GaugeEnraf gauge. setGauge hands the gauge to the child
' measurement controls, chooses from its class and configuration which tab pages are attached, and
' syncs the pause box with the protocol's mAutoPatrol flag. Gauge events and the child controls'
' eHelpInfo events may arrive off the UI thread, so their handlers use BeginInvoke before touching
' xHelp, xProgress or the status labels. checkControl enables the stop button only while a
' ProtocolEnraf gauge communicates directly. The handlers do nothing until the Load event sets
' mLoaded, and disposal turns auto patrol back on and releases the child controls.
Imports DalnoLix.Entity.EnumTankMonitor
''' <summary>
''' 仪表操作界面
''' </summary>
''' <remarks></remarks>
Public Class UCEnrafGaugeAccess : Implements DalnoLix.Entity.IFormPart
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses for eMissionExecute and eValueReceived follow
    ''' whichever gauge is assigned; setting it to Nothing in disposeMe detaches them.
    ''' </summary>
    Private WithEvents _gauge As GaugeEnraf

    ''' <summary>
    ''' 选择指定的标签页
    ''' </summary>
    ''' <param name="pTabName"></param>
    ''' <remarks></remarks>
    Public Sub selectTabPage(pTabName As String)
        ' A null or empty name, or a name not among the currently attached pages (detached tabs
        ' have no parent), leaves the selection unchanged.
        If String.IsNullOrEmpty(pTabName) Then Exit Sub
        If TabControl1.TabPages.ContainsKey(pTabName) Then
            TabControl1.SelectedTab = TabControl1.TabPages(pTabName)
        End If
    End Sub
    ''' <summary>
    ''' 获取当前在仪表操作中选中的标签页名称.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getTabPageName() As String
        ' With no selected page the result is an empty string, which selectTabPage ignores, so
        ' passing it back changes nothing.
        If TabControl1.SelectedTab IsNot Nothing Then
            Return TabControl1.SelectedTab.Name
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' 设置要操作的仪表.
    ''' </summary>
    ''' <param name="pGauge"></param>
    ''' <remarks></remarks>
    Public Sub setGauge(pGauge As GaugeBase)
        If pGauge Is Nothing Then Exit Sub
        ' A gauge that is not a GaugeEnraf is ignored, leaving the previous gauge and tabs in
        ' place.
        If TypeOf (pGauge) Is GaugeEnraf Then
            _gauge = pGauge

            ' Each child control receives this same gauge instance through its mgauge member.
            Me.xWaterMeasure1.mgauge = _gauge
            Me.xDensityMeasure1.mgauge = _gauge
            Me.xTemMeasure1.mgauge = _gauge
            Me.xErrorCode1.mgauge = _gauge
            Me.xManual.mgauge = _gauge

            ' Help messages from the manual-command control are shown in xHelp by showHelpInfo.
            AddHandler Me.xManual.eHelpInfo, AddressOf Me.showHelpInfo

            If _gauge.mContextProtocol IsNot Nothing Then
                ' The box shows the inverse of mAutoPatrol, so checked means paused; the
                ' CheckedChanged handler writes the inverse back, keeping both directions in
                ' agreement.
                Me.xPauseAutoPatrol.Checked = Not _gauge.mContextProtocol.mAutoPatrol
            End If

            ' Setting Parent to Nothing detaches a page without disposing it, so a later gauge can
            ' attach it again. For gauge classes other than these two, the density and water tabs
            ' keep whatever attachment the previous gauge left.
            If _gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.雷达液位仪 Then
                Me.xTabPageDensity.Parent = Nothing
                Me.xTabPageWater.Parent = Nothing
            ElseIf _gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.伺服液位仪 Then
                ' fDensityMeasureType is tested as a bit set. The density tab shows only when the
                ' servo density bit is on.
                If ((_gauge.mConfig.fDensityMeasureType And DalnoLix.Entity.EnumTankMonitor.EMDensityMeasureType.伺服式密度) > 0) Then
                    ' Reached whenever the And result is non-zero, so a value that combines 伺服式密度
                    ' with other flags still shows the tab.
                    Me.xTabPageDensity.Parent = Me.TabControl1
                Else
                    Me.xTabPageDensity.Parent = Nothing
                End If

                ' A missing setting (Nothing) counts as True, so servo gauges show the water tab
                ' unless it is explicitly False.
                If _gauge.mConfig.mInnerExtend.seroHaveWaterMeasure.GetValueOrDefault(True) Then
                    Me.xTabPageWater.Parent = Me.TabControl1
                Else
                    Me.xTabPageWater.Parent = Nothing
                End If
            End If

            ' The temperature tab is kept only for multi-point temperature. Every other value removes it, for any gauge
            ' class.
            If _gauge.mConfig.fTemMeasureType = DalnoLix.Entity.EnumTankMonitor.EnumTemMeasureType.MultiPoint Then
                ' Add appends at the end, so a reattached temperature tab can land after pages it
                ' preceded before.
                If Not Me.TabControl1.TabPages.Contains(xTabPageTem) Then Me.TabControl1.TabPages.Add(Me.xTabPageTem)
            Else
                If Me.TabControl1.TabPages.Contains(xTabPageTem) Then Me.TabControl1.TabPages.Remove(Me.xTabPageTem)
            End If


            ' The error-code and command tabs are attached for every Enraf gauge; the Contains
            ' checks keep them from being added twice.
            If Not Me.TabControl1.TabPages.Contains(xTabErrorCode) Then Me.TabControl1.TabPages.Add(Me.xTabErrorCode)
            If Not Me.TabControl1.TabPages.Contains(Me.xTabCommand) Then Me.TabControl1.TabPages.Add(Me.xTabCommand)

            refreshGauge()
        End If
    End Sub
    ''' <summary>
    ''' 刷新仪表数据到界面.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub refreshGauge()
        ' Only the two status labels are read from gauge data here; control availability is then
        ' re-evaluated.
        If _gauge IsNot Nothing Then
            Me.xLevelStatus.Text = _gauge.mData.fLevelStatusX.getStatusString
            Me.xGaugeStatus.Text = _gauge.mData.fGaugeStatusX.getStatusString

            checkControl(Me, False)
        End If
    End Sub
    ''' <summary>
    ''' 当前窗体的可用性检查
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub checkControl(ByVal sender As Object, pIsChange As Boolean)
        ''1:停止测量
        Me.xButton1StopMeasure.Enabled = False
        ' The stop button was disabled just above, so every exit below leaves it off. It is
        ' enabled again only for a ProtocolEnraf protocol with mIsCommDirectly true. sender and
        ' pIsChange are not read.
        If _gauge Is Nothing Then
            Me.xHelp.Text = "请选择要操作的仪表"
            Exit Sub
        End If
        If _gauge.mContextProtocol Is Nothing Then
            Me.xHelp.Text = "当前操作仪表未关联串口协议，无法进行操作。"
            Exit Sub
        End If

        If TypeOf (_gauge.mContextProtocol) Is ProtocolEnraf Then
            ''只有在直接通讯的时候才可以停止测量.
            If _gauge.mIsCommDirectly Then Me.xButton1StopMeasure.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 有界面数据发生变化.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event changed As System.EventHandler Implements Entity.IFormPart.changed

    ''' <summary>
    ''' 检查当前页面是否已就绪.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements Entity.IFormPart.checkReady
        ' The user is asked to confirm only while the gauge communicates directly; answering No
        ' returns False so leaving is vetoed. pThrowException is not read.
        If Me._gauge IsNot Nothing AndAlso Me._gauge.mIsCommDirectly Then
            If MsgBox("当前正在" & _gauge.getMeasureInfo() & "是否确定要退出？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                Return False
            End If
        End If
        Return True
    End Function


    ''' <summary>
    ''' 加载初始化数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub loadData() Implements Entity.IFormPart.loadData

    End Sub

    ''' <summary>
    ''' Set True by the Load handler and False by disposeMe; the event handlers check it, so events
    ''' before load or after disposal are dropped.
    ''' </summary>
    Public Property mLoaded As Boolean Implements Entity.IFormPart.mLoaded
    ''' <summary>
    ''' 软件退出时保存未完成的操作数据.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub saveData(pSaveToStorage As Boolean) Implements Entity.IFormPart.saveData

    End Sub
    ''' <summary>
    ''' 停止仪表操作
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub xButton1StopMeasure_Click(sender As System.Object, e As System.EventArgs) Handles xButton1StopMeasure.Click
        If _gauge Is Nothing Then Exit Sub
        ' If no direct communication is running, the button state is re-evaluated so it turns off
        ' instead of stopping anything.
        If Not _gauge.mIsCommDirectly Then
            MsgBox("当前没有任何测量任务在执行。", , MyHub.mBase.appTitle)
            checkControl(Me, False)
            Exit Sub
        End If
        If MsgBox("确定要停止当前测量任务吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
            _gauge.stopMeasure()
        End If
        ' Re-evaluated whether or not the user confirmed, so the button follows mIsCommDirectly
        ' after the call.
        checkControl(Me, False)
    End Sub

    Private Sub UCEnrafGaugeAccess_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed

    End Sub

    ''' <summary>
    ''' 释放资源.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub disposeMe()
        ' Auto patrol is turned back on before the reference is dropped, so a pause set from this
        ' panel does not outlast it.
        If _gauge IsNot Nothing Then
            If _gauge.mContextProtocol IsNot Nothing Then
                _gauge.mContextProtocol.mAutoPatrol = True
            End If
            _gauge = Nothing
        End If
        ' The child controls are disposed and cleared, and mLoaded is reset so callbacks still
        ' queued by BeginInvoke exit early.
        If Me.xWaterMeasure1 IsNot Nothing Then Me.xWaterMeasure1.Dispose()
        If Me.xDensityMeasure1 IsNot Nothing Then Me.xDensityMeasure1.Dispose()
        If Me.xTemMeasure1 IsNot Nothing Then Me.xTemMeasure1.Dispose()
        If Me.xErrorCode1 IsNot Nothing Then Me.xErrorCode1.Dispose()
        If Me.xManual IsNot Nothing Then Me.xManual.Dispose()

        Me.xWaterMeasure1 = Nothing
        Me.xDensityMeasure1 = Nothing
        Me.xTemMeasure1 = Nothing
        Me.xErrorCode1 = Nothing
        Me.xManual = Nothing

        Me.mLoaded = False
    End Sub

    ''' <summary>
    ''' 测量进度显示.
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <param name="pValue"></param>
    ''' <remarks></remarks>
    Private Delegate Sub measuringProgressCaller(pMessage As String, pValue As Object)
    Private Sub measuringProgress(pMessage As String, pValue As Object)
        If Not mLoaded Then Exit Sub
        If Me.DesignMode Then Exit Sub
        ' On a worker thread, BeginInvoke queues a call to this same method on the UI thread
        ' without waiting. Example: message "Reading" with value 3 shows "Reading:3".
        If Me.InvokeRequired Then
            Dim d As New measuringProgressCaller(AddressOf measuringProgress)
            Me.BeginInvoke(d, pMessage, pValue)
        Else
            ' The control may be disposed between queueing and running, so this is checked again
            ' on the UI thread.
            If Me.IsDisposed Then Exit Sub
            If Me.xProgress IsNot Nothing AndAlso Not Me.xProgress.Visible Then
                Me.xProgress.Visible = True
            End If

            If Not String.IsNullOrEmpty(pMessage) Then
                Me.xHelp.Text = pMessage
            End If
            ' With an empty message, the value is appended to whatever text xHelp already held.
            If pValue IsNot Nothing Then
                Me.xHelp.Text &= ":" & pValue.ToString
            End If
            Me.xProgress.IsRunning = True
            Me.refreshGauge()
        End If
    End Sub
    ''' <summary>
    ''' 测量完成
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <param name="pValue"></param>
    ''' <param name="pResultStatus"></param>
    ''' <remarks></remarks>
    Public Sub measuringComplete(pMessage As String, pValue As Object, pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        If Not Me.mLoaded Then Exit Sub
        If Me.DesignMode Then Exit Sub
        ' Unlike measuringProgress, a call from another thread returns without marshalling, so
        ' completion is shown only when raised on the UI thread.
        If Me.InvokeRequired Then Exit Sub

        If Not String.IsNullOrEmpty(pMessage) Then
            Me.xHelp.Text = pMessage
        Else
            Me.xHelp.Text = "执行完成."
        End If
        checkControl(Me, False)
        Me.refreshGauge()
        Me.xProgress.IsRunning = False
        Me.xProgress.Visible = False
    End Sub
    ''' <summary>
    ''' 测量出错.
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Public Sub measuringFail(pMessage As String)
        If Not Me.mLoaded Then Exit Sub
        If Me.DesignMode Then Exit Sub
        If Me.InvokeRequired Then Exit Sub

        ' The bar is filled to Maximum, then hidden, and the failure text replaces xHelp.
        Me.xProgress.Value = Me.xProgress.Maximum
        Me.xHelp.Text = pMessage
        Me.xProgress.Visible = False
        checkControl(Me, False)
        Me.refreshGauge()
    End Sub


    Private Delegate Sub _gauge_estatusChangedCaller(sender As Object, e As GaugeMissionEventArgs)
    Private Sub _gauge_estatusChanged(ByVal sender As Object, ByVal e As GaugeMissionEventArgs) Handles _gauge.eMissionExecute
        ' A hidden, disposed or unloaded panel ignores mission events.
        If Me.IsDisposed OrElse Not Me.Visible OrElse Not mLoaded Then Exit Sub
        If Me.DesignMode Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf _gauge_estatusChanged)
            Me.BeginInvoke(d, sender, e)
        Else
            ' Only mission start and failure are handled; any other mission value leads only to
            ' checkControl. Completion reaches the panel through the child controls'
            ' eMissionComplete.
            Select Case e.mGaugeMission
                Case DalnoLix.ShareModule.EnumGaugeMission.任务开始执行
                    measuringProgress(e.mInfo, e.muserData)
                Case DalnoLix.ShareModule.EnumGaugeMission.任务失败
                    measuringFail(e.mInfo)
            End Select
            checkControl(Me, True)
        End If
    End Sub

    Private Delegate Sub mGauge_valueReceivedCaller(sender As Object, e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs)
    ''' <summary>
    ''' 读取到仪表数据后，更新界面.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mGauge_valueReceived(ByVal sender As Object, ByVal e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs) Handles _gauge.eValueReceived
        ' Any received value only refreshes the status labels, after the same visibility and load
        ' checks as mission events.
        If Me.IsDisposed OrElse Not Me.Visible OrElse Not mLoaded Then Exit Sub
        If Me.DesignMode Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As mGauge_valueReceivedCaller = AddressOf mGauge_valueReceived
            Me.BeginInvoke(d, sender, e)
        Else
            refreshGauge()
        End If
    End Sub

    Private Sub xPauseAutoPatrol_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles xPauseAutoPatrol.CheckedChanged
        If _gauge Is Nothing OrElse _gauge.mContextProtocol Is Nothing Then Exit Sub
        ' Checked means paused, so mAutoPatrol receives the negation.
        _gauge.mContextProtocol.mAutoPatrol = Not Me.xPauseAutoPatrol.Checked
    End Sub

    ''' <summary>
    ''' One handler serves all five child controls and forwards each completion to
    ''' measuringComplete.
    ''' </summary>
    Private Sub x_eMissionComplete(pMessage As String, pValue As Object, pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus) Handles xWaterMeasure1.eMissionComplete, _
        xDensityMeasure1.eMissionComplete, xTemMeasure1.eMissionComplete, xManual.eMissionComplete, xErrorCode1.eMissionComplete
        measuringComplete(pMessage, pValue, pResultStatus)
    End Sub

    ''' <summary>
    ''' 显示一般消息，不是完成消息.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub showHelpInfo(sender As Object, e As OneTEventArgs(Of String))
        If Me.IsDisposed OrElse Not Me.Visible OrElse Not mLoaded Then Exit Sub
        If Me.DesignMode Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As EventHandler(Of OneTEventArgs(Of String)) = AddressOf showHelpInfo
            Me.BeginInvoke(d, sender, e)
        Else
            ' A null or empty message clears xHelp instead of leaving stale text.
            If Not String.IsNullOrEmpty(e.m) Then
                Me.xHelp.Text = e.m
            Else
                Me.xHelp.Text = String.Empty
            End If
        End If
    End Sub

    Private Sub UCEnrafGaugeAccess_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Disposal of the panel runs disposeMe, which restores auto patrol and releases the child
        ' controls.
        disposeMe()
    End Sub

    Private Sub UCEnrafGaugeAccess_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Until this runs, the event handlers exit at once.
        Me.mLoaded = True
    End Sub
End Class

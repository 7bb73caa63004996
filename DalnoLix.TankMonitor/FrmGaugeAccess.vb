''' <summary>
''' Lets an operator watch and control one Enraf gauge. Choosing a gauge, through the mgauge
''' property or the xGaugeSelect picker, runs setGauge. setGauge hands the gauge to each measurement
''' sub-control, shows only the tab pages that suit its meter class and temperature setup, and
''' mirrors the protocol's auto-patrol flag in a checkbox. Gauge events may arrive on any thread, so
''' they are re-posted to the UI thread with BeginInvoke and then drive the progress bar, help text
''' and status labels. checkControl runs after most steps and enables the stop button only while the
''' gauge communicates directly over a ProtocolEnraf. Closing the form turns auto patrol back on and
''' releases the gauge.
''' </summary>
Public Class FrmGaugeAccess
    Implements DalnoLix.Entity.IFormPart
    ''' <summary>
    ''' Because the field is WithEvents, assigning it moves the eMissionExecute and eValueReceived
    ''' handlers to the new gauge, and setting it to Nothing on close unhooks them.
    ''' </summary>
    Private WithEvents _gauge As GaugeEnraf = Nothing
    Public Property mgauge() As GaugeEnraf

        Get
            Return _gauge
        End Get
        Set(ByVal value As GaugeEnraf)
            setGauge(value)
            ' Makes the picker show the tank name and address of the gauge just applied, so the
            ' picker and the form agree.
            xGaugeSelect.setObject(_gauge.mContextTank.mTankName, _gauge.mAddress)
        End Set
    End Property
    Private Sub setGauge(ByVal pGauge As GaugeEnraf)

        ' With no gauge, all five optional pages are removed, while _gauge and the sub-controls
        ' keep what they last held.
        If pGauge Is Nothing Then
            If TabControl1.TabPages.Contains(xTabPageDensity) Then
                TabControl1.TabPages.Remove(xTabPageDensity)
            End If
            If TabControl1.TabPages.Contains(xTabPageWater) Then
                TabControl1.TabPages.Remove(xTabPageWater)
            End If
            If TabControl1.TabPages.Contains(xTabPageTem) Then
                TabControl1.TabPages.Remove(xTabPageTem)
            End If
            If TabControl1.TabPages.Contains(xTabErrorCode) Then
                TabControl1.TabPages.Remove(xTabErrorCode)
            End If
            If TabControl1.TabPages.Contains(xTabCommand) Then
                TabControl1.TabPages.Remove(xTabCommand)
            End If
            Return
        End If


        _gauge = pGauge

        ' Every measurement sub-control gets the same gauge instance, so they all act on the one
        ' device the form shows.
        xWaterMeasure1.mgauge = _gauge
        xDensityMeasure1.mgauge = _gauge
        xTemMeasure1.mgauge = _gauge
        xErrorCode1.mgauge = _gauge
        xManual.mgauge = _gauge

        If _gauge.mContextProtocol IsNot Nothing Then
            ' The checkbox is the inverse of mAutoPatrol. Setting it raises CheckedChanged, which
            ' writes the same value back, so this step leaves the protocol unchanged.
            xPauseAutoPatrol.Checked = Not _gauge.mContextProtocol.mAutoPatrol
        End If


        ' Meter classes other than radar and servo leave the density and water pages as the
        ' previous gauge left them. Add appends at the end, so switching from radar to servo puts
        ' density and water after the pages that stayed.
        If (_gauge.mMeterClass = EnumCommon.EnumGaugeClass.enrafLeidaGauge) Then

            '雷达只测量高度
            If TabControl1.TabPages.Contains(xTabPageDensity) Then
                TabControl1.TabPages.Remove(xTabPageDensity)
            End If
            If TabControl1.TabPages.Contains(xTabPageWater) Then
                TabControl1.TabPages.Remove(xTabPageWater)
            End If

        ElseIf (_gauge.mMeterClass = EnumCommon.EnumGaugeClass.enrafServoGauge) Then

            '伺服要测量密度，温度，水位
            If Not TabControl1.TabPages.Contains(xTabPageDensity) Then
                TabControl1.TabPages.Add(xTabPageDensity)
            End If
            If Not TabControl1.TabPages.Contains(xTabPageWater) Then
                TabControl1.TabPages.Add(xTabPageWater)
            End If

        End If

        ' Any temperature measure type other than 3 removes the temperature page.
        If _gauge.mGaugeConfig.fTemMeasureType = 3 Then
            '有多点温度传感器
            If Not TabControl1.TabPages.Contains(xTabPageTem) Then
                TabControl1.TabPages.Add(xTabPageTem)
            End If
        Else
            If TabControl1.TabPages.Contains(xTabPageTem) Then
                TabControl1.TabPages.Remove(xTabPageTem)
            End If
        End If

        ' The error-code and command pages are shown for every non-null gauge. They are added back
        ' here after a Nothing selection removed them.
        If Not TabControl1.TabPages.Contains(xTabErrorCode) Then
            TabControl1.TabPages.Add(xTabErrorCode)
        End If

        If Not TabControl1.TabPages.Contains(xTabCommand) Then
            TabControl1.TabPages.Add(xTabCommand)
        End If

        _Load = True

        ' refreshGauge reads the tank data of _gauge, so it must run only after _gauge is
        ' assigned.
        refreshGauge()

    End Sub
    Private Sub xButton1StopMeasure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xButton1StopMeasure.Click

        If _gauge Is Nothing Then
            Return
        End If


        ' mIsCommDirectly is taken to mean a measurement is running. If it is false, the user is
        ' told so and stopMeasure is not called.
        If Not _gauge.mIsCommDirectly Then
            MsgBox("当前没有任何测量任务在执行。", , MyHub.mBase.appTitle)
        ElseIf MsgBox("确定要停止当前测量任务吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
            _gauge.stopMeasure()
        End If

        checkControl(Me, False)
    End Sub

    Private Sub FrmGaugeAccess_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        If _gauge IsNot Nothing Then

            If _gauge.mContextProtocol IsNot Nothing Then
                ' Auto patrol is turned back on even if the user had paused it, so closing the
                ' form never leaves the protocol paused.
                _gauge.mContextProtocol.mAutoPatrol = True
            End If
            _gauge = Nothing
        End If

    End Sub

    Private Sub FrmGaugeAccess_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private _Load As Boolean = False
    ''' <summary>
    ''' Needs a non-null _gauge with tank data. It ends with checkControl, so every refresh also
    ''' updates the stop button.
    ''' </summary>
    Private Sub refreshGauge()


        xLevelStatus.Text = _gauge.mContextTank.mData.mStore.LevelStatus
        xGaugeStatus.Text = _gauge.mContextTank.mData.mGaugeStatusMessage


        checkControl(Me, False)
    End Sub
    Private Delegate Sub measuringProgressCaller(ByVal pMessage As String, ByVal pValue As Object)
    ''' <summary>
    ''' The bar shows activity, not a percentage. With Minimum 0, Maximum 100 and Step 10, the tenth
    ''' progress event reaches 100 and resets to 0.
    ''' </summary>
    Private Sub measuringProgress(ByVal pMessage As String, ByVal pValue As Object)

        If Me.InvokeRequired Then
            Me.BeginInvoke(New measuringProgressCaller(AddressOf measuringProgress), pMessage, pValue)
        Else
            If Me.IsDisposed Then Return

            ' After the bar was hidden by a completion or failure, the first progress event starts
            ' it again from Minimum.
            If xProgress IsNot Nothing AndAlso Not xProgress.Visible Then
                xProgress.Value = xProgress.Minimum
                xProgress.Visible = True
            End If

            If Not String.IsNullOrEmpty(pMessage) Then xHelp.Text = pMessage

            ' If the message is "Level" and the value is 1234, the text becomes "Level:1234". If
            ' the message is empty, the value is appended to whatever text is already there.
            If pValue IsNot Nothing Then xHelp.Text += ":" + pValue.ToString()

            xProgress.PerformStep()
            If xProgress.Value >= xProgress.Maximum Then
                xProgress.Value = xProgress.Minimum
            End If

            refreshGauge()
        End If

    End Sub
    Public Sub measuringComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As DalnoLix.Entity.EnumMessageStatus)

        ' Calls from a worker thread return at once instead of being marshalled, so callers must
        ' already be on the UI thread.
        If Me.InvokeRequired Then Return

        xProgress.Value = xProgress.Maximum
        If Not String.IsNullOrEmpty(pMessage) Then
            xHelp.Text = pMessage
        Else
            xHelp.Text = "执行完成."
        End If

        xProgress.Visible = False

        checkControl(Me, False)

        refreshGauge()
    End Sub
    Public Sub showHelp(ByVal pMessage As String)
        If Me.InvokeRequired Then Return
        If Not String.IsNullOrEmpty(pMessage) Then
            xHelp.Text = pMessage
        End If

    End Sub
    ''' <summary>
    ''' Reached from the mission handler on measureHalt. The bar is filled and then hidden, and the
    ''' message replaces the help text even when it is empty.
    ''' </summary>
    Public Sub measuringFail(ByVal pMessage As String)

        If Me.InvokeRequired Then Return

        xProgress.Value = xProgress.Maximum
        xHelp.Text = pMessage
        xProgress.Visible = False

        checkControl(Me, False)
        refreshGauge()
    End Sub


    Private Sub xCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel.Click
        If _gauge IsNot Nothing AndAlso _gauge.mIsCommDirectly Then

            ' Confirmation is asked only while the gauge communicates directly. Answering No keeps
            ' the form open.
            If MsgBox("当前正在" + _gauge.getMeasureInfo() + "是否确定要退出？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                Return
            End If
        End If


        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    ''' <summary>
    ''' The disposed and visible checks run before marshalling and again when the posted call
    ''' arrives, so events that come while the form is hidden are dropped.
    ''' </summary>
    Private Sub _gauge_estatusChanged(ByVal sender As Object, ByVal e As GaugeMissionEventArgs) Handles _gauge.eMissionExecute

        If Me.IsDisposed Then Return
        If Not Me.Visible Then Return

        If Me.InvokeRequired Then

            Me.BeginInvoke(New _gauge_estatusChangedCaller(AddressOf _gauge_estatusChanged), New Object() {sender, e})
        Else
            Select Case e.mGaugeMission
                Case DalnoLix.ShareModule.EnumGaugeMission.measureProgress
                    measuringProgress(e.mInfo, e.muserData)
                Case DalnoLix.ShareModule.EnumGaugeMission.measureHalt
                    measuringFail(e.mInfo)

            End Select


            ' Runs for every mission kind, including kinds the Select does not handle.
            checkControl(Me, True)
        End If

    End Sub


    Private Delegate Sub mGauge_valueReceivedCaller(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs)
    ''' <summary>
    ''' Each received value re-reads the stored level and gauge status into the labels on the UI
    ''' thread.
    ''' </summary>
    Private Sub mGauge_valueReceived(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs) Handles _gauge.eValueReceived
        If Me.IsDisposed Then Return
        If Not Me.Visible Then Return

        If Me.InvokeRequired Then

            Me.BeginInvoke(New mGauge_valueReceivedCaller(AddressOf mGauge_valueReceived), New Object() {sender, e})
        Else
            refreshGauge()
        End If
    End Sub

    Private Sub xPauseAutoPatrol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xPauseAutoPatrol.CheckedChanged
        If _gauge Is Nothing OrElse _gauge.mContextProtocol Is Nothing Then Return
        ' Checked means paused, so the protocol flag is written as its inverse.
        _gauge.mContextProtocol.mAutoPatrol = Not xPauseAutoPatrol.Checked
    End Sub


    Public Event changed(ByVal sender As Object, ByVal e As System.EventArgs) Implements DalnoLix.Entity.IFormPart.changed


    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements DalnoLix.Entity.IFormPart.checkControl

        ' The button is disabled first, and every early return below leaves it disabled. Only the
        ' final branch enables it.
        xButton1StopMeasure.Enabled = False

        If _gauge Is Nothing Then
            xHelp.Text = "请选择要操作的仪表"
            Return

        End If

        If _gauge.mContextProtocol Is Nothing Then
            xHelp.Text = "当前操作仪表未关联串口协议，无法进行操作。"
            Return
        End If

        ' For a protocol other than ProtocolEnraf, the method returns without changing the help
        ' text.
        If Not TypeOf (_gauge.mContextProtocol) Is ProtocolEnraf Then

            Return
        End If

        If _gauge.mIsCommDirectly Then
            xButton1StopMeasure.Enabled = True
        End If
    End Sub


    Public Sub loadData() Implements DalnoLix.Entity.IFormPart.loadData


    End Sub

    Private _Loaded As Boolean
    Public Property mLoaded() As Boolean Implements DalnoLix.Entity.IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements DalnoLix.Entity.IFormPart.saveData


    End Sub

    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean Implements DalnoLix.Entity.IFormPart.checkReady
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function

    Private Sub xGaugeSelect_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGaugeSelect.changed

        ' An empty GID clears the form. A GID that is not in the tank farm's gauge list changes
        ' nothing, and a gauge that is not a GaugeEnraf clears the form as well.
        If xGaugeSelect.mGaugeGID = Guid.Empty Then
            setGauge(Nothing)
        ElseIf MyHub.mModuleMain.mTankFarm.mGaugeList.ContainsKey(xGaugeSelect.mGaugeGID) Then
            Dim vGauge As GaugeBase = MyHub.mModuleMain.mTankFarm.mGaugeList(xGaugeSelect.mGaugeGID)
            If TypeOf (vGauge) Is GaugeEnraf Then
                setGauge(vGauge)
            Else
                setGauge(Nothing)
            End If
        End If

    End Sub
End Class

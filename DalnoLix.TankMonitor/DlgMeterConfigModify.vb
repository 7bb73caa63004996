' A modal dialog that edits one gauge configuration record in place. The caller hands over the
' record and the list of communication channels through setData, which binds the channel combo,
' fills the lookup lists and copies the record into the controls. Choosing a channel or a duty
' rebuilds the gauge class list through loadGaugeClass, and every control change runs
' checkControl, which shows or hides the protocol-specific options and enables OK. OK validates
' the input, writes the controls back into the same record object and sets DialogResult. setData
' must run before the form is shown, because Load returns Retry when no record was given.
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.TankMonitor.MyHub
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200

Public Class DlgMeterConfigModify
    ''' <summary>
    ''' The record being edited; OK writes into this object directly, so the caller reads the result
    ''' from the instance it passed in.
    ''' </summary>
    Private _Gauge As TM_Gauge_Config
    Private _CommList As List(Of DalnoLix.Entity.Config_Communication)
    ''' <summary>
    ''' Stays False until Load finishes, so checkControl keeps OK disabled and a duty change does
    ''' not fill in a name while setData is still setting up the controls.
    ''' </summary>
    Private _load As Boolean = False
 
    ''' <summary>
    ''' Display and value members are set before DataSource so the binding uses them from the start.
    ''' loadSelect must run before loadData so the combos already hold items when loadData assigns
    ''' SelectedValue.
    ''' </summary>
    Public Sub setData(ByVal pData As TM_Gauge_Config, ByVal pCommList As List(Of DalnoLix.Entity.Config_Communication))
        _Gauge = pData
        Me.xCOMM.ValueMember = DalnoLix.Entity.Config_Communication.valueMember
        Me.xCOMM.DisplayMember = DalnoLix.Entity.Config_Communication.displayMember
        Me.xCOMM.DataSource = pCommList
        _CommList = pCommList
        loadSelect()
        loadData()
    End Sub

   
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK_Button.Click
        If Me.xComboBoxTank.SelectedIndex < 0 Then
            MsgBox("请选择罐号。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return

        End If
        If Me.xCOMM.SelectedItem Is Nothing Then
            MsgBox("请选择串口。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If


        If Me.xCOMM.SelectedIndex < 0 Then
            MsgBox("请选择仪表职责。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If

        Try
            With _Gauge
                ' A Detached record is new: it gets a fresh GID and a density type taken from the
                ' class (STD gives DENS868, TRL gives TRL, any other class leaves it unchanged).
                ' Temperature and pressure types are reset to None.
                If .mRowState = DataRowState.Detached Then
                    .fGaugeType = Me.xGaugeClass.SelectedValue
                    .fGID = Guid.NewGuid
                    If .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.STD Then
                        .fDensityMeasureType = EMDensityMeasureType.DENS868
                    ElseIf .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.TRL Then
                        .fDensityMeasureType = EMDensityMeasureType.TRL
                    End If

                    .fTemMeasureType = EnumTemMeasureType.None
                    .fPressMeasureType = EnumPressMeasureType.None
                Else
                    ' For an existing record the density type is treated as a bit set. Only the
                    ' TRL bit follows the class change; other bits are kept. For example, DENS868
                    ' Or TRL switched from TRL to STD keeps only DENS868.
                    If .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.TRL Then

                        If Me.xGaugeClass.SelectedValue <> DalnoLix.ShareModule.EnumGaugeClass.TRL Then

                            .fDensityMeasureType = .fDensityMeasureType And Not EMDensityMeasureType.TRL
                        End If
                    End If

                    If .fGaugeType <> DalnoLix.ShareModule.EnumGaugeClass.TRL Then

                        If Me.xGaugeClass.SelectedValue = DalnoLix.ShareModule.EnumGaugeClass.TRL Then

                            .fDensityMeasureType = .fDensityMeasureType Or EMDensityMeasureType.TRL
                        End If
                    End If
                    .fGaugeType = Me.xGaugeClass.SelectedValue

                End If

                .fTankGID = Me.xComboBoxTank.SelectedValue
                .fState = Me.xComboBoxState.SelectedValue
                .fMeterAddress = Me.xNumericUpDownAddress.Value
                Dim tComm As DalnoLix.Entity.Config_Communication = Me.xCOMM.SelectedItem
                .fCommGID = tComm.mGID
                ' The checkbox is visible only for Enraf protocols (see checkControl), so the
                ' stored value is left untouched for any other channel.
                If Me.xAsDeviceAddress.Visible Then
                    .mInnerExtend.gaugeAddressAsDeviceAddress = Me.xAsDeviceAddress.Checked
                End If

                .fRemark = Me.xTextBoxRemark.Text.Trim
                .fGaugeDuty = Me.xGaugeDuty.SelectedValue
                ' The hide flag is kept only when the U_Control option is shown and the duty is
                ' one of the two valve duties; in every other case it is forced to False.
                If Me.xHideGauge.Visible Then
                    If _Gauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.InSumpVale OrElse _Gauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.OntankVale Then
                        .mInnerExtend.mHide = Me.xHideGauge.Checked
                    Else
                        .mInnerExtend.mHide = False
                    End If
                Else
                    .mInnerExtend.mHide = False
                End If

                .fGaugeName = Me.xGaugeName.Text.Trim
                ' An empty name is replaced by the duty description, "_" and the address; for
                ' example, address 3 gives "<description>_3".
                If String.IsNullOrEmpty(.fGaugeName) Then
                    .fGaugeName = DalnoLix.Entity.EnumProvider.getValueDescription(.fGaugeDuty) & "_" & CStr(.fMeterAddress)
                End If
                Using aDA As New TM_Gauge_ConfigDA(False)
                    aDA.mCondition.fGaugeName = .fGaugeName
                    aDA.mCondition.fGID = .fGID
                    ' A count above zero stops OK here without setting DialogResult, so the dialog
                    ' stays open for the user to correct the name.
                    If aDA.mFunctions.getCount("gaugeName") > 0 Then
                        MsgBox("仪表名称：" & .fGaugeName & "冲突，请修改", MsgBoxStyle.OkOnly, mBase.appTitle)
                        Return
                    End If
                End Using
                .mInnerExtend.levelCorrection = Me.xLevelCorrection.Value
                ' Default Enraf commands are created only for new records, so commands on an
                ' existing gauge are not replaced.
                If .mRowState = DataRowState.Detached Then
                    .mInnerExtend.createDefaultEnrafCommand()
                End If
                .fLastUser = mBase.mUserName
                .fLastTime = Date.Now
            End With
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "DlgMeterConfigModify.OK")
            MsgBox("添加仪表出错：" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
            ' Abort tells the caller the edit failed, unlike Cancel, which means the user backed
            ' out.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End Try
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub loadSelect()
        Dim aLoad As New TMLoadProxy
        aLoad.loadAllTank(Me.xComboBoxTank, False)
        aLoad.loadBaseStateList(Me.xComboBoxState)
        ' The class list is loaded here only when there are no channels; otherwise loadGaugeClass
        ' fills it when a channel becomes selected.
        If Me.xCOMM.Items.Count <= 0 Then
            aLoad.loadGaugeClass(Me.xGaugeClass)
        End If


        DalnoLix.Entity.EnumProvider.bindGaugeDuty(Me.xGaugeDuty, mBase.mHaveLTD)
    End Sub
    Private Sub loadData()

        Try
            ' Channel and duty are selected before the class, because each of those selections
            ' rebuilds the class list. Setting the class value last keeps it from being reset by a
            ' rebuild.
            If _Gauge.mRowState <> DataRowState.Detached Then
                Me.xComboBoxTank.SelectedValue = _Gauge.fTankGID
                Me.xComboBoxState.SelectedValue = CType(_Gauge.fState, Global.DalnoLix.StatusEnum)
                Me.xNumericUpDownAddress.Value = _Gauge.fMeterAddress
                Me.xTextBoxRemark.Text = _Gauge.fRemark
                Me.xGaugeName.Text = _Gauge.fGaugeName
                Me.xCOMM.SelectedItem = _CommList.Find(Function(p As DalnoLix.Entity.Config_Communication) p.mGID = _Gauge.fCommGID)
                Me.xAsDeviceAddress.Checked = _Gauge.mInnerExtend.gaugeAddressAsDeviceAddress.GetValueOrDefault(False)
                Me.xGaugeDuty.SelectedValue = _Gauge.fGaugeDuty
                Me.xGaugeClass.SelectedValue = _Gauge.fGaugeType
                Me.xLevelCorrection.Value = _Gauge.mInnerExtend.levelCorrection
                If _Gauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.InSumpVale OrElse _Gauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.OntankVale Then
                    Me.xHideGauge.Checked = _Gauge.mInnerExtend.mHide.GetValueOrDefault(False)
                    Me.xHideGauge.Enabled = True
                Else
                    Me.xHideGauge.Checked = False
                    Me.xHideGauge.Enabled = False
                End If
            Else
                ' For a new record the first channel is preselected, which triggers the class list
                ' load for its protocol.
                If Me.xCOMM.Items.Count > 0 Then
                    Me.xCOMM.SelectedIndex = 0
                End If
            End If

            ' Passing False keeps OK disabled, so merely loading the record does not count as a
            ' change.
            checkControl(False)

        Catch ex As Exception
            MsgBox("出现错误：" & ex.Message, MsgBoxStyle.OkOnly, mModuleMain.getExtendName)
            mBase.mDebugLog.writerError(Me, ex, "DlgMeterConfigModify.Load")
        End Try
    End Sub

 
    Private Sub DlgMeterConfigModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _Gauge Is Nothing Then
            MsgBox("请传递要编辑的表记录", MsgBoxStyle.OkOnly, mBase.appTitle)
            ' Retry signals that setData was not called before the dialog was shown.
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            Return
        End If
        ' _load is set only after this call, so OK stays disabled until the user actually changes
        ' something.
        checkControl(False)
        _load = True

    End Sub

 
    Private Sub xCOM_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xCOMM.SelectedIndexChanged
        x_ValueChanged(sender, e)
        If Me.xCOMM.SelectedItem IsNot Nothing Then
            loadGaugeClass()
        End If
        checkControl()
    End Sub
    ''' <summary>
    ''' The list narrows in steps: with no channel it uses the list for protocol None, with a
    ''' channel but no duty the protocol's list, and with both the list filtered by duty and
    ''' protocol. Replacing DataSource changes the selection, which raises
    ''' xGaugeClass_SelectedIndexChanged.
    ''' </summary>
    Public Sub loadGaugeClass()
        Me.xGaugeClass.DisplayMember = "text"
        Me.xGaugeClass.ValueMember = "theValue"
        If Me.xCOMM.SelectedItem Is Nothing Then
            Dim aListClass = TMEnumProvider.getGaugeTypeList(DalnoLix.Entity.EnumProtocolType.None)
            Me.xGaugeClass.DataSource = aListClass
            Exit Sub
        End If


        Dim tComm2 As DalnoLix.Entity.Config_Communication
        tComm2 = Me.xCOMM.SelectedItem


        Dim aProtocolType = tComm2.fProtocolType
        If Me.xGaugeDuty.SelectedItem Is Nothing Then
            Dim aListClass = TMEnumProvider.getGaugeTypeList(aProtocolType)
            Me.xGaugeClass.DataSource = aListClass
            Exit Sub
        End If
        Dim aDutyV As Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMGaugeDuty)
        aDutyV = Me.xGaugeDuty.SelectedItem
        Dim aList = TMEnumProvider.getGaugeClassList(aDutyV.mValue, aProtocolType)
        Me.xGaugeClass.DataSource = aList
    End Sub
 
    Private Sub xGaugeDuty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xGaugeDuty.SelectedIndexChanged
        loadGaugeClass()
        ' The name is filled in only after Load and only while it is empty, so a name the user
        ' typed is never overwritten. The address is converted to an integer, so 5 gives "_5", not
        ' a decimal.
        If _load AndAlso Me.xGaugeDuty.SelectedIndex >= 0 Then
            If String.IsNullOrEmpty(Me.xGaugeName.Text.Trim) Then
                Me.xGaugeName.Text = DalnoLix.Entity.EnumProvider.getValueDescription(Me.xGaugeDuty.SelectedValue) & "_" & CStr(Convert.ToInt32(Me.xNumericUpDownAddress.Value))
            End If

        End If

        checkControl()
    End Sub
    Private Sub xGaugeClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xGaugeClass.SelectedIndexChanged
        checkControl()
    End Sub
  
    Private Sub x_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTextBoxRemark.TextChanged, xNumericUpDownAddress.ValueChanged, xLevelCorrection.ValueChanged, xComboBoxTank.SelectedIndexChanged, xComboBoxState.SelectedIndexChanged, xAsDeviceAddress.CheckedChanged
        checkControl()
    End Sub

    Private Sub xGaugeName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xGaugeName.TextChanged
        checkControl()
    End Sub
    ''' <summary>
    ''' Everything starts disabled or hidden and is then re-enabled from the current selections, so
    ''' no option stays visible from an earlier state. pIsChanged is False during setup.
    ''' </summary>
    Private Sub checkControl(Optional ByVal pIsChanged As Boolean = True)
        Me.xOK_Button.Enabled = False
        Me.xAsDeviceAddress.Visible = False
        Me.xHideGauge.Visible = False

        If Me.xGaugeClass.SelectedItem IsNot Nothing Then

            ' FLS gauges hide the level correction, and it is also hidden while no class is
            ' selected.
            If Me.xGaugeClass.SelectedValue = DalnoLix.ShareModule.EnumGaugeClass.FLS Then
                Me.xLevelCorrection.Visible = False
            Else
                Me.xLevelCorrection.Visible = True
            End If
        Else
            Me.xLevelCorrection.Visible = False
        End If

        Dim aCOMM As DalnoLix.Entity.Config_Communication = Me.xCOMM.SelectedItem
        If aCOMM IsNot Nothing Then
            ' The channel's protocol decides which option appears: Enraf district or tank shows
            ' "address as device address", and U_Control shows the hide checkbox.
            Select Case aCOMM.fProtocolType
                Case DalnoLix.Entity.EnumProtocolType.EnrafDistrict, DalnoLix.Entity.EnumProtocolType.EnrafTank
                    Me.xAsDeviceAddress.Visible = True
                Case DalnoLix.Entity.EnumProtocolType.U_Control
                    Me.xHideGauge.Visible = True
            End Select
        End If

        If Me.xGaugeDuty.SelectedItem IsNot Nothing Then
            ' Only InSumpVale and OntankVale duties may be hidden; any other duty clears and
            ' disables the checkbox.
            Select Case CType(Me.xGaugeDuty.SelectedItem, Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMGaugeDuty)).mValue
                Case DalnoLix.Entity.EMGaugeDuty.InSumpVale, DalnoLix.Entity.EMGaugeDuty.OntankVale
                    Me.xHideGauge.Enabled = True
                Case Else
                    Me.xHideGauge.Checked = False
                    Me.xHideGauge.Enabled = False
            End Select
        Else
            Me.xHideGauge.Checked = False
            Me.xHideGauge.Enabled = False
        End If

        If _load Then
            ' OK is enabled only after Load, when a change was reported, and when tank, channel,
            ' duty and class are all selected.
            If pIsChanged AndAlso Me.xComboBoxTank.SelectedItem IsNot Nothing AndAlso Me.xCOMM.SelectedItem IsNot Nothing _
                AndAlso Me.xGaugeDuty.SelectedItem IsNot Nothing AndAlso Me.xGaugeClass.SelectedItem IsNot Nothing Then
                Me.xOK_Button.Enabled = True
            End If
        End If
    End Sub

    Private Sub xHideGauge_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xHideGauge.CheckedChanged
        ' Setting Checked inside checkControl raises this event again, but the second pass sets
        ' the same state, so the chain stops there.
        checkControl()
    End Sub
End Class

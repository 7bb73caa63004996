' Lets a user define one tank's gauges in memory and then insert them all at once. On Load,
' setTank must already have supplied the tank; the dialog then fills the state, communication and
' gauge-class lists, builds the gauge objects, shows the main one and evaluates the OK button. The
' duty buttons switch which in-memory gauge the shared controls edit: saveGauge copies the control
' values into the gauge for _currentGaugeDuty, then showGauge loads the next one. Every control
' change saves at once and rechecks OK, and the _loaded flag keeps these handlers quiet while code
' fills the controls. OK inserts the list through TM_Gauge_ConfigDA and writes one user log entry
' per gauge.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.DBProxy.V1
''' <summary>
''' Dialog that builds the standard gauges for one tank. The main and second gauges are always
''' created. Either an LTD gauge with the alarm gauge, or a third gauge alone, is created, depending
''' on mHaveLTD. Edits are kept in memory and saved together on OK.
''' </summary>
Public Class FMCreateGaugeFromTank

    Private _MainGauge As TM_Gauge_Config
    Private _SecondGauge As TM_Gauge_Config
    Private _LTDGauge As TM_Gauge_Config
    Private _AlarmGauge As TM_Gauge_Config
    Private _ThirdGauge As TM_Gauge_Config
    ''' <summary>
    ''' The gauge whose values the shared controls currently show; the click handlers compare it
    ''' with each duty's gauge to skip a reload when the same button is pressed again.
    ''' </summary>
    Private _currentGauge As TM_Gauge_Config
    Private _communicationList As List(Of DalnoLix.Entity.Config_Communication)
    ''' <summary>
    ''' Decides which gauge field saveGauge writes to, and which duty refreshGaugeClass uses to
    ''' filter the gauge-class list.
    ''' </summary>
    Private _currentGaugeDuty As DalnoLix.Entity.EMGaugeDuty = DalnoLix.Entity.EMGaugeDuty.main
    Private _Tank As DalnoLix.Entity.Config_Tank
    ''' <summary>
    ''' The communications that have a non-empty fInnerExtendString; this is the xCOMM data source
    ''' and the list showGauge searches by mGID.
    ''' </summary>
    Private _UsedCommunicationList As List(Of DalnoLix.Entity.Config_Communication) = Nothing
    ''' <summary>
    ''' Must run before the form loads, because createGauge reads _Tank.fGID for every gauge it
    ''' builds.
    ''' </summary>
    Public Sub setTank(ByVal pTank As DalnoLix.Entity.Config_Tank)
        _Tank = pTank
        xTankName.Text = pTank.fTankName
    End Sub

    ''' <summary>
    ''' While False, every change handler does nothing. This keeps data binding and showGauge's own
    ''' control updates from saving half-filled values into a gauge.
    ''' </summary>
    Private _loaded As Boolean

    Private Sub checkControl()
        ' Disabled first, so any early Exit Sub or failed condition leaves OK off.
        xOK_Button.Enabled = False
        If _loaded Then
            If _MainGauge IsNot Nothing Then
                ' A gauge type used as a Boolean is True only when it is nonzero. For example, a
                ' main gauge with a communication chosen but fGaugeType 0 keeps OK disabled.
                If _MainGauge.fCommGID <> Guid.Empty AndAlso _MainGauge.fGaugeType Then
                    If _SecondGauge.fCommGID <> Guid.Empty AndAlso _SecondGauge.fGaugeType Then
                        ' Only one of _LTDGauge and _ThirdGauge is created, so the mHaveLTD branch
                        ' decides which of the two is read.
                        If MyHub.mBase.mHaveLTD Then
                            If _LTDGauge.fCommGID = Guid.Empty OrElse _LTDGauge.fGaugeType = 0 Then Exit Sub
                        Else
                            If _ThirdGauge.fCommGID = Guid.Empty OrElse _ThirdGauge.fGaugeType = 0 Then Exit Sub
                        End If
                        ' The alarm gauge is required only with LTD: without it, its button is hidden.
                        If Not MyHub.mBase.mHaveLTD OrElse (_AlarmGauge.fCommGID <> Guid.Empty AndAlso _AlarmGauge.fGaugeType) Then
                            xOK_Button.Enabled = True
                        End If
                    End If
                End If
            End If

        End If
    End Sub

    Private Sub loadSelect()
        ' Fills the state list and the initial gauge-class list. This initial class list uses the
        ' selected communication's protocol only, not a duty.
        Dim offering As New TMLoadProxy
        offering.loadBaseStateList(xComboBoxState)
        loadComm()

        If xCOMM.SelectedItem IsNot Nothing Then
            Dim comm As DalnoLix.Entity.Config_Communication = xCOMM.SelectedItem
            offering.loadGaugeClass(comm.fProtocolType, xGaugeClass)
        End If

        ' Reloads the full module communication list with the same fModule condition that loadComm
        ' used.
        Dim o As New Config_CommunicationDA
        o.mDBAgent.addConditionB2("fModule", Lorvinix.DBProxy.CompareType.Equal, MyHub.mModuleMain.getExtendKey, Lorvinix.DBProxy.LogicType.And, "")
        _communicationList = o.mFunctions.getListByOuterCondition
    End Sub

    Private Sub loadGaugeClass(ByVal pGaugeDuty As DalnoLix.Entity.EMGaugeDuty, ByVal pProtocolType As DalnoLix.Entity.EnumProtocolType)
        ' Gauge classes filtered by both duty and protocol, through a new proxy instance rather
        ' than the shared TMLNGLoadProxy.mOne that refreshGaugeClass uses.
        Dim offering As New TMLNGLoadProxy
        offering.loadGaugeClass(pGaugeDuty, pProtocolType, xGaugeClass)
    End Sub

    Private Sub loadComm()
        Dim o As New Config_CommunicationDA
        o.mDBAgent.addConditionB2("fModule", Lorvinix.DBProxy.CompareType.Equal, MyHub.mModuleMain.getExtendKey, Lorvinix.DBProxy.LogicType.And, "")
        _communicationList = o.mFunctions.getListByOuterCondition
        If _communicationList IsNot Nothing AndAlso _communicationList.Count > 0 Then
            ' Only communications with an inner extend string can be offered for a gauge.
            _UsedCommunicationList = (From p In _communicationList Where String.IsNullOrEmpty(p.fInnerExtendString) = False).ToList
        End If
        If _UsedCommunicationList Is Nothing OrElse _UsedCommunicationList.Count <= 0 Then
            ' Setting DialogResult closes the modal dialog once Load finishes. Return leaves only
            ' loadComm, so loadSelect and the rest of Load still run.
            MsgBox(My.Resources.rNeedConfigCommModule, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            DialogResult = Windows.Forms.DialogResult.Cancel
            Return
        End If

        ' The members are set before DataSource so the binding is built once with the right
        ' display. The SelectedIndexChanged event raised by binding is ignored because _loaded is
        ' still False.
        xCOMM.ValueMember = DalnoLix.Entity.Config_Communication.valueMember
        xCOMM.DisplayMember = DalnoLix.Entity.Config_Communication.displayMember
        xCOMM.DataSource = _UsedCommunicationList
    End Sub


    Private Sub FMCreateGaugeFromTank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        loadSelect()
        createGauge()
        showGauge(DalnoLix.Entity.EMGaugeDuty.main)
        ' showGauge's Finally has already set _loaded to True, so checkControl evaluates the
        ' gauges here instead of leaving OK disabled.
        checkControl()
        _loaded = True
    End Sub

    Private Sub xCOMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCOMM.SelectedIndexChanged
        If _loaded Then
            ' The class list is reloaded for the new protocol first; saveGauge then stores the new
            ' communication together with whatever class is now selected.
            refreshGaugeClass()
            saveGauge()
            checkControl()
        End If
    End Sub

    Private Sub refreshGaugeClass()
        If xCOMM.SelectedItem IsNot Nothing Then
            Dim comm As DalnoLix.Entity.Config_Communication = xCOMM.SelectedItem
            If comm IsNot Nothing Then
                Dim protoctolType As DalnoLix.Entity.EnumProtocolType = comm.fProtocolType
                ' Replacing the items can change xGaugeClass's selection, so callers restore the
                ' gauge's own type afterwards.
                TMLNGLoadProxy.mOne.loadGaugeClass(_currentGaugeDuty, protoctolType, xGaugeClass)
            End If
        End If
    End Sub

    Private Sub xMainGauge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMainGauge.Click
        ' saveGauge runs before showGauge so the outgoing gauge keeps the values still shown in
        ' the controls.
        If _loaded AndAlso _currentGauge.Equals(_MainGauge) = False Then
            saveGauge()
            showGauge(DalnoLix.Entity.EMGaugeDuty.main)
        End If
    End Sub

    Private Sub xSecondGauge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSecondGauge.Click
        If _loaded AndAlso _currentGauge.Equals(_SecondGauge) = False Then
            saveGauge()
            showGauge(DalnoLix.Entity.EMGaugeDuty.second)
        End If
    End Sub

    Private Sub xLTGGauge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xLTGGauge.Click
        ' With LTD this button edits the LTD gauge. Without LTD, createGauge relabelled it, and it
        ' edits the third gauge.
        If _loaded Then
            If MyHub.mBase.mHaveLTD Then
                If _currentGauge.Equals(_LTDGauge) = False Then
                    saveGauge()
                    showGauge(DalnoLix.Entity.EMGaugeDuty.ltd)
                End If
            Else
                'Third Gauge
                If _currentGauge.Equals(_ThirdGauge) = False Then
                    saveGauge()
                    showGauge(DalnoLix.Entity.EMGaugeDuty.third)
                End If
            End If
        End If
    End Sub

    Private Sub xAlarmGauge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAlarmGauge.Click
        If _loaded AndAlso _currentGauge.Equals(_AlarmGauge) = False Then
            saveGauge()
            showGauge(DalnoLix.Entity.EMGaugeDuty.alarm)
        End If
    End Sub

    'note   显示仪表信息
    '@pGaugeDuty   仪表类型
    Private Sub showGauge(ByVal pGaugeDuty As DalnoLix.Entity.EMGaugeDuty)
        ' The duty is recorded before the Select, so later saves target this duty's gauge.
        _currentGaugeDuty = pGaugeDuty
        Select Case pGaugeDuty
            Case DalnoLix.Entity.EMGaugeDuty.main
                _currentGauge = _MainGauge
            Case DalnoLix.Entity.EMGaugeDuty.second
                _currentGauge = _SecondGauge
            Case DalnoLix.Entity.EMGaugeDuty.ltd
                _currentGauge = _LTDGauge
            Case DalnoLix.Entity.EMGaugeDuty.alarm
                _currentGauge = _AlarmGauge
            Case DalnoLix.Entity.EMGaugeDuty.third
                _currentGauge = _ThirdGauge
            Case Else
                Exit Sub
        End Select

        Try
            ' The flag is cleared so that the control assignments below do not trigger saveGauge
            ' on a gauge that is only partly shown.
            _loaded = False
            xNumericUpDownAddress.Value = _currentGauge.fMeterAddress
            ' A new gauge has fCommGID = Guid.Empty, so Find returns Nothing unless a
            ' communication has already been chosen for it.
            Dim comm As DalnoLix.Entity.Config_Communication = _UsedCommunicationList.Find(Function(p) p.mGID = _currentGauge.fCommGID)

            xCOMM.SelectedItem = comm
            ' The class list must match the communication's protocol before the stored fGaugeType
            ' can be selected from it.
            refreshGaugeClass()
            xGaugeClass.SelectedValue = _currentGauge.fGaugeType
            xComboBoxState.SelectedValue = _currentGauge.fState
            xTextBoxRemark.Text = _currentGauge.fRemark
        Catch ex As Exception
            ' A failure is only written to the debug log, and the controls may then show a mix of
            ' old and new values. Finally always re-enables the handlers.
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        Finally
            _loaded = True
        End Try

    End Sub

    'note 保存仪表信息
    Private Sub saveGauge()

        ' _currentGauge is derived again from the duty, so the values always land in the field
        ' gauge for the shown duty.
        Select Case _currentGaugeDuty
            Case DalnoLix.Entity.EMGaugeDuty.main
                _currentGauge = _MainGauge
            Case DalnoLix.Entity.EMGaugeDuty.second
                _currentGauge = _SecondGauge
            Case DalnoLix.Entity.EMGaugeDuty.ltd
                _currentGauge = _LTDGauge
            Case DalnoLix.Entity.EMGaugeDuty.alarm
                _currentGauge = _AlarmGauge
            Case DalnoLix.Entity.EMGaugeDuty.third
                _currentGauge = _ThirdGauge
            Case Else
                Exit Sub
        End Select

        With _currentGauge
            .fMeterAddress = Convert.ToInt32(xNumericUpDownAddress.Value)
            ' The communication and class are overwritten only when something is selected, so an
            ' empty selection keeps the gauge's previous value. State and remark are always
            ' overwritten.
            If xCOMM.SelectedItem IsNot Nothing Then
                .fCommGID = (CType(xCOMM.SelectedItem, DalnoLix.Entity.Config_Communication)).mGID
            End If

            If xGaugeClass.SelectedValue IsNot Nothing Then
                .fGaugeType = CType(xGaugeClass.SelectedValue, DalnoLix.ShareModule.EnumGaugeClass)
            End If
            .fState = xComboBoxState.SelectedValue
            .fRemark = xTextBoxRemark.Text
            ' Every save stamps the time and user, even when triggered by a single keystroke in
            ' the remark box.
            .fLastTime = Date.Now
            .fLastUser = MyHub.mBase.mUserName
        End With
    End Sub

    'note 创建仪表
    Private Sub createGauge()
        ' Each gauge gets a new GUID, the tank's GUID, its duty and a name. The LTD and alarm
        ' names come from resources; the others come from the enum description.
        _MainGauge = New TM_Gauge_Config
        _MainGauge.fTankGID = _Tank.fGID
        _MainGauge.fGaugeName = EnumProvider.getValueDescription(DalnoLix.Entity.EMGaugeDuty.main)
        _MainGauge.fGID = Guid.NewGuid
        _MainGauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.main

        _SecondGauge = New TM_Gauge_Config
        _SecondGauge.fTankGID = _Tank.fGID
        _SecondGauge.fGaugeName = EnumProvider.getValueDescription(DalnoLix.Entity.EMGaugeDuty.second)
        _SecondGauge.fGID = Guid.NewGuid
        _SecondGauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.second

        ' Without LTD, the LTD button is reused for the third gauge and the alarm button is
        ' hidden, though _AlarmGauge is still created below.
        If MyHub.mBase.mHaveLTD Then
            _LTDGauge = New TM_Gauge_Config
            _LTDGauge.fTankGID = _Tank.fGID
            _LTDGauge.fGaugeName = My.Resources.rLTDGauge
            _LTDGauge.fGID = Guid.NewGuid
            _LTDGauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.ltd
        Else
            'Third Gauge
            _ThirdGauge = New TM_Gauge_Config
            _ThirdGauge.fTankGID = _Tank.fGID
            _ThirdGauge.fGaugeName = EnumProvider.getValueDescription(DalnoLix.Entity.EMGaugeDuty.third)
            _ThirdGauge.fGID = Guid.NewGuid
            _ThirdGauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.third
            xLTGGauge.Text = EnumProvider.getValueDescription(DalnoLix.Entity.EMGaugeDuty.third)
            xAlarmGauge.Visible = False
        End If

        _AlarmGauge = New TM_Gauge_Config
        _AlarmGauge.fTankGID = _Tank.fGID
        _AlarmGauge.fGaugeName = My.Resources.rAlarmGauge
        _AlarmGauge.fGID = Guid.NewGuid
        _AlarmGauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.alarm

        ' Starts on the main gauge so the Equals checks in the click handlers have an object to
        ' compare.
        _currentGauge = _MainGauge
    End Sub

    Private Sub xNumericUpDownAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xNumericUpDownAddress.ValueChanged
        If _loaded Then
            ' Every edit goes straight into the in-memory gauge; nothing reaches the database
            ' before OK.
            saveGauge()
            checkControl()
        End If
    End Sub

    Private Sub xGaugeClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xGaugeClass.SelectedIndexChanged
        If _loaded Then
            saveGauge()
            checkControl()
        End If
    End Sub

    Private Sub xComboBoxState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComboBoxState.SelectedIndexChanged
        If _loaded Then
            saveGauge()
            checkControl()
        End If
    End Sub

    Private Sub xTextBoxRemark_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTextBoxRemark.TextChanged
        If _loaded Then
            saveGauge()
            checkControl()
        End If
    End Sub

    Private Sub xOK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK_Button.Click
        If _loaded Then
            Try
                Using da As New TM_Gauge_ConfigDA(False)
                    ' List order is main, second, then LTD or third, then alarm only with LTD. The
                    ' same objects are changed after being added, so the default commands below
                    ' are part of what is inserted.
                    Dim vAddlist As New List(Of TM_Gauge_Config)
                    vAddlist.Add(_MainGauge)
                    ' Enraf and enrafLeidaGauge main and second gauges get the full default Enraf
                    ' command set. The third and alarm gauges get the level-only set, and the LTD
                    ' gauge gets none.
                    If _MainGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.Enraf OrElse _MainGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge Then
                        _MainGauge.mInnerExtend.createDefaultEnrafCommand()
                    End If

                    vAddlist.Add(_SecondGauge)
                    If _SecondGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.Enraf OrElse _SecondGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge Then
                        _SecondGauge.mInnerExtend.createDefaultEnrafCommand()
                    End If
                    If MyHub.mBase.mHaveLTD Then
                        vAddlist.Add(_LTDGauge)
                    Else
                        vAddlist.Add(_ThirdGauge)
                        If _ThirdGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.Enraf OrElse _ThirdGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge Then
                            _ThirdGauge.mInnerExtend.createDefaultEnrafCommandOnlyLevel()
                        End If
                        If _ThirdGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge Then
                            ' A third gauge of type enrafLeidaGauge is stored with no density
                            ' measurement.
                            _ThirdGauge.fDensityMeasureType = EnumTankMonitor.EMDensityMeasureType.None
                        End If
                    End If
                    ' Without LTD there is no alarm gauge: its button is hidden and the tank views show none.
                    If MyHub.mBase.mHaveLTD Then vAddlist.Add(_AlarmGauge)
                    If _AlarmGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.Enraf OrElse _AlarmGauge.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge Then
                        _AlarmGauge.mInnerExtend.createDefaultEnrafCommandOnlyLevel()
                    End If
                    ' All gauges in the list are written in one call; any exception skips the logs
                    ' and the OK result.
                    da.insertAllAndCallLink(vAddlist, Nothing)

                    ' One user log entry per inserted gauge, formatted with the tank name, gauge
                    ' name and meter address.
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.add, MyHub.mModuleMain.getExtendKey, String.Format(My.Resources.rAddGaugeFmt3, _Tank.fTankName, _MainGauge.fGaugeName, _MainGauge.fMeterAddress), _MainGauge)
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.add, MyHub.mModuleMain.getExtendKey, String.Format(My.Resources.rAddGaugeFmt3, _Tank.fTankName, _SecondGauge.fGaugeName, _SecondGauge.fMeterAddress), _SecondGauge)
                    If MyHub.mBase.mHaveLTD Then MyHub.mBase.mAppLog.addUserLog(EMLogType.add, MyHub.mModuleMain.getExtendKey, String.Format(My.Resources.rAddGaugeFmt3, _Tank.fTankName, _AlarmGauge.fGaugeName, _AlarmGauge.fMeterAddress), _AlarmGauge)
                    If MyHub.mBase.mHaveLTD Then
                        MyHub.mBase.mAppLog.addUserLog(EMLogType.add, MyHub.mModuleMain.getExtendKey, String.Format(My.Resources.rAddGaugeFmt3, _Tank.fTankName, _LTDGauge.fGaugeName, _LTDGauge.fMeterAddress), _LTDGauge)
                    Else
                        MyHub.mBase.mAppLog.addUserLog(EMLogType.add, MyHub.mModuleMain.getExtendKey, String.Format(My.Resources.rAddGaugeFmt3, _Tank.fTankName, _ThirdGauge.fGaugeName, _ThirdGauge.fMeterAddress), _ThirdGauge)
                    End If

                End Using
                ' Reached only when the insert and logs succeed. On an exception the dialog stays
                ' open so the user can correct the values and retry.
                DialogResult = Windows.Forms.DialogResult.OK
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex, My.Resources.rErrAddGauge)
                MsgBox(String.Format("{0}:", My.Resources.rErrAddGauge) + ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End Try
        End If
    End Sub

    Private Sub xCancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel_Button.Click
        ' Nothing has been written before OK, so cancelling discards every gauge built in memory.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class

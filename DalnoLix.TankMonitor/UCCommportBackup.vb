' Lets a communication config row be marked as an assistant port that backs up a main port, and
' records which main port it backs up. The host sets mComRow and then mComList. Setting the list
' binds the combo to candidate main ports. run loads the row into the check box and combo, and
' only then sets mLoaded, which the change handlers check before raising eChanged. saveData writes
' the check box state and the chosen main port's GID back into the row once checkReady passes.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.OpcClient
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

Public Partial Class UCCommportBackup


    Private _comList As List(Of DalnoLix.Entity.Config_Communication)
    <ComponentModel.Browsable(False)> _
    Public Property mComList() As List(Of DalnoLix.Entity.Config_Communication)
        Get
            Return _comList
        End Get
        Set(value As List(Of DalnoLix.Entity.Config_Communication))
            ' Only a non-null list triggers a rebind. Because bindSelect filters by _comRow, the
            ' candidates are only filtered if mComRow was set before this list.
            _comList = value
            If _comList IsNot Nothing Then
                bindSelect()
            End If
        End Set
    End Property

    Private Sub bindSelect()
        If DesignMode Then Exit Sub
        ' The old source is cleared, and pending messages are processed, before the display and
        ' value members are changed for the new binding.
        If Me.xComboBoxMainCom.DataSource IsNot Nothing Then
            Me.xComboBoxMainCom.DataSource = Nothing
            Application.DoEvents()
        End If
        If _comList IsNot Nothing Then
            Me.xComboBoxMainCom.DisplayMember = "fName"
            Me.xComboBoxMainCom.ValueMember = "mGID"
            ' The candidates are the other, non-assistant ports that share this row's protocol,
            ' media type and slave mode. For example, with self A, same-typed main B and assistant
            ' C in the list, only B is offered.
            If _comRow IsNot Nothing Then
                Me.xComboBoxMainCom.DataSource = _comList.Where(Function(p1) p1.mGID <> _comRow.mGID _
                                                       AndAlso Not p1.fIsAssistant _
                                                       AndAlso p1.fProtocolType = _comRow.fProtocolType _
                                                       AndAlso p1.fMediaType = _comRow.fMediaType _
                                                       AndAlso p1.mSlaveMode = _comRow.mSlaveMode).ToList
            Else
                ' With no current row there is nothing to filter by, so every port is offered.
                Me.xComboBoxMainCom.DataSource = _comList
            End If

        Else
            Me.xComboBoxMainCom.DataSource = Nothing
        End If
    End Sub

    Private _comRow As DalnoLix.Entity.Config_Communication
    <ComponentModel.Browsable(False)> _
    Public Property mComRow() As DalnoLix.Entity.Config_Communication
        Get
            Return _comRow
        End Get
        Set(value As DalnoLix.Entity.Config_Communication)
            _comRow = value
        End Set
    End Property

#Region " IPart "
    Public Event eChanged(ByVal sender As Object, ByVal e As EventArgs)


    ''' <summary>
    ''' The label and combo follow the check box. The permission calls then run last, so they can
    ''' disable the group or untick the box on lower editions even when it is ticked.
    ''' </summary>
    Public Sub checkControl(ByVal sender As System.Object, pIsChange As Boolean)


        Me.xLabelComMain.Enabled = xCheckBoxAssistant.Checked
        Me.xComboBoxMainCom.Enabled = xCheckBoxAssistant.Checked


        '设置权限
        mBase.mSNControler.disableIfLessThenProfessional(Me.GroupBox3, False)
        mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(xCheckBoxAssistant, "")
    End Sub

    ''' <summary>
    ''' Fails only when assistant mode is on and no main port is chosen.
    ''' </summary>
    Public Function checkReady(ByVal sender As Object, ByVal pSubmit As Boolean) As Lorvinix.ShareModule.YesNoResult

        If xCheckBoxAssistant.Checked AndAlso xComboBoxMainCom.SelectedIndex < 0 Then
            Return YesNoResult.createNoResult("请选择要辅助的主串口，当主串口无法通讯时，辅助串口会自动启动")
        Else
            Return YesNoResult.mYesResult
        End If
    End Function

    Public Sub raiseChangedEvent(ByVal sender As Object, ByVal e As EventArgs)


        If eChangedEvent IsNot Nothing Then
            RaiseEvent eChanged(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Changes only the in-memory _comRow, which must be non-null. Unticked, or with nothing
    ''' selected, the assist GID is reset to Guid.Empty.
    ''' </summary>
    Public Function saveData(ByVal pSaveToStorage As Boolean) As SuccessFailResult
        If checkReady(Me, False).isTrue = False Then _
            Return checkReady(Me, False).toSuccessFailResult
        With _comRow
            .fIsAssistant = Me.xCheckBoxAssistant.Checked
            If Me.xCheckBoxAssistant.Checked AndAlso Me.xComboBoxMainCom.SelectedItem IsNot Nothing Then
                If xComboBoxMainCom.SelectedIndex < 0 Then
                    .fAssistGID = Guid.Empty
                End If
                .fAssistGID = CType(Me.xComboBoxMainCom.SelectedItem, DalnoLix.Entity.Config_Communication).mGID
            Else
                .fAssistGID = Guid.Empty
            End If
        End With

        Return SuccessFailResult.mSuccessResult
    End Function

    Public Sub bindEvent()

    End Sub
    Public Sub breakEvent()

    End Sub
    ''' <summary>
    ''' mLoaded is set last so the handlers fired while loadData sets the check box exit without
    ''' raising eChanged.
    ''' </summary>
    Public Function run() As SuccessFailResult
        bindEvent()
        loadData()
        Me.checkControl(Me, False)

        mLoaded = True

        Return SuccessFailResult.mSuccessResult
    End Function
    Public Sub disposeMe()
        breakEvent()
        _comList = Nothing
        mComRow = Nothing
    End Sub

    Private Function loadData() As SuccessFailResult
        ' A missing or detached row leaves the controls untouched and reports that nothing was
        ' done.
        If _comRow Is Nothing Then Return SuccessFailResult.mDoNothingResult
        If _comRow.mRowState = Data.DataRowState.Detached Then Return SuccessFailResult.mDoNothingResult

        With _comRow
            Me.xCheckBoxAssistant.Checked = .fIsAssistant
            loadCurrentAssist()
        End With

        checkControl(Me, False)
        _loaded = True
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Selects the combo item whose mGID equals the stored assist GID. If no item matches, the
    ''' current selection is kept. Every combo item must be a Config_Communication.
    ''' </summary>
    Private Sub loadCurrentAssist()

        If Me.xCheckBoxAssistant.Checked Then
            For Each wItem As DalnoLix.Entity.Config_Communication In Me.xComboBoxMainCom.Items
                If wItem.mGID = _comRow.fAssistGID Then
                    Me.xComboBoxMainCom.SelectedItem = wItem
                    Exit For
                End If
            Next
        End If
    End Sub

    Private _loaded As Boolean
    <System.ComponentModel.Browsable(False)> _
    Public Property mLoaded() As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property mHalt As Boolean

#End Region

    Private Sub UCCommportBackup_Load(sender As Object, e As EventArgs) Handles Me.Load
        If DesignMode Then Return

    End Sub

    Private Sub xCheckBoxAssistant_CheckedChanged(sender As Object, e As EventArgs) Handles xCheckBoxAssistant.CheckedChanged
        If DesignMode Then Exit Sub
        ' Ignores changes made during loading.
        If mLoaded = False Then Exit Sub


        If Me.xCheckBoxAssistant.Checked Then
            ' A port with configured gauges cannot become an assistant. Unticking the box here
            ' re-enters this handler, which disables the combo and raises eChanged before this
            ' call exits.
            Using wDa As New TM_Gauge_ConfigDA
                Dim wCount As Integer = wDa.getGaugeCountByCommGID(Me.mComRow.mGID)
                If wCount > 0 Then
                    MsgBox("当前通讯模块还有" & wCount & "条配置的仪表数据,请清空仪表数据以后,才能切换为辅助通讯", vbOKOnly, Application.ProductName)
                    Me.xCheckBoxAssistant.Checked = False
                    Exit Sub
                End If
            End Using

            ' The list is rebound so it is filtered against the current row, and then the stored
            ' selection is restored.
            bindSelect()
            loadCurrentAssist()
            Me.xComboBoxMainCom.Enabled = True
        Else
            Me.xComboBoxMainCom.Enabled = False
        End If

        checkControl(Me, True)

        raiseChangedEvent(sender, e)
    End Sub

    Private Sub xComboBoxMainCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xComboBoxMainCom.SelectedIndexChanged
        If DesignMode Then Exit Sub
        If mLoaded = False Then Exit Sub

        ' A new main port choice rechecks the controls and notifies the host.
        checkControl(Me, True)

        raiseChangedEvent(sender, e)
    End Sub

    Private Sub UCCommportBackup_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Releases the list and row references when the control is disposed.
        disposeMe()
    End Sub
End Class

' Edits one scheduled timer entry in a dialog, either creating a new entry or changing or copying
' an existing row of the shared timer table held by mTimer. Callers set mTimer and optionally call
' copyGID, setTimerType, setObjGID and setCaption before the form loads, because the Load handler
' reads those values to fill the controls. Reading runs under the timer's read lock and saving
' under its write lock. The saved row is then handed back through mTimer.addTimer. The timer type
' decides which editing controls are shown and how a default caption is built.
Imports DalnoLix.Entity.EnumTankMonitor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201

''' <summary>
''' 编辑定时设置,注意保存时间数据时转换成文本格式,便于保存与显示
''' </summary>
''' <remarks></remarks>
Public Class FrmTimerModify

    ''' <summary>
    ''' Set only at the end of Load, so the change handlers do nothing while showData fills the
    ''' controls programmatically.
    ''' </summary>
    Dim _Load As Boolean = False

    ''' <summary>
    ''' Shared timer store holding the dataset and its reader/writer lock; it must be assigned
    ''' before the form loads, since showData and the OK handler both dereference it.
    ''' </summary>
    Public mTimer As TankTimer
    ''' <summary>
    ''' Empty means a new entry; otherwise it is the fGID of the row to edit, or the row to copy
    ''' from when copyGID was used.
    ''' </summary>
    Public mTimerGID As Guid = Guid.Empty


    ''' <summary>
    ''' When true, Load shows the source row's values and then clears mTimerGID, so OK inserts a new
    ''' row with a fresh GUID instead of overwriting the source.
    ''' </summary>
    Dim _isCopy As Boolean = False

    ''' <summary>
    ''' 说明原定时设置和定时任务,是复制的
    ''' </summary>
    ''' <param name="pGID"></param>
    ''' <remarks></remarks>
    Public Sub copyGID(ByVal pGID As Guid)
        Me.mTimerGID = pGID
        _isCopy = True
    End Sub


    ''' <summary>
    ''' 装入下拉清单
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmTimerModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vLoad As New TMLoadProxy
        vLoad.loadTimerType(xCmbTimerType)
        vLoad.loadBaseStateList(xStatus)

        showData()

        '如果是复制,则将原来的值清空.
        If _isCopy Then
            Me.mTimerGID = Guid.Empty
        End If

        checkControl(sender, e)
        _Load = True

    End Sub

    ''' <summary>
    ''' 设定定时任务
    ''' </summary>
    ''' <param name="pType"></param>
    ''' <remarks></remarks>
    Dim _TimerType As EnumTankTimerType = EnumTankTimerType.Truing
    ''' <summary>
    ''' Fixes the type for a new entry and locks the type combo; a real-time report check always
    ''' targets the module-level mRealReportExportTimerGID rather than a gauge.
    ''' </summary>
    Public Sub setTimerType(ByVal pType As EnumTankTimerType)
        _TimerType = pType

        If _TimerType = EnumTankTimerType.CheckRealTimeReport Then
            _ObjGID = mRealReportExportTimerGID
        End If

        xCmbTimerType.Enabled = False
    End Sub

    ''' <summary>
    ''' Gauge GID to preselect for a new entry; it is looked up in the tank farm's gauge dictionary
    ''' in showData.
    ''' </summary>
    Dim _ObjGID As Guid = Guid.Empty

    ''' <summary>
    ''' 设定定时的对像
    ''' </summary>
    ''' <param name="pGID"></param>
    ''' <remarks></remarks>
    Public Sub setObjGID(ByVal pGID As Guid)
        ' Disables the gauge picker so the preset gauge cannot be changed.
        _ObjGID = pGID
        xGaugeSelect.Enabled = False
    End Sub

    ''' <summary>
    ''' 设定说明
    ''' </summary>
    ''' <remarks></remarks>
    Dim _Caption As String
    ''' <summary>
    ''' The caption is stored as well as shown, because showData rewrites xCaptain from _Caption for
    ''' new entries during Load.
    ''' </summary>
    Public Sub setCaption(ByVal pCaption As String)
        _Caption = pCaption
        xCaptain.Text = _Caption
    End Sub

    Dim _TankGID As Guid = Guid.Empty

    ''' <summary>
    ''' 显示哪些控件通过控制定时类型
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showControlByTimerType()
        ' Moves the export-config button into xGroup1 at a fixed position, where it appears only
        ' for the report type.
        xConfigExport.Parent = xGroup1
        xConfigExport.Location = New Point(6, 20)

        ' Everything is hidden first, then shown per type: CheckRealTimeReport shows only the
        ' export button, HandCommand shows the gauge picker plus the command input, and any other
        ' type shows only the gauge picker.
        xConfigExport.Visible = False
        xGaugeSelect.Visible = False
        xHandCommand.Visible = False

        If _TimerType = EnumTankTimerType.CheckRealTimeReport Then
            xConfigExport.Visible = True
        ElseIf _TimerType = EnumTankTimerType.HandCommand Then
            xGaugeSelect.Visible = True
            xHandCommand.Visible = True

        Else
            xGaugeSelect.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' 显示数据,如果是新的,则不行显示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showData()
        Dim vGaugeInfo As GaugeBase = Nothing
        Dim vTankInfo As TankBase = Nothing

        '说明是新的时间点.
        If mTimerGID = Guid.Empty Then
            '默认定时任务的类型
            xCmbTimerType.SelectedValue = _TimerType
            '默认定时的状态
            xStatus.SelectedIndex = 0
            '根据定时类型显示定时配置选项
            showControlByTimerType()

            ' Preselects the tank and gauge only when the GID is in the gauge dictionary; an
            ' unknown GID leaves the picker empty.
            If _ObjGID <> Guid.Empty Then
                Dim vDictInfo = MyHub.mModuleMain.mTankFarm.getGaugeDict
                If vDictInfo.ContainsKey(_ObjGID) Then
                    vGaugeInfo = vDictInfo(_ObjGID)
                    vTankInfo = vGaugeInfo.mContextTank
                    If vTankInfo IsNot Nothing Then
                        xGaugeSelect.mTankName = vTankInfo.mTankName
                    End If
                    If vGaugeInfo IsNot Nothing Then
                        xGaugeSelect.mGaugeAddress = vGaugeInfo.mAddress
                    End If
                End If
            End If

            xCaptain.Text = _Caption

            Return
        End If

        Try
            ' If the read lock is not obtained within 5000 ms, nothing is loaded and no message is
            ' shown, leaving the controls at their defaults.
            If mTimer.mRWLockTimer.TryEnterReadLock(5000) Then
                Try
                    Dim vRow = mTimer.mDSTankTimer.Config_Timer.FindByfGID(mTimerGID)
                    If vRow IsNot Nothing Then
                        xCaptain.Text = vRow.fCaption
                        xTimerConfig.mTimerInfo = vRow.fTimer
                        ' A negative stored status is treated as unset, and the combo keeps its
                        ' current selection.
                        If vRow.fStatus >= 0 Then
                            xStatus.SelectedValue = CType(vRow.fStatus, DalnoLix.Contracts.Base.StatusEnum)
                        End If

                        ' The stored type replaces any preset type, and the control layout is
                        ' rebuilt from it before the combo is set.
                        _TimerType = vRow.fTimerType
                        showControlByTimerType()
                        xCmbTimerType.SelectedValue = _TimerType

                        xHandCommand.mInputCommand = vRow.fCustomData

                        xTxtRemark.Text = vRow.fRemark
                        If vRow.fObjGID <> Guid.Empty Then
                            Dim vDictInfo = MyHub.mModuleMain.mTankFarm.getGaugeDict
                            If vDictInfo.ContainsKey(vRow.fObjGID) Then
                                vGaugeInfo = vDictInfo(vRow.fObjGID)
                                vTankInfo = vGaugeInfo.mContextTank
                            End If
                            If vTankInfo IsNot Nothing Then
                                xGaugeSelect.mTankName = vTankInfo.mTankName
                            End If
                            If vGaugeInfo IsNot Nothing Then
                                xGaugeSelect.mGaugeAddress = vGaugeInfo.mAddress
                            End If
                        End If
                    End If
                Finally
                    mTimer.mRWLockTimer.ExitReadLock()
                End Try

            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmTimerModify.showData", ex)
            MsgBox("导入定时设置时出错" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try


    End Sub

    ''' <summary>
    ''' 检查是否可以确定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub checkControl(ByVal sender As Object, ByVal e As EventArgs) Handles xStatus.SelectedIndexChanged, _
                xTxtRemark.TextChanged, xCaptain.TextChanged, xHandCommand.changed, xTimerConfig.changed
        ' OK stays enabled only when the form has loaded, the timer config control reports ready,
        ' a type is selected and the caption is not blank after trimming; every watched change
        ' re-runs this check.
        xBtnOK.Enabled = False
        If _Load AndAlso xTimerConfig.checkReady(False) Then
            If xCmbTimerType.SelectedIndex >= 0 Then
                If xCaptain.Text.Trim.Length > 0 Then
                    xBtnOK.Enabled = True
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' 保存数据到数据表中.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xBtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnOK.Click
        ' Validation runs in order (type, gauge if its picker is visible, command if its input is
        ' visible, caption), and stops at the first failure with a message.
        If xCmbTimerType.SelectedItem Is Nothing Then
            MsgBox("请选择定时类型", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If

        If xGaugeSelect.Visible Then
            If xGaugeSelect.xGaugeList.SelectedIndex < 0 Then
                MsgBox("请选择要操作的对像", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Return
            End If
        End If

        If xHandCommand.Visible Then
            If String.IsNullOrEmpty(xHandCommand.mInputCommand) Then
                MsgBox("请输入要执行的手工命令.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Return
            End If
        End If


        If xCaptain.Text.Trim.Length = 0 Then
            MsgBox("请输入定时设置的说明.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If

        Try
            '保存定时设置
            xTimerConfig.saveData(False)

            mTimer.mRWLockTimer.EnterWriteLock()
            Dim vRow = mTimer.mDSTankTimer.Config_Timer.FindByfGID(mTimerGID)
            ' No existing row (new or copied entry) gets a new GUID, creator and creation time; an
            ' existing row keeps these values.
            If vRow Is Nothing Then
                vRow = mTimer.mDSTankTimer.Config_Timer.NewConfig_TimerRow
                vRow.fGID = Guid.NewGuid
                vRow.fCreator = MyHub.mBase.mUserName
                vRow.fCreateTime = Date.Now
            End If

            With vRow
                .fCaption = xCaptain.Text
                .fModule = MyHub.mModuleMain.getExtendKey
                ' Report-check timers have no target gauge, so an empty GID is stored even if a
                ' gauge was once picked.
                If _TimerType = EnumTankTimerType.CheckRealTimeReport Then
                    .fObjGID = Guid.Empty
                Else
                    .fObjGID = xGaugeSelect.mGaugeGID
                End If
                ' fOne is always false with fOneTime at Date.MaxValue, and fLastTime is reset to
                ' the save time on every save.
                .fOne = False
                .fOneTime = Date.MaxValue
                .fRemark = xTxtRemark.Text
                .fStatus = xStatus.SelectedValue
                .fTimer = xTimerConfig.mTimerInfo
                .fTimerType = _TimerType

                .fUpdateTime = Date.Now
                .fUpdator = MyHub.mBase.mUserManager.userName

                .fLastTime = Date.Now
                .fCustomData = xHandCommand.mInputCommand
            End With
            mTimer.mRWLockTimer.ExitWriteLock()

            '加入到缓冲中.
            mTimer.addTimer(vRow)

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Releases the write lock only if the failure came after it was taken, then logs the
            ' error and closes the dialog as Abort.
            If mTimer.mRWLockTimer.IsWriteLockHeld Then
                mTimer.mRWLockTimer.ExitWriteLock()
            End If
            MyHub.mBase.mDebugLog.writerError("FrmTimerModify.xBtnOK_Click", ex)
            MsgBox("无法保存数据" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End Try

    End Sub

   
    ''' <summary>
    ''' Ignored during Load; afterwards a type change re-lays out the controls, rebuilds the default
    ''' caption and re-checks OK.
    ''' </summary>
    Private Sub xCmbTimerType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmbTimerType.SelectedIndexChanged
        If _Load Then
            Dim vTimerType As EnumTankTimerType
            vTimerType = xCmbTimerType.SelectedValue
            _TimerType = vTimerType
            showControlByTimerType()

            autoCreateCaption()

            checkControl(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' 自动创建定时说明
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub autoCreateCaption()
        ' Skipped once the user has typed in the caption box (Tag set on KeyUp), so a manual
        ' caption is never overwritten. Example: tank "T1", gauge config text "G", type text "Y"
        ' gives "T1-G定时Y"; with no gauge config it gives "T1-定时Y".
        If String.IsNullOrEmpty(xCaptain.Tag) Then
            If xCmbTimerType.SelectedItem IsNot Nothing Then
                If _TimerType = EnumTankTimerType.CheckRealTimeReport Then
                    xCaptain.Text = "定时" & DirectCast(xCmbTimerType.SelectedItem, Lorvinix.ShareModule.ValueObject).text
                Else
                    If xGaugeSelect.mGaugConfig IsNot Nothing Then
                        xCaptain.Text = xGaugeSelect.mTankName & "-" & xGaugeSelect.mGaugConfig.ToString & "定时" & DirectCast(xCmbTimerType.SelectedItem, Lorvinix.ShareModule.ValueObject).text
                    Else
                        xCaptain.Text = xGaugeSelect.mTankName & "-定时" & DirectCast(xCmbTimerType.SelectedItem, Lorvinix.ShareModule.ValueObject).text
                    End If


                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' 说明有手工输入.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xCaptain_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xCaptain.KeyUp
        xCaptain.Tag = "User Input"
    End Sub

    ''' <summary>
    ''' Picking another gauge rebuilds the default caption and re-checks whether OK can be enabled.
    ''' </summary>
    Private Sub xGaugeSelect_changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xGaugeSelect.changed
        autoCreateCaption()
        checkControl(sender, e)
    End Sub

    Private Sub xConfigExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xConfigExport.Click
        ' Opens the options form modally in export-configuration mode and disposes it after it
        ' closes.
        Dim vForm = New FrmOptions
        vForm.mConfigForExport = True
        vForm.ShowDialog()
        vForm.Close()
        vForm.Dispose()
    End Sub
End Class

' Edits one gauge's measurement settings in a dialog. On Load, run copies mGaugeConfig into check
' boxes and two child command-config parts, and saveData writes them back into mGaugeConfig. Every
' check change goes through checkControl to checkReady. checkReady sets which dependent controls
' are usable and, for a submitted check, enables OK and Apply only when both child parts report
' handleOK. mLoaded holds checking back until loading ends, and _DialogResult records whether a
' save succeeded.
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor


Public Class DlgGaugeParameter
    Inherits MaxFormBase


    ''' <summary>
    ''' Must be set before the dialog loads; when Nothing, run logs an ArgumentNullException and
    ''' mLoaded stays False.
    ''' </summary>
    Public mGaugeConfig As TM_Gauge_Config

    ''' <summary>
    ''' Becomes OK only at the end of a saveData that did not throw. Cancel closes with whatever
    ''' this holds, so after a successful Apply the dialog reports OK even when closed with Cancel.
    ''' </summary>
    Dim _DialogResult As DialogResult = Windows.Forms.DialogResult.Cancel
    ''' <summary>
    ''' Set True after every save whose edit block finishes without an exception, including a save
    ''' made by Apply.
    ''' </summary>
    Public mChanged As Boolean = False

#Region "CloseDlg"
    ''' <summary>
    ''' Apply saves with pSaveToStorage False, which only the child parts receive; the parent's own
    ''' fields are written into mGaugeConfig either way, and the dialog stays open.
    ''' </summary>
    Private Sub xButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonApply.Click
        Try
            saveData(False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgGaugeParameter.SaveData", ex)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = _DialogResult
    End Sub
#End Region


#Region "初始化,数据加载,设备选择"

    Private Sub DlgGaugeParameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        run()

    End Sub

    ''' <summary>
    ''' A Nothing e marks an internal recheck, such as the one saveData makes, and gives a
    ''' non-submit check that only updates dependent controls; a real event gives a submit check
    ''' that may enable OK and Apply.
    ''' </summary>
    Private Sub checkControl(ByVal sender As Object, ByVal e As EventArgs) Handles xMultiTem.CheckedChanged, _
    xSingleTem.CheckedChanged, _
    xNoTem.CheckedChanged, _
    xAutoPressureToDensity.CheckedChanged, _
    xP1.CheckedChanged, _
    xP3.CheckedChanged, _
    xP2.CheckedChanged, _
    xP2AsAirPressure.CheckedChanged

        If e Is Nothing Then
            checkReady(sender, False)
        Else
            checkReady(sender, True)
        End If

    End Sub

    Private Sub xButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonOk.Click
        ' Kept so that a failed save does not wipe an OK left by an earlier Apply.
        Dim pPrevResult As DialogResult = _DialogResult
        ' Reset so that only this save, not an earlier Apply, can make the check below close the
        ' dialog.
        _DialogResult = Windows.Forms.DialogResult.Cancel
        Try
            saveData(True)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgGaugeParameter.SaveData", ex)
        End Try

        ' saveData catches and reports its own errors, so the dialog closes only when this save succeeded.
        If _DialogResult = Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            _DialogResult = pPrevResult
        End If
    End Sub

    Private Sub xCommand1_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' DirectCast throws InvalidCastException when sender is not a TextBox.
        Dim xcommand As TextBox = DirectCast(sender, TextBox)
        xcommand.Text = xcommand.Text.ToUpper()
    End Sub
#End Region


#Region "有用的函数"

#Region "1,伺服密度计"

    Private Sub xConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xConfig.Click
        '打开参数设置窗体
        Dim MyHIMSCalculatorConfig As DlgMyHIMSCalculatorConfig
        MyHIMSCalculatorConfig = New DlgMyHIMSCalculatorConfig
        ' The calculator dialog is given this dialog's mGaugeConfig; on OK the controls are
        ' rechecked as a submit, because a click always supplies a non-null e.
        MyHIMSCalculatorConfig.mGaugeConfig = mGaugeConfig
        If MyHIMSCalculatorConfig.ShowDialog() = Windows.Forms.DialogResult.OK Then
            checkControl(sender, e)
        End If
        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        MyHIMSCalculatorConfig.Dispose()

    End Sub

    Private Sub xMixDensityConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

#Region "3,密度测量"


    Private Sub xCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDensityServo.CheckedChanged, xDensityWater.CheckStateChanged, xHIMSDensityOn.CheckedChanged

        ' Skips the Checked assignments made by loadData, which fire before mLoaded is set.
        If Me.mLoaded Then
            checkControl(sender, e)
        End If

    End Sub

    Private Sub x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' A KeyEventArgs is never Nothing, so this always runs a submit check.
        checkControl(sender, e)
    End Sub


#End Region

#End Region

#Region "IFormPartContainer3 部分 "
    ''' <summary>
    ''' Routes each child part's eChanged to childrenChanged so that a change inside a child re-runs
    ''' the full check; run calls this before loading.
    ''' </summary>
    Sub bindEvent()
        If xEnrafCommandConfig IsNot Nothing Then
            AddHandler xEnrafCommandConfig.eChanged, AddressOf childrenChanged

        End If

        If xEnrafHourCommandConfig IsNot Nothing Then
            AddHandler xEnrafHourCommandConfig.eChanged, AddressOf childrenChanged
        End If

    End Sub

    ''' <summary>
    ''' Detaches both handlers and drops the child references, after which saveData skips the
    ''' children.
    ''' </summary>
    Sub breakEvent()

        If xEnrafCommandConfig IsNot Nothing Then
            RemoveHandler xEnrafCommandConfig.eChanged, AddressOf childrenChanged
            xEnrafCommandConfig = Nothing
        End If

        If xEnrafHourCommandConfig IsNot Nothing Then
            RemoveHandler xEnrafHourCommandConfig.eChanged, AddressOf childrenChanged
            xEnrafHourCommandConfig = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Dependent controls are always updated first. A non-submit check then stops with both buttons
    ''' disabled, and only a submit check asks xEnrafCommandConfig and then xEnrafHourCommandConfig.
    ''' </summary>
    Public Function checkReady(ByVal sender As Object, ByVal pSubmit As Boolean) As HandleResult(Of String)
        If Not mLoaded Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail)
        End If

        ' Disabled up front so that every early return leaves them off; only reaching the end
        ' turns them back on.
        xButtonApply.Enabled = False
        xButtonOk.Enabled = False

        ' xConfig is usable only while P1 and xAutoPressureToDensity are both checked. For
        ' example, P1 off with auto on gives auto unchecked and disabled, and xConfig disabled.
        If xP1.Checked Then
            xAutoPressureToDensity.Enabled = True
            If xAutoPressureToDensity.Checked Then
                xConfig.Enabled = True
            Else
                xConfig.Enabled = False
            End If
        Else
            xConfig.Enabled = False
            xAutoPressureToDensity.Enabled = False
            xAutoPressureToDensity.Checked = False

        End If

        ' xP2AsAirPressure depends on P2 in the same way and is cleared when P2 is off.
        If xP2.Checked Then
            xP2AsAirPressure.Enabled = True
        Else
            xP2AsAirPressure.Enabled = False
            xP2AsAirPressure.Checked = False

        End If

        '定制检查
        If Not pSubmit Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail)
        End If

        Dim pHandleResult = xEnrafCommandConfig.checkReady(sender, pSubmit)
        ' handleOK from a child means its part passed and checking continues. Any other
        ' result is returned as is, which stops here and leaves both buttons disabled.
        If pHandleResult.mResult <> EMHandleResult.handleOK Then
            Return pHandleResult.getSelf()
        End If
        pHandleResult = Nothing

        pHandleResult = xEnrafHourCommandConfig.checkReady(sender, pSubmit)

        If pHandleResult.mResult <> EMHandleResult.handleOK Then
            Return pHandleResult.getSelf()
        End If
        pHandleResult = Nothing


        xButtonOk.Enabled = True
        xButtonApply.Enabled = True

        Return HandleResult(Of String).mOKResult
    End Function

    Sub disposeMe()
        breakEvent()
    End Sub


#End Region

#Region "LoadData"
    ''' <summary>
    ''' Fills the controls from mGaugeConfig, then hands mGaugeConfig to both child parts and starts
    ''' them.
    ''' </summary>
    Sub loadData()
        With mGaugeConfig

            ' A missing communication config shows an empty port name.
            If .mCommunicationConfig Is Nothing Then
                xComm.Text = ""
            Else
                xComm.Text = .mCommunicationConfig.fName
            End If
            xAddress.Text = .fMeterAddress
            '1,装载密度计测量方式

            If .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.伺服液位计 Then
                ' Only servo gauges show the servo tab and load its two boxes; for other gauges
                ' the tab is taken out of TabControl1 and its boxes are not loaded.
                xDensityServo.Checked = (.fDensityMeasureType And EMDensityMeasureType.伺服式密度) > 0
                ' An unset water-measure value loads as True.
                xDensityWater.Checked = .mInnerExtend.seroHaveWaterMeasure.GetValueOrDefault(True)
                TabPageServo.Parent = TabControl1
            Else
                TabPageServo.Parent = Nothing
            End If

            ' Each box tests one bit, so other bits in the stored masks do not affect it.
            xHIMSDensityOn.Checked = (.fDensityMeasureType And EMDensityMeasureType.HIMS密度计) > 0
            xP1.Checked = (.fPressMeasureType And EnumPressMeasureType.罐底压力) > 0
            xP2.Checked = (.fPressMeasureType And EnumPressMeasureType.总管压力) > 0
            xP3.Checked = (.fPressMeasureType And EnumPressMeasureType.气相压力) > 0

            If xP1.Checked Then
                xAutoPressureToDensity.Enabled = True

            Else
                xAutoPressureToDensity.Enabled = False
                xAutoPressureToDensity.Checked = False

            End If
            ' Overrides the clearing above even when P1 is off; the checkReady call in run then
            ' clears it again in that case.
            xAutoPressureToDensity.Checked = mGaugeConfig.mAutoPressureToDensity


            ' Both 无 and NoExists show as no temperature, and saving writes 无, so a stored
            ' NoExists becomes 无.
            xNoTem.Checked = .fTemMeasureType = EnumTemMeasureType.无 OrElse .fTemMeasureType = EnumTemMeasureType.NoExists
            xSingleTem.Checked = .fTemMeasureType = EnumTemMeasureType.单点温度
            xMultiTem.Checked = .fTemMeasureType = EnumTemMeasureType.多点温度
            xP2AsAirPressure.Checked = .p2AsAirPressure


        End With

        xEnrafCommandConfig.mGaugeConfig = mGaugeConfig
        xEnrafCommandConfig.run()
        xEnrafHourCommandConfig.mGaugeConfig = mGaugeConfig
        xEnrafHourCommandConfig.run()

    End Sub
#End Region

#Region "3,运event"
    Public Property mLoaded As Boolean

    ''' <summary>
    ''' Any failure here is logged and swallowed, so the dialog still opens; with mLoaded still
    ''' False, every checkReady call returns handleFail.
    ''' </summary>
    Sub run()

        '2,读取数据
        Try

            ' Runs before the null check. With no config the exception is logged, mLoaded stays
            ' False and every checkReady call returns handleFail.
            bindEvent()

            If mGaugeConfig Is Nothing Then
                Throw New ArgumentNullException("未传递仪表的数据行")
            End If

            loadData()
            ' Set only after loadData, so the Checked assignments made while loading return
            ' handleFail from checkReady without changing any controls.
            mLoaded = True

            ' A non-submit check, so it only adjusts dependent controls; OK and Apply stay
            ' disabled until the user changes something or a child raises eChanged.
            checkReady(Me, False)

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "mRWLockBaseGauge")
        End Try
    End Sub


    ''' <summary>
    ''' Writes the controls back with bit operations that touch only this dialog's own flags, then
    ''' saves the children. It logs and shows its own errors, so _DialogResult is not set to OK when
    ''' a save fails.
    ''' </summary>
    Sub saveData(pSaveToStorage As Boolean)
        '2,密度测量新增功能：伺服液位计带密度
        '2.1,修改UI界面，含伺服密度测量功能与否(含测水功能? 默认为真)，含HIMS秘度测量功能与否
        '2.2，数据库密度测量功能定为HIMS密度测量功能，新增含伺服密度测量功能
        Try

            If mGaugeConfig Is Nothing Then
                Throw New ArgumentNullException("未传递仪表的数据行")
            End If

            With mGaugeConfig
                .beginEdit()
                Try
                    '密度计
                    If xHIMSDensityOn.Checked Then
                        ' Setting or clearing one bit keeps the others; for example, with the HIMS
                        ' and servo bits both set, unchecking HIMS leaves only the servo bit.
                        .fDensityMeasureType = .fDensityMeasureType Or EnumTankMonitor.EMDensityMeasureType.HIMS密度计
                    Else
                        .fDensityMeasureType = .fDensityMeasureType And Not EnumTankMonitor.EMDensityMeasureType.HIMS密度计
                    End If

                    If .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.伺服液位计 Then

                        If xDensityServo.Checked Then
                            .fDensityMeasureType = .fDensityMeasureType Or EnumTankMonitor.EMDensityMeasureType.伺服式密度
                        Else
                            .fDensityMeasureType = .fDensityMeasureType And Not EnumTankMonitor.EMDensityMeasureType.伺服式密度
                        End If

                        .mInnerExtend.seroHaveWaterMeasure = xDensityWater.Checked
                    Else
                        ' Non-servo gauges always lose the servo bit, whatever the hidden box
                        ' shows.
                        .fDensityMeasureType = .fDensityMeasureType And Not EnumTankMonitor.EMDensityMeasureType.伺服式密度
                    End If


                    '2，温度
                    If xNoTem.Checked Then
                        ' With none of the three checked, the stored temperature type is left
                        ' unchanged.
                        .fTemMeasureType = EnumTemMeasureType.无
                    ElseIf xSingleTem.Checked Then
                        .fTemMeasureType = EnumTemMeasureType.单点温度
                    ElseIf xMultiTem.Checked Then
                        .fTemMeasureType = EnumTemMeasureType.多点温度
                    End If

                    '3，压力测量
                    If xP1.Checked Then
                        .fPressMeasureType = .fPressMeasureType Or EnumPressMeasureType.罐底压力
                    Else
                        .fPressMeasureType = .fPressMeasureType And Not EnumPressMeasureType.罐底压力
                    End If
                    If xP2.Checked Then
                        .fPressMeasureType = .fPressMeasureType Or EnumPressMeasureType.总管压力
                    Else
                        .fPressMeasureType = .fPressMeasureType And Not EnumPressMeasureType.总管压力
                    End If
                    If xP3.Checked Then
                        .fPressMeasureType = .fPressMeasureType Or EnumPressMeasureType.气相压力
                    Else
                        .fPressMeasureType = .fPressMeasureType And Not EnumPressMeasureType.气相压力
                    End If

                    mGaugeConfig.mAutoPressureToDensity = xAutoPressureToDensity.Checked
                    .p2AsAirPressure = xP2AsAirPressure.Checked

                    ' Only the child parts receive pSaveToStorage; the parent's writes above do
                    ' not depend on it.
                    If xEnrafCommandConfig IsNot Nothing Then
                        xEnrafCommandConfig.saveData(pSaveToStorage)
                    End If

                    If xEnrafHourCommandConfig IsNot Nothing Then
                        xEnrafHourCommandConfig.saveData(pSaveToStorage)
                    End If


                Finally
                    ' Runs even when a child save throws, so every beginEdit is paired with this
                    ' call; the exception then skips mChanged and the OK result.
                    .autoChangeRowStateInEdit()
                End Try

                mChanged = True
            End With

            '重新检查,以对状态进行设置

            checkControl(Me, Nothing)
            ' Reached only when nothing above threw. The recheck before it runs as non-submit, so
            ' OK and Apply are disabled after every successful save.
            _DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "DlgGaugeParametger.SaveData()")
            MsgBox("保存时出现错误" & ex.Message, , MyHub.mModuleMain.getExtendName)
        End Try
    End Sub

#End Region


#Region "MXEnrafCommandSetting"
    ''' <summary>
    ''' Runs a submit check on each child change, which queries both children again.
    ''' </summary>
    Sub childrenChanged(sender As Object, e As EventArgs)
        checkReady(sender, True)
    End Sub
#End Region


End Class

' Edits a tank's calculation settings: its product, which sources supply observed density, mix
' density, and a product-class sub-panel (chemical, LPG, oil or pitch) that holds the
' class-specific values. Setting mTankGID calls setObject, which resolves the tank and its config
' and passes the same GID to all four sub-panels. run binds the product tree, loads the config
' into the controls and refreshes visibility. saveData writes the product and density-source bits
' back into the config and hands the rest to the sub-panel shown for the product's class. mLoaded
' gates the changed event, so filling controls during load does not report edits.
Imports DevComponents.AdvTree
Imports Lorvinix.DBProxy
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports DalnoLix.ShareModuleV201

''' <summary>
''' 计算相关配置(分品类配置)
''' </summary>
''' <remarks></remarks>
Public Class UCProductCalcOptions
    Implements DalnoLix.ITankFormPart

    Private _TankGID As Guid
    Private WithEvents _Tank As TankBase
    ''' <summary>
    ''' Config object that loadData reads and saveData writes; its mTemp flags are edited here and
    ''' drive checkControl before anything is saved.
    ''' </summary>
    Private _TankConfig As DalnoLix.Entity.Config_Tank
    Public Event changed As EventHandler Implements DalnoLix.ITankFormPart.changed
    ''' <summary>
    ''' False while controls are being filled; handlers raise changed only when it is True.
    ''' </summary>
    Private _Loaded As Boolean = False


    Public Property mTankGID As Guid Implements DalnoLix.ITankFormPart.mTankGID
        Get
            Return _TankGID
        End Get
        Set(value As Guid)
            ' In the designer the value is ignored, so _TankGID keeps its default Guid.Empty.
            If DesignMode Then

            Else
                Me.setObject(value)

            End If

        End Set
    End Property

    Public Sub setObject(pTankGID As Guid)
        If DesignMode Then

        Else
            If _Tank IsNot Nothing Then breakEvent()
            _TankGID = pTankGID
            ' _TankConfig comes from the resolved tank, so a tank GID that getTank cannot resolve
            ' leaves nothing to take it from.
            _Tank = mModuleMain.mTankFarm.getTank(pTankGID)
            _TankConfig = _Tank.mConfig
            ' All four sub-panels get the same GID, whichever one the product's class later shows.
            xOil.mTankGID = _TankGID
            xLPG.mTankGID = _TankGID
            xChemical.mTankGID = _TankGID
            xPitch.mTankGID = _TankGID
            ' Once the panel has loaded, switching tanks rebuilds it at once; before Load, run is
            ' left to DlgTankConfigDensity_Load.
            If mLoaded Then run()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes visibility and enabled state from the config's temporary flags, the tank's gauges
    ''' and the user's rights; it runs after every edit and at the end of run and saveData.
    ''' </summary>
    Public Sub checkControl(sender As Object, pIsChange As Boolean)
        '视密度来源
        If (_TankConfig.mTempAutoConversion) Then
            xGroupObsDensitySelect.Visible = True
        Else
            xGroupObsDensitySelect.Visible = False
        End If

        '混合密度
        If (_TankConfig.mTempEnableMixDensity) Then
            ' Reads back the group's Visible, which is False while this panel is not on screen;
            ' with auto conversion off and mix density on, the mix source is still hidden.
            xFromMixDensity.Visible = xGroupObsDensitySelect.Visible AndAlso _TankConfig.mTempEnableMixDensity
        Else
            xFromMixDensity.Visible = False
        End If

        '其他测量密度（Modbus密度, OPC密度）
        If (_Tank.haveDensityMeasureType(EMDensityMeasureType.OtherDensity)) Then
            xFromOtherDensity.Visible = True
        Else
            xFromOtherDensity.Visible = False
        End If

        ' The panel is disabled for a tank calculated by CIU and enabled otherwise.
        If _Tank IsNot Nothing AndAlso _Tank.mContextProtocol IsNot Nothing AndAlso _Tank.mContextProtocol.mCommConfig.mCalcByCIU Then
            xPanelFlow.Enabled = False
        Else
            xPanelFlow.Enabled = True
        End If
        ' The mix configuration button follows the checkbox, not the saved config value.
        xMixConfig.Enabled = xEnableMixDensity.Checked
        '权限
        If mModuleMain.mBase.mUserManager.mRightManager.checkPurview(Convert.ToString(Tag)) Then
            Visible = True
        Else
            Visible = False
        End If
    End Sub

    ''' <summary>
    ''' 检查数据是都都完整
    ''' </summary>
    ''' <param name="pThrowException"></param>
    ''' <returns></returns>
    Public Overloads Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements DalnoLix.ITankFormPart.checkReady
        Try
            ' At most one sub-panel is visible after showControlByClass, so only that one is
            ' checked; with none visible (no product) the result is True.
            If xChemical.Visible Then
                ' Sub-panels are asked to throw on missing data, so the message reaches the Catch
                ' below.
                xChemical.checkReady(True)
            ElseIf xLPG.Visible Then
                xLPG.checkReady(True)
            ElseIf xOil.Visible Then
                xOil.checkReady(True)
            ElseIf xPitch.Visible Then
                xPitch.checkReady(True)
            End If
            Return True
        Catch ex As Exception
            ' pThrowException chooses between passing the sub-panel's error on and just returning
            ' False.
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Public Sub loadData() Implements DalnoLix.ITankFormPart.loadData
        Try
            ' With no config loaded, the user is told and the controls are left as they were.
            If _TankConfig Is Nothing Then
                MsgBox("当前罐的数据已不存在,无法导入参数。", MsgBoxStyle.OkOnly, mModuleMain.mBase.appTitle)
                Return
            End If
            ' Cleared first so that the selections and check states set below do not raise
            ' changed.
            Me.mLoaded = False
            With _TankConfig
                '------------产品名称-------------
                Dim tProduct As DalnoLix.Entity.ProductEntity = mModuleMain.mProductManager.getProductByGID(.fProductGID)
                If tProduct IsNot Nothing Then
                    ' Tree nodes are keyed by the product's GoodsID; a change of selection runs
                    ' xTreeProduct_SelectionChanged, which shows the sub-panel for the product's
                    ' class.
                    Dim tNodeList As Node() = Me.xTreeProduct.Nodes.Find(tProduct.GoodsID, True)
                    If tNodeList IsNot Nothing AndAlso tNodeList.Length > 0 Then
                        Me.xTreeProduct.SelectedNode = tNodeList(0)
                    Else
                        ' A product missing from the tree, or a missing product, hides every
                        ' sub-panel, so none of them loads or saves.
                        hideControl()
                    End If
                Else
                    hideControl()
                End If

                '------------可以输入密度的表-------------
                Using tDal As New TM_Gauge_ConfigDA(False)
                    Dim tList As List(Of TM_Gauge_Config) = tDal.getNormalListByTank(Me._TankGID)

                    '界面上没有手工输入的情况屏蔽视密度Hims密度和伺服密度


                    xFromHims.Visible = tList.Exists(Function(p) (p.fDensityMeasureType And EMDensityMeasureType.HimsGauge) > EMDensityMeasureType.None)   '有Hims仪表的时候 
                    xFromServo.Visible = tList.Exists(Function(p) (p.fDensityMeasureType And EMDensityMeasureType.SVGauge) > EMDensityMeasureType.None)   '有伺服仪表的时候 
                End Using

                ' A source is checked only when its checkbox is visible and its bit is set in
                ' mObsDensityFrom; a hidden source always loads unchecked.
                xFromHims.Checked = xFromHims.Visible AndAlso (.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.Hims) > DalnoLix.Entity.EMDensitySource.None
                xFromServo.Checked = xFromServo.Visible AndAlso (.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.Servo) > DalnoLix.Entity.EMDensitySource.None
                xFromMixDensity.Checked = xFromMixDensity.Visible AndAlso (.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.Mix) > DalnoLix.Entity.EMDensitySource.None
                ' A Modbus or OPC gauge forces the other-density source on and locks the checkbox.
                ' The saved bit still depends on whether checkControl shows the checkbox.
                If _Tank.haveModbusGauge() OrElse _Tank.haveOPCGauge() Then
                    xFromOtherDensity.Checked = True
                    xFromOtherDensity.Enabled = False
                Else
                    xFromOtherDensity.Checked = xFromOtherDensity.Visible AndAlso (.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.OtherDensity) > DalnoLix.Entity.EMDensitySource.None
                    xFromOtherDensity.Enabled = True
                End If


                '------------混合密度-------------
                xEnableMixDensity.Checked = _Tank.mConfig.mEnableMixDensity
            End With
            ' Only the sub-panel left visible by the product selection loads its data.
            If xChemical.Visible Then
                xChemical.loadData()
            End If
            If xLPG.Visible Then
                xLPG.loadData()
            End If
            If xOil.Visible Then
                xOil.loadData()
            End If
            If xPitch.Visible Then
                xPitch.loadData()
            End If
            ' Change events are reported again from here on.
            Me.mLoaded = True
        Catch ex As Exception
            ' Errors are logged and not rethrown, so a failed load does not reach the caller.
            mModuleMain.mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mMutexBaseTank")
        End Try
    End Sub

    Public Property mLoaded As Boolean Implements DalnoLix.ITankFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.ITankFormPart.saveData
        Try

            ' Set only when the product GID actually changes; it triggers the DCF and VCF status
            ' events after saving.
            Dim tNeedResetSomeTankExtend As Boolean = False '是否绪保存密度标定数据参数
            If _TankConfig IsNot Nothing Then

                If xTreeProduct.SelectedNode IsNot Nothing Then
                    ' The node's DataKeyString holds the product GUID as text, parsed with New
                    ' Guid when it differs from the saved one.
                    If _TankConfig.fProductGID.ToString <> xTreeProduct.SelectedNode.DataKeyString Then
                        tNeedResetSomeTankExtend = True
                        _TankConfig.fProductGID = New Guid(xTreeProduct.SelectedNode.DataKeyString)
                    End If
                Else
                    ' With no selection the product is cleared, and this counts as a change only
                    ' if a product was set.
                    If _TankConfig.fProductGID <> Guid.Empty Then
                        tNeedResetSomeTankExtend = True
                        _TankConfig.fProductGID = CType(Guid.Empty, Guid)
                    End If
                End If
                _TankConfig.mEnableMixDensity = xEnableMixDensity.Checked

                ' Each source bit is set only when its checkbox is shown and checked, and cleared
                ' otherwise, so a source hidden by checkControl or loadData is dropped on save. The
                ' checkboxes are taken as checkControl shows them (the group with auto conversion,
                ' the mix source with mix density, the other source with such a gauge; Hims and
                ' servo can only be checked where loadData shows them), because Visible reads False
                ' for every one while this panel is on an unselected tab or hidden by the
                ' permission check. Or and And Not leave the other bits of mObsDensityFrom as they
                ' were.
                Dim tShown As Boolean = _TankConfig.mTempAutoConversion
                ' Example: mObsDensityFrom with the Hims and Servo bits and auto conversion off
                ' ends with both bits cleared, whatever the checkboxes show.
                If tShown AndAlso xFromHims.Checked Then
                    _TankConfig.mInnerExtend.mObsDensityFrom = _TankConfig.mInnerExtend.mObsDensityFrom Or DalnoLix.Entity.EMDensitySource.Hims
                Else
                    _TankConfig.mInnerExtend.mObsDensityFrom = _TankConfig.mInnerExtend.mObsDensityFrom And Not DalnoLix.Entity.EMDensitySource.Hims
                End If

                If tShown AndAlso xFromServo.Checked Then
                    _TankConfig.mInnerExtend.mObsDensityFrom = _TankConfig.mInnerExtend.mObsDensityFrom Or DalnoLix.Entity.EMDensitySource.Servo
                Else
                    _TankConfig.mInnerExtend.mObsDensityFrom = _TankConfig.mInnerExtend.mObsDensityFrom And Not DalnoLix.Entity.EMDensitySource.Servo
                End If

                If tShown AndAlso _TankConfig.mTempEnableMixDensity AndAlso xFromMixDensity.Checked Then
                    _TankConfig.mInnerExtend.mObsDensityFrom = _TankConfig.mInnerExtend.mObsDensityFrom Or DalnoLix.Entity.EMDensitySource.Mix
                Else
                    _TankConfig.mInnerExtend.mObsDensityFrom = _TankConfig.mInnerExtend.mObsDensityFrom And Not DalnoLix.Entity.EMDensitySource.Mix
                End If

                If tShown AndAlso _Tank.haveDensityMeasureType(EMDensityMeasureType.OtherDensity) AndAlso xFromOtherDensity.Checked Then
                    _TankConfig.mInnerExtend.mObsDensityFrom = _TankConfig.mInnerExtend.mObsDensityFrom Or DalnoLix.Entity.EMDensitySource.OtherDensity
                Else
                    _TankConfig.mInnerExtend.mObsDensityFrom = _TankConfig.mInnerExtend.mObsDensityFrom And Not DalnoLix.Entity.EMDensitySource.OtherDensity
                End If

            End If


            ' The sub-panel saved is the one showControlByClass shows for the product's class, and
            ' none without a product as hideControl hides them all; Visible reads False for every
            ' one while this panel is on an unselected tab or hidden by the permission check.
            ' pSaveToStorage is not passed on, because sub-panels always get False.
            Dim tProduct As DalnoLix.Entity.ProductEntity = mModuleMain.mProductManager.getProductByGID(_TankConfig.fProductGID)
            If tProduct IsNot Nothing Then
                Select Case tProduct.mProductClass
                    ' Same class grouping as showControlByClass, so the saving sub-panel matches
                    ' the one the user edited.
                    Case DalnoLix.ShareModule.EnumProductClass.ComposteType, DalnoLix.ShareModule.EnumProductClass.None
                        xChemical.saveData(False)
                    Case DalnoLix.ShareModule.EnumProductClass.LPG
                        xLPG.saveData(False)
                    Case DalnoLix.ShareModule.EnumProductClass.LightOil, DalnoLix.ShareModule.EnumProductClass.MiddleOil, DalnoLix.ShareModule.EnumProductClass.HeavyOil
                        xOil.saveData(False)
                    Case DalnoLix.ShareModule.EnumProductClass.Pitch
                        xPitch.saveData(False)
                End Select
            End If

            ' Raised after the sub-panel has saved, and only when the product changed.
            If tNeedResetSomeTankExtend Then
                _Tank.mData.fDCFStatusX.raiseEventStatusChanged()
                _Tank.mData.fVCFStatusX.raiseEventStatusChanged()
            End If

            ' Refreshes the controls against the values just written.
            checkControl(Me, False)
        Catch ex As Exception
            mModuleMain.mBase.mDebugLog.writerError("UCTankCalculatorConfig.saveData", ex, "")
            ' Unlike loadData, save errors are logged and then passed on to the caller.
            Throw
        End Try
    End Sub

    Private Sub UCTankCalculatorConfig_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Drops the tank and config references when the control is disposed.
        disposeMe()
    End Sub

    Private Sub DlgTankConfigDensity_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        If DesignMode Then

        Else
            ' At run time the first load happens here; setObject only reruns run once mLoaded is
            ' True.
            run()
            Me.mLoaded = True
        End If
    End Sub

#Region "产品"
    Private Sub xTreeProduct_SelectionChanged(sender As Object, e As AdvTreeNodeEventArgs) Handles xTreeProduct.SelectionChanged
        If DesignMode Then Return
        ' Shows the sub-panel for the newly selected product before visibility is recomputed.
        checkProduct()
        checkControl(sender, True)
        ' changed is raised only after loading, so the selection set in loadData is not reported
        ' as an edit.
        If (mLoaded) Then RaiseEvent changed(sender, e)
    End Sub

    Private Sub xTreeProduct_ButtonClearClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xTreeProduct.ButtonClearClick
        If MsgBox("确定要清除当前罐的产品名称吗？", MsgBoxStyle.YesNo, mModuleMain.mBase.appTitle) = MsgBoxResult.No Then
            ' Answering No cancels the tree's clear, so the selection stays.
            e.Cancel = True
            Return
        Else
            ' Passes Guid.Empty; if no product is found for it, all sub-panels are hidden.
            checkProductSecond(Guid.Empty)
        End If

    End Sub

    Private Sub checkProduct()
        ' Without a selection nothing changes, so the sub-panel shown before stays visible.
        If xTreeProduct.SelectedNode IsNot Nothing Then
            Dim tProductGID As String = xTreeProduct.SelectedNode.DataKeyString
            checkProductSecond(New Guid(tProductGID))
        End If
    End Sub
    Private Sub checkProductSecond(ByVal pProductGID As Guid)
        Dim tProduct As DalnoLix.Entity.ProductEntity = mModuleMain.mProductManager.getProductByGID(pProductGID)
        If tProduct IsNot Nothing Then
            Dim tProductClass As DalnoLix.ShareModule.EnumProductClass = tProduct.mProductClass
            ' Visibility is set first because setProduct is called only on the sub-panel now
            ' visible.
            showControlByClass(tProductClass)
            If xOil.Visible Then
                xOil.setProduct(tProductClass, tProduct)
            End If
            If xLPG.Visible Then
                xLPG.setProduct(tProductClass, tProduct)
            End If
            If xChemical.Visible Then
                xChemical.setProduct(tProductClass, tProduct)
            End If
            If xPitch.Visible Then
                xPitch.setProduct(tProductClass, tProduct)
            End If
        Else
            hideControl()
        End If
    End Sub
    Private Sub showControlByClass(ByVal pClass As DalnoLix.ShareModule.EnumProductClass)
        ' ComposteType and None share the chemical panel and the three oil classes share the oil
        ' panel; each class listed shows exactly one panel, and any other class shows none.
        xChemical.Visible = (pClass = DalnoLix.ShareModule.EnumProductClass.ComposteType OrElse pClass = DalnoLix.ShareModule.EnumProductClass.None)
        xLPG.Visible = (pClass = DalnoLix.ShareModule.EnumProductClass.LPG)
        xOil.Visible = (pClass = DalnoLix.ShareModule.EnumProductClass.LightOil OrElse pClass = DalnoLix.ShareModule.EnumProductClass.MiddleOil OrElse pClass = DalnoLix.ShareModule.EnumProductClass.HeavyOil)
        xPitch.Visible = (pClass = DalnoLix.ShareModule.EnumProductClass.Pitch)
    End Sub
    Private Sub hideControl()
        xChemical.Visible = False
        xLPG.Visible = False
        xOil.Visible = False
        xPitch.Visible = False
    End Sub
#End Region

    ''' <summary>
    ''' Chemical, LPG and oil changes arrive here; pitch changes go to
    ''' xEnableMixDensity_CheckedChanged instead.
    ''' </summary>
    Private Sub xChemical_changed(sender As Object, e As System.EventArgs) Handles xChemical.changed, xLPG.changed, xOil.changed
        If Me.mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same gating as the other handlers: refresh controls and report a change only after loading.
    ''' </summary>
    Private Sub xTC_ValueChanged(sender As Object, e As System.EventArgs)
        If Me.mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xTC_KeyUp(sender As Object, e As KeyEventArgs)
        If Me.mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xHaveWater_CheckedChanged(sender As Object, e As System.EventArgs)
        If DesignMode Then
        Else
            ' Unlike the other handlers, checkControl runs here even before loading; only the
            ' changed event waits for mLoaded.
            checkControl(sender, True)
            If mLoaded Then
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also handles xPitch.changed, so a pitch edit copies the checkbox into mTempEnableMixDensity
    ''' as well.
    ''' </summary>
    Private Sub xEnableMixDensity_CheckedChanged(sender As Object, e As System.EventArgs) Handles xEnableMixDensity.CheckedChanged, xPitch.changed
        If DesignMode Then
        Else
            ' The temporary flag is what checkControl and saveData read, so the mix source appears
            ' before the config is saved.
            _TankConfig.mTempEnableMixDensity = xEnableMixDensity.Checked
            checkControl(sender, True)
            If mLoaded Then
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    Private Sub xMixConfig_Click(sender As Object, e As System.EventArgs) Handles xMixConfig.Click
        Dim tfm As New FMMixDensityConfig
        ' The dialog edits the tank's config directly; only OK triggers a refresh and changed, and
        ' changed is raised here whether or not the panel has loaded.
        tfm.mTankConfig = _Tank.mConfig
        If tfm.ShowDialog = Windows.Forms.DialogResult.OK Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
        ' The dialog is disposed whether or not it returned OK.
        tfm.Dispose()
    End Sub


    Public Sub bindEvent()
    End Sub

    Public Sub breakEvent()
    End Sub

    Public Sub disposeMe()
        ' Sets mHalt and drops the references; later calls that use _Tank or _TankConfig would
        ' find them Nothing.
        mHalt = True
        _TankConfig = Nothing
        _Tank = Nothing
    End Sub

    ''' <summary>
    ''' Fills the product tree before loading so loadData can find and select the saved product's
    ''' node.
    ''' </summary>
    Public Sub run()
        '绑定产品
        mModuleMain.mProductManager.bindComboxTree(Me.xTreeProduct, False)

        bindEvent()

        ' Shows the sub-panel for any selection the tree already has before loadData replaces it
        ' with the saved product.
        checkProduct()
        loadData()
        checkControl(Me, False)

        xPanelFlow.PerformLayout()
        ' checkControl runs again after the flow panel lays out, and the panel is then marked
        ' loaded.
        checkControl(Me, False)
        Me.mLoaded = True
    End Sub

    Public Property mHalt As Boolean

    ''' <summary>
    ''' Any of the four density-source checkboxes refreshes the controls and reports an edit once
    ''' loaded.
    ''' </summary>
    Private Sub xFrom_CheckedChanged(sender As Object, e As EventArgs) Handles xFromMixDensity.CheckedChanged, xFromServo.CheckedChanged, xFromHims.CheckedChanged, xFromOtherDensity.CheckedChanged
        If mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub
End Class

' A user control that edits one tank's HIMS options: the fluctuation filter and its scale,
' host-side density correction, and the LP auto-analysis settings. Setting mTankGID looks up the
' tank and its config, and run then calls loadData to copy config values into the controls,
' followed by checkControl to apply the licence-level restriction. Edits in the controls raise the
' changed event so the hosting form knows the part is dirty. saveData writes the control state
' back into the config between beginEdit and endEdit. The mLoaded flag is set only after the first
' Load-time run, so the LP and correction handlers ignore the values that first load assigns.
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports Lorvinix.ShareModuleV200

Public Class UCHimsOptions
    Implements DalnoLix.ITankFormPart
    Implements IUCRun2

    Public Event changed As EventHandler Implements DalnoLix.ITankFormPart.changed
    Private WithEvents _Tank As TankBase
    Private _TankConfig As DalnoLix.Entity.Config_Tank
    ''' <summary>
    ''' The tank is looked up only at run time and for a non-empty id. run is called here only after
    ''' the first Load, so reassigning the tank refreshes the shown values; before that,
    ''' UCHimsOptions_Load performs the first run.
    ''' </summary>
    Public Property mTankGID As Guid Implements DalnoLix.ITankFormPart.mTankGID
        Get
            Return _TankGID
        End Get
        Set(value As Guid)
            _TankGID = value
            If Not Me.DesignMode AndAlso _TankGID <> Guid.Empty Then
                searchTank()
            End If
            If mLoaded Then
                run()
            End If
        End Set
    End Property

    Private Sub searchTank()
        ' The config is cached once here, and loadData, showLPAnalyzeConfig and saveData read and
        ' write it through _TankConfig.
        _Tank = mModuleMain.mTankFarm.getTank(Me.mTankGID)
        _TankConfig = _Tank.mConfig
    End Sub

    Private Sub xEnableAutoAnalyzer_CheckedChanged(sender As Object, e As EventArgs) Handles _
    xEnableAutoAnalyzer.CheckedChanged, xEnableAutoUpdateLP.CheckedChanged
        If Not Me.mLoaded Then
            Exit Sub
        End If
        ' Auto-update can only be changed while auto-analysis is on. Turning analysis on with no
        ' amendment mode chosen selects the active mode, so saveData does not store Close.
        Me.xEnableAutoUpdateLP.Enabled = Me.xEnableAutoAnalyzer.Checked
        If Me.xEnableAutoAnalyzer.Checked Then
            If Not Me.xAcitveLPAmendmentMode.Checked AndAlso Not Me.xHistoryLPAmendmentMode.Checked Then
                Me.xAcitveLPAmendmentMode.Checked = True
            End If
        End If
        checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub


    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        ' Both parameters are ignored; only the professional-level restriction on the LP analysis
        ' group is reapplied.
        mBase.mSNControler.disableIfLessThenProfessional(Me.xLPAnalyze)
    End Sub

    ''' <summary>
    ''' The group is shown only when the LP analyzer is enabled globally and the tank has a HIMS
    ''' density measure type. Auto-update is forced unchecked whenever analysis is off.
    ''' </summary>
    Private Sub showLPAnalyzeConfig()
        If Me._Tank Is Nothing Then
            Exit Sub
        End If
        If Not mModuleMain.mProperty.mEnableLPAnalyzer Then
            Me.xLPAnalyze.Visible = False
            Exit Sub
        End If
        Me.xLPAnalyze.Visible = True
        If Me._Tank.haveDensityMeasureType(EMDensityMeasureType.HIMS) Then

            Me.xLPAnalyze.Visible = True
            Me.xEnableAutoAnalyzer.Checked = Me._TankConfig.mInnerExtend.mEnableAutoAnalyzeLP
            Me.xEnableAutoUpdateLP.Enabled = Me.xEnableAutoAnalyzer.Checked
            If Me.xEnableAutoAnalyzer.Checked Then
                Me.xEnableAutoUpdateLP.Checked = Me._TankConfig.mInnerExtend.mEnableAutoUpdateLP
            Else
                Me.xEnableAutoUpdateLP.Checked = False
            End If
            ' Each radio is set by equality with the stored mode. For example, a stored
            ' HistoryLPAmendmentMode gives active unchecked and history checked, while a stored
            ' Close leaves both unchecked.
            Me.xAcitveLPAmendmentMode.Checked = Me._TankConfig.mInnerExtend.mAutoLPAmendmentMode = EMLPAmendmentMode.AcitveLPAmendmentMode
            Me.xHistoryLPAmendmentMode.Checked = Me._TankConfig.mInnerExtend.mAutoLPAmendmentMode = EMLPAmendmentMode.HistoryLPAmendmentMode

            mBase.mSNControler.disableIfLessThenProfessional(Me.xLPAnalyze)
        Else
            Me.xLPAnalyze.Visible = False
        End If

    End Sub
    Private Sub xDensityCorrection_Click(sender As Object, e As EventArgs) Handles xDensityCorrection.Click
        ' The dialog is modal and is disposed by the Using block.
        Using vFM As New FMDensityCorrection
            vFM.ShowDialog()
            vFM.Close()
        End Using
    End Sub

    ''' <summary>
    ''' These filter handlers suppress the event only in the designer, not before load, so values
    ''' assigned by loadData can also raise changed.
    ''' </summary>
    Private Sub xP_KeyUp(sender As Object, e As KeyEventArgs) Handles xFilterScale.KeyUp
        If Me.DesignMode Then
            Exit Sub
        End If
        RaiseEvent changed(sender, e)
    End Sub
    Private Sub xp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles xFilterScale.ValueChanged, xHIMSFilter.Click
        If Me.DesignMode Then
            Exit Sub
        End If
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xHIMSFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xHIMSFilter.CheckedChanged
        If Me.DesignMode Then
            Exit Sub
        End If
        RaiseEvent changed(sender, e)
    End Sub

    Public Property mLoaded As Boolean Implements DalnoLix.ITankFormPart.mLoaded

    ''' <summary>
    ''' Always returns True; this part never blocks saving.
    ''' </summary>
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements DalnoLix.ITankFormPart.checkReady
        Return True
    End Function
    Public Sub loadData() Implements DalnoLix.ITankFormPart.loadData
        If Me._Tank IsNot Nothing Then
            Me.xHIMSFilter.Checked = Me._Tank.mConfig.mHIMSFluctuationFilter
            Call DalnoLix.ShareModule.NumericUpDownHelper.setValue(Me.xFilterScale, Me._Tank.mConfig.mHIMSFilterScale)
        End If

        ' The control's Tag is used as the purview key, and the whole control is hidden when the
        ' current user lacks it.
        If mBase.mUserManager.mRightManager.checkPurview(Convert.ToString(Me.Tag)) Then
            Me.Visible = True
        Else
            Me.Visible = False
        End If
        '密度测量精准度 提升到专家级用户可设置
        mBase.mSNControler.disableIfLessThenProfessional(Me.xLPAnalyze)

        If Me._TankConfig IsNot Nothing Then Me.xEnableHimsDensityCorrection.Checked = Me._TankConfig.mInnerExtend.mEnableHimsDensityCorrection
        showLPAnalyzeConfig()
    End Sub

    ''' <summary>
    ''' pSaveToStorage is not used here. endEdit(True) sits in Finally, so the edit is closed even
    ''' if an assignment throws.
    ''' </summary>
    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.ITankFormPart.saveData
        If Me._Tank Is Nothing Then
            Exit Sub
        End If
        With Me._Tank.mConfig
            .beginEdit()
            Try
                Me._Tank.mConfig.mHIMSFluctuationFilter = Me.xHIMSFilter.Checked
                ' Decimal.ToInt32 truncates toward zero; for example, 3.7 is stored as 3.
                Me._Tank.mConfig.mHIMSFilterScale = Decimal.ToInt32(Me.xFilterScale.Value)
                ' Only the scale gets an explicit extended-property notification; the filter flag
                ' does not.
                Me._Tank.raiseEventExtendPropertyChanged("mHIMSFilterScale")
                ' When the group is hidden, the stored auto flags are left untouched rather than
                ' overwritten.
                If Me.xLPAnalyze.Visible Then
                    Me._TankConfig.mInnerExtend.mEnableAutoAnalyzeLP = Me.xEnableAutoAnalyzer.Checked
                    Me._TankConfig.mInnerExtend.mEnableAutoUpdateLP = Me.xEnableAutoUpdateLP.Checked
                End If
                ' The mode is written only where showLPAnalyzeConfig loads the radios. With neither
                ' radio checked, Close is stored.
                If mModuleMain.mProperty.mEnableLPAnalyzer AndAlso Me._Tank.haveDensityMeasureType(EMDensityMeasureType.HIMS) Then
                    If Me.xAcitveLPAmendmentMode.Checked Then
                        Me._TankConfig.mInnerExtend.mAutoLPAmendmentMode = EMLPAmendmentMode.AcitveLPAmendmentMode
                    ElseIf Me.xHistoryLPAmendmentMode.Checked Then
                        Me._TankConfig.mInnerExtend.mAutoLPAmendmentMode = EMLPAmendmentMode.HistoryLPAmendmentMode
                    Else
                        Me._TankConfig.mInnerExtend.mAutoLPAmendmentMode = EMLPAmendmentMode.Close
                    End If
                End If
                Me._TankConfig.mInnerExtend.mEnableHimsDensityCorrection = Me.xEnableHimsDensityCorrection.Checked
            Finally
                .endEdit(True)
            End Try

        End With

    End Sub
    Public Sub bindEvent()
    End Sub

    Public Sub breakEvent()

    End Sub

    Public Sub disposeMe()
        ' breakEvent is empty, so this only drops the tank and config references.
        Me.breakEvent()
        Me._TankConfig = Nothing
        Me._Tank = Nothing
    End Sub

    Public Property mHalt As Boolean

    Private _TankGID As Guid

    ''' <summary>
    ''' The restriction is applied after loadData, because showLPAnalyzeConfig may have just changed
    ''' the group's visibility. Always reports success.
    ''' </summary>
    Public Function run() As SuccessFailResult Implements IUCRun2.run
        bindEvent()
        loadData()
        checkControl(Me, False)
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub UCHimsOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' run happens before mLoaded is set, so handlers guarded by mLoaded skip the values loaded
        ' here.
        run()
        Me.mLoaded = True
    End Sub

    Private Sub xEnableHimsDensityCorrection_CheckedChanged(sender As Object, e As EventArgs) Handles xEnableHimsDensityCorrection.CheckedChanged
        If Not Me.mLoaded Then
            Exit Sub
        End If
        ' Asks for confirmation when host correction is turned on while auto-analysis is active.
        ' Answering No unchecks the box, which re-enters this handler with Checked False; that
        ' nested call raises changed, and the outer call exits without raising it again.
        If Me.xEnableHimsDensityCorrection.Checked Then
            If Me.xEnableAutoAnalyzer.Checked Then
                If MsgBox("已经启用Hims密度参数自动优化分析,不建议同时启用上位机修正，是否继续?", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then
                    Me.xEnableHimsDensityCorrection.Checked = False
                    Exit Sub
                End If
            End If
        End If
        If Me.DesignMode Then Exit Sub
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xLPActiveConfig_Click(sender As Object, e As EventArgs) Handles xLPActiveConfig.Click
        ' The tank is assigned after init and before showing; the form is closed and disposed
        ' explicitly.
        Dim vFMLPAM As New FMLPActiveModule
        vFMLPAM.init()
        vFMLPAM.mTank = Me._Tank
        vFMLPAM.ShowDialog()
        vFMLPAM.Close()
        vFMLPAM.Dispose()
    End Sub

    Private Sub xAcitveLPAmendmentMode_CheckedChanged(sender As Object, e As EventArgs) Handles xAcitveLPAmendmentMode.CheckedChanged, xHistoryLPAmendmentMode.CheckedChanged
        ' Both radios share this handler. Only the one becoming checked continues, so switching
        ' modes raises changed once instead of twice.
        If Not DirectCast(sender, DevComponents.DotNetBar.Controls.CheckBoxX).Checked Then
            Exit Sub
        End If
        If Me.mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub
End Class

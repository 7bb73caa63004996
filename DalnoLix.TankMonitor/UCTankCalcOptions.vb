''' <summary>
''' A user control that edits the calculation options of one tank: shell correction, heat
''' insulation, shell temperature, vapour, water and impurity rate. Setting mTankGID finds the live
''' tank object and refreshes which controls are enabled. loadData then fills the controls from the
''' matching LBase_Tank row and from that tank's extended properties and data, and saveData writes
''' them back under the farm's reader/writer locks. mLoaded keeps the change handlers silent until a
''' load finishes; after that they refresh enabling and raise changed.
''' </summary>
Public Class UCTankCalcOptions

    ''' <summary>
    ''' Key into mTankList, and the value matched against fGID when loadData and saveData look up
    ''' the row.
    ''' </summary>
    Private _TankGID As Guid
    ''' <summary>
    ''' Holds the insulation flag, shell-temperature flag and shell temperature. loadData reads it
    ''' without a null check, so mTankGID must be set to a known GID before loading.
    ''' </summary>
    Private WithEvents _Tank As TankBase
    Public Property mTankGID() As Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            ' The tank is only looked up at runtime and for a non-empty GID. If the GID is not in
            ' mTankList, _Tank is cleared.
            If Not Me.DesignMode AndAlso _TankGID <> Guid.Empty Then
                Call searchTank()
                Call checkControl(Me, False)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Looks up the GID in mTankList, leaving _Tank as Nothing when the key is absent.
    ''' </summary>
    Private Sub searchTank()
        If mModuleMain.mTankFarm.mTankList.ContainsKey(_TankGID) Then
            _Tank = mModuleMain.mTankFarm.mTankList(_TankGID)
        Else
            _Tank = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Raised with the control that changed as sender, so a listener can tell which option was
    ''' edited.
    ''' </summary>
    Public Shadows Event changed As EventHandler

    ''' <summary>
    ''' Enabling depends only on the check boxes, never on sender or pIsChange. For example,
    ''' unchecking xCalTankShell disables the revise box, its label and its panel.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        xTankShellRevise.Enabled = xCalTankShell.Checked
        xTankShellReviseLabel.Enabled = xCalTankShell.Checked
        xPanelShellRevise.Enabled = xCalTankShell.Checked
        xPanelNotHeatInsulation.Enabled = xNotHeatInsulation.Checked
        xShellTemLabel.Enabled = xUseShellTem.Checked
        xShellTem.Enabled = xUseShellTem.Checked
    End Sub

    ''' <summary>
    ''' Returns True. pThrowException decides whether an exception from the body is rethrown or
    ''' turned into False.
    ''' </summary>
    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean
        Try
            checkReady = True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                checkReady = False
            End If
        End Try
    End Function

    Public Sub loadData()
        Try
            Dim lTankRow As LBase_Tank
            ' Waits up to 1000 ms for the lock. On timeout ReaderWriterLock throws
            ' ApplicationException before the inner Try, so no release runs, and the outer Catch
            ' logs the error and sets mLoaded to True.
            mModuleMain.mTankFarm.mRWLockBaseTank.AcquireReaderLock(1000&)
            Try
                ' FirstOrDefault gives Nothing when no row has this GID. The Exit Sub below still
                ' runs the Finally that releases the lock, and it leaves mLoaded unchanged.
                lTankRow = (From p In mModuleMain.mTankFarm.mBase_Tank
                            Where p.fGID = mTankGID).FirstOrDefault
                If lTankRow Is Nothing Then
                    MsgBox("当前罐的数据已不存在,无法导入参数。", MsgBoxStyle.OkOnly, mBase.appTitle)
                    Exit Sub
                End If
                ' Cleared so the change handlers stay silent while the controls are filled. If
                ' anything below throws, the Catch sets it again so later edits raise changed.
                mLoaded = False
                With lTankRow
                    xCalTankShell.Checked = .fCalTankShell
                    ' Six fixed decimals, so 0.000012 shows as "0.000012".
                    xTankShellRevise.Text = .fHeatExpansionCoefficient.ToString("F6")
                    xNotHeatInsulation.Checked = _Tank.mExtendProperty.mNotHeatInsulation
                    ' The two insulation boxes are kept as opposites.
                    xIsHeatInsulation.Checked = Not xNotHeatInsulation.Checked
                    xUseShellTem.Checked = _Tank.mExtendProperty.mUseShellTem
                    xShellTem.Text = _Tank.mData.mTankShellTem
                    xCalcVapour.Checked = .fCalcVapour
                    xHaveWater.Checked = .fHaveWater
                    xImpurityRate.Value = .fImpurityRate
                End With
            Finally
                mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseReaderLock()
            End Try
            ' Set only after the lock is released, then checkControl applies enabling for the
            ' loaded values, since the handlers stayed silent during the fill.
            mLoaded = True
            Call checkControl(Me, False)
        Catch ex As Exception
            mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mMutexBaseTank")
            mLoaded = True
        End Try
    End Sub

    Private _Loaded As Boolean = False
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        Try
            Dim lTankRow As LBase_Tank
            ' A timeout here throws ApplicationException, which the Catch at the end logs. Other
            ' exception types, such as a failed conversion of the coefficient text, reach the
            ' caller after the Finally releases the lock.
            mModuleMain.mTankFarm.mRWLockBaseTank.AcquireWriterLock(1000&)
            Try
                lTankRow = (From p In mModuleMain.mTankFarm.mBase_Tank
                            Where p.fGID = mTankGID).FirstOrDefault
                ' A missing row also skips the tank-data write below, so nothing is saved.
                If lTankRow Is Nothing Then Exit Sub
                With lTankRow
                    .fCalTankShell = xCalTankShell.Checked
                    ' Relies on implicit conversion from the text box string to the field's type.
                    .fHeatExpansionCoefficient = xTankShellRevise.Text
                    .fCalcVapour = xCalcVapour.Checked
                    .fHaveWater = xHaveWater.Checked
                    .fImpurityRate = xImpurityRate.Value
                End With
            Finally
                mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseWriterLock()
            End Try
            ' The data lock is taken only after the base lock is released, so the two are never
            ' held together.
            mModuleMain.mTankFarm.mRWLockDataTank.AcquireWriterLock(1000)
            Try
                ' Nothing when the GID was not in mTankList; then only the base row is updated.
                If Not _Tank Is Nothing Then
                    _Tank.mExtendProperty.mNotHeatInsulation = xNotHeatInsulation.Checked
                    _Tank.mExtendProperty.mUseShellTem = xUseShellTem.Checked
                    ' Saved through Value, while loadData fills this control through Text.
                    _Tank.mData.mTankShellTem = xShellTem.Value
                End If
            Finally
                mModuleMain.mTankFarm.mRWLockDataTank.ReleaseWriterLock()
            End Try
        Catch ex As ApplicationException
            mBase.mDebugLog.writerError("UCTankCalcOptions.saveData", ex)
        End Try
    End Sub

    Private Sub xCalTankShell_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCalTankShell.CheckedChanged, xCalcVapour.CheckedChanged, xHaveWater.CheckedChanged
        ' The same gate is used by every handler here: nothing happens while loadData is filling
        ' the controls or in the designer.
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xTankShellRevise_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTankShellRevise.TextChanged
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fires on each key release as well as on ValueChanged, so one edit can raise changed more
    ''' than once.
    ''' </summary>
    Private Sub xImpurityRate_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xImpurityRate.KeyUp
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xImpurityRate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xImpurityRate.ValueChanged
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xUseShellTem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xUseShellTem.CheckedChanged
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xIsHeatInsulation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xShellTem_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fires for every edit of the shell temperature text once loading is done.
    ''' </summary>
    Private Sub xShellTem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xShellTem.TextChanged
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Toggling insulation also changes whether xPanelNotHeatInsulation is enabled, through
    ''' checkControl.
    ''' </summary>
    Private Sub xNotHeatInsulation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xNotHeatInsulation.CheckedChanged
        If (Me.mLoaded AndAlso Not Me.DesignMode) Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

End Class

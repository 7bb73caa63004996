' Edits a tank's flow-calculation settings in a dialog. Assigning a non-empty mTankGID looks the
' tank up in the tank farm, falling back to a new TankExtendProperty, and copies that object's
' values into the controls, after which _loaded is set. The change handlers route through
' checkControl, which enables OK only once loading has finished. OK writes the control values back
' into the property object without persisting them and closes the dialog with DialogResult OK.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Public Class FmFlowOptions


    Dim _TankGID As Guid
    Property mTankGID() As Guid
        Get
            Return _TankGID
        End Get
        Set(value As Guid)
            _TankGID = value
            ' Skipped in the designer and for an empty ID, so neither the tank lookup nor the
            ' control filling runs then.
            If Not Me.DesignMode AndAlso _TankGID <> Guid.Empty Then
                searchTank()
                loadData()
            End If
        End Set
    End Property


    Private WithEvents _Tank As TankBase

    Dim _tankProperty As TankExtendProperty

    Private Sub searchTank()
        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(_TankGID) Then
            _Tank = MyHub.mModuleMain.mTankFarm.mTankList(_TankGID)
            _tankProperty = _Tank.mExtendProperty
        Else
            ' For an unknown ID, _Tank stays Nothing and edits go to a new property object for
            ' that ID.
            _tankProperty = New TankExtendProperty(_TankGID)
        End If
    End Sub


    Dim _loaded As Boolean = False
    Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property


    Sub checkControl(ByVal sender As Object, pIsChange As Boolean)
        ' OK is disabled on every call, and the rate panel is enabled only while the static rate
        ' is chosen.
        xOK.Enabled = False
        xPanelRateSet.Enabled = xStaticRate.Checked

        ' Changes fired while loadData fills the controls return here, so they do not enable OK.
        If Not _loaded Then Exit Sub
        If pIsChange Then xOK.Enabled = True
    End Sub


    Function checkReady(ByVal pThrowException As Boolean) As Boolean
        Return True
    End Function

    Sub loadData()

        If _tankProperty IsNot Nothing Then
            xFlowGap.Value = _tankProperty.mCalcFlowGap
            xDynamicRate.Checked = Not _tankProperty.mStaticRateForFlow
            xStaticRate.Checked = _tankProperty.mStaticRateForFlow
            xRateSet.Value = _tankProperty.mRealFlowRate
        End If

        ' Set even when there is no property object, so later edits can still enable OK.
        _loaded = True
    End Sub

    Sub saveData(ByVal pSaveToStorage As Boolean)
        If _tankProperty IsNot Nothing Then

            _tankProperty.mCalcFlowGap = xFlowGap.Value
            _tankProperty.mStaticRateForFlow = xStaticRate.Checked
            _tankProperty.mRealFlowRate = xRateSet.Value
            ' Stores the rate's complement against the slider's maximum; for example, a maximum of
            ' 100 and a value of 30 gives 70.
            _tankProperty.mHistoryFlowRate = xRateSet.Maximum - xRateSet.Value

            If pSaveToStorage Then
                _tankProperty.save()
            End If

        End If

    End Sub

    Private Sub xFlowGap_ValueChanged(sender As Object, e As System.EventArgs) Handles xFlowGap.ValueChanged
        checkControl(sender, True)
    End Sub

    Private Sub xFlowGap_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles xFlowGap.KeyUp
        checkControl(sender, True)
    End Sub

    Private Sub xDynamicRate_CheckedChanged(sender As Object, e As System.EventArgs) Handles xDynamicRate.CheckedChanged
        checkControl(sender, True)
    End Sub

    Private Sub xRateSet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xRateSet.ValueChanged
        ' Shows the value as a percentage, so 40 becomes "40%".
        xRateSet.Text = xRateSet.Value.ToString & "%"
        checkControl(sender, True)
    End Sub

    Private Sub xOK_Click(sender As Object, e As System.EventArgs) Handles xOK.Click
        ' Passing False updates the property object but does not call save() here.
        saveData(False)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As Object, e As System.EventArgs) Handles xCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


End Class

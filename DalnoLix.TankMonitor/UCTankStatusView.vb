' Shows one tank's configured volumes and height, live levels, gauge status and run state in a
' user control. Assigning mTank detaches the old tank's four events, attaches them to the new tank
' and fills every field at once. Later tank events may arrive off the UI thread; each handler
' re-posts itself with BeginInvoke and then refreshes either the status labels or the data labels.
' Disposal detaches the events and drops the tank.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity

Public Class UCTankStatusView
    Implements ITankContainer

    Private _Tank As TankBase
    Public Property mTank As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(ByVal value As TankBase)
            ' In the designer no tank is attached, so nothing is bound.
            If DesignMode Then Return
            If value Is Nothing Then
                If _Tank IsNot Nothing Then
                    RemoveEvents()
                End If
                _Tank = Nothing
            ElseIf value.Equals(_Tank) = False Then
                ' Handlers must leave the old tank before the field changes, because RemoveEvents
                ' works on _Tank.
                If _Tank IsNot Nothing Then
                    RemoveEvents()
                End If
                _Tank = value
                bindEvents()
                bindTank()

            End If
        End Set
    End Property

    ''' <summary>
    ''' Must list the same four events and handler methods as bindEvents, or the old tank keeps
    ''' calling this control.
    ''' </summary>
    Private Sub RemoveEvents()
        If _Tank Is Nothing Then Return
        RemoveHandler _Tank.eConfigChanged, AddressOf mTank_eBaseChanged
        RemoveHandler _Tank.eRunStateConfigChanged, AddressOf mTank_RunStateConfigChanged
        RemoveHandler _Tank.eRunStateChanged, AddressOf eRunStateChanged
        RemoveHandler _Tank.eReceiveData, AddressOf mTank_eDataChange

    End Sub

    Private Sub bindEvents()
        If _Tank Is Nothing Then Return
        AddHandler _Tank.eConfigChanged, AddressOf mTank_eBaseChanged
        AddHandler _Tank.eRunStateConfigChanged, AddressOf mTank_RunStateConfigChanged
        AddHandler _Tank.eRunStateChanged, AddressOf eRunStateChanged
        AddHandler _Tank.eReceiveData, AddressOf mTank_eDataChange
    End Sub

    ''' <summary>
    ''' Reads _Tank.mConfig without a null check, so a tank must be assigned first; F3 gives three
    ''' decimals and F0 gives a whole number.
    ''' </summary>
    Public Sub bindTank()
        xMinSafeVolume.Text = _Tank.mConfig.fMinSafeVolume.ToString("F3")
        xMaxSafeVolume.Text = _Tank.mConfig.fMaxSafeVolume.ToString("F3")
        xTankVolume.Text = _Tank.mConfig.fVolume.ToString("F3")
        xTankHeight.Text = _Tank.mConfig.fHeight.ToString("F0")
        showTankStatus(Nothing)
        showTankData(Nothing)
    End Sub

    '=================根据罐对象参数赋值
    Private Sub mTank_eDataChange(ByVal sender As Object, ByVal e As TankChangedEventArgs)
        ' Hysteresis, level-speed and mass-flow changes affect no label here, so they are dropped
        ' before any thread switch.
        If e.mChangedType = EnumTankChanged.ChangeIsHysteresis Then Return
        If e.mChangedType = EnumTankChanged.LevelSpeed Then Return
        If e.mChangedType = EnumTankChanged.Massflow Then Return

        If (mTank Is Nothing) Then Return
        ' Events from a tank other than the one now shown are ignored.
        If sender.Equals(mTank) = False Then Return
        ' BeginInvoke queues the same method on the UI thread without waiting, and the checks
        ' above run again there.
        If Me.InvokeRequired Then
            Dim d As New TankDataChangeEventHandler(AddressOf mTank_eDataChange)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            Try
                ' Only a TankStatus change updates the status labels; any other change that passes
                ' the filters refreshes the data labels.
                If e.mChangedType = EnumTankChanged.TankStatus Then
                    showTankStatus(e)
                Else
                    showTankData(e)
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("FrmSingleTankView.mTank_eDataChange", ex)
            End Try

        End If
    End Sub

    Private Sub showTankData(ByVal pEventArgs As TankChangedEventArgs)
        ' The heights are divided by 1000, so 2500 is shown as "2.500".
        xMinHeight.Text = (mTank.mTankMinSafeHeight / 1000).ToString("F3")
        xMaxSafeHeigh.Text = (mTank.mTankMaxSafeHeight / 1000).ToString("F3")
        xTankVolume.Text = mTank.mTankVolume
    End Sub

    Private Sub showTankStatus(ByVal pEventArgs As TankChangedEventArgs)
        ' The first matching status sets the colour: commonStatus gives black, then otherAlarm
        ' gives light yellow, and anything else gives red.
        If mTank.mData.fGaugeStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus) Then
            xGaugeStatus.ForeColor = Color.Black
        ElseIf mTank.mData.fGaugeStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm) Then
            xGaugeStatus.ForeColor = Color.LightYellow
        Else
            xGaugeStatus.ForeColor = Color.Red
        End If
        xTaskStatus.Text = TMEnumProvider.getTankRunStateText(mTank.mConfig.fRunStateSet)
        xGaugeStatus.Text = mTank.mData.fGaugeStatusMessage
    End Sub

    ''' <summary>
    ''' A configuration change can alter every configured value, so the whole view is rebound.
    ''' </summary>
    Private Sub mTank_eBaseChanged(ByVal sender As Object, ByVal e As TankBaseChangedEventArgs)
        If Me.InvokeRequired Then
            Dim x As New TankConfigChangeEventHandler(AddressOf mTank_eBaseChanged)
            Me.BeginInvoke(x, New Object() {sender, e})
        Else
            '罐基础参数改变
            If mTank Is Nothing Then Return
            bindTank()

        End If
    End Sub

    ''' <summary>
    ''' A change to the configured run state only affects the status labels.
    ''' </summary>
    Private Sub mTank_RunStateConfigChanged(ByVal sender As Object, ByVal e As TankWorkStateChangedEventArgs)

        If Me.InvokeRequired Then
            Dim d As New EventHandler(Of TankWorkStateChangedEventArgs)(AddressOf mTank_RunStateConfigChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            If mTank Is Nothing Then Return
            showTankStatus(Nothing)

        End If
    End Sub

    Private Sub eRunStateChanged(ByVal sender As Object, ByVal e As TankWorkStateChangedEventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(Of TankWorkStateChangedEventArgs)(AddressOf eRunStateChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            If mTank Is Nothing Then Return
            showTankStatus(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Detaching here stops a tank that outlives this control from raising events into a disposed
    ''' control.
    ''' </summary>
    Private Sub UCTankStatusView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveEvents()
        _Tank = Nothing
    End Sub

End Class

Imports DalnoLix.Base
Public Class UCFilterOption

    Public Event changed As EventHandler
    Private _TankGID As Guid
    Private WithEvents _Tank As TankBase
    ''' <summary>
    ''' A non-empty GUID set outside the designer also looks up the tank. loadData and saveData each
    ''' look the tank up again from this GUID on every call, so it must be set before either one
    ''' runs.
    ''' </summary>
    Public Property mTankGID() As Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            If Not Me.DesignMode AndAlso Not _TankGID = Guid.Empty Then
                searchTank()
            End If
        End Set
    End Property
    ''' <summary>
    ''' If the GUID is not in the tank farm's list, _Tank keeps whatever tank it held before.
    ''' </summary>
    Private Sub searchTank()
        If mModuleMain.mTankFarm.mTankList.ContainsKey(_TankGID) Then
            _Tank = mModuleMain.mTankFarm.mTankList(_TankGID)
        End If
    End Sub

    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Copies the tank's extended offsets and HIMS filter settings into the controls, converting
    ''' the offsets with CDec. If no tank matches mTankGID, the controls keep their current values.
    ''' </summary>
    Public Sub loadData()
        Dim aTank As TankBase = Nothing
        If mModuleMain.mTankFarm.mTankList.ContainsKey(mTankGID) Then
            aTank = mModuleMain.mTankFarm.mTankList(mTankGID)
        End If
        '[设备参数]
        If Not aTank Is Nothing Then
            xP1.Value = CDec(aTank.mExtendProperty.mP1Offset)
            xp2.Value = CDec(aTank.mExtendProperty.mP2Offset)
            xp3.Value = CDec(aTank.mExtendProperty.mP3Offset)
            xHIMSFilter.Checked = aTank.mExtendProperty.mHIMSFluctuationFilter
            xFilterScale.Value = aTank.mExtendProperty.mHIMSFilterScale
        End If
    End Sub

    Public Property mLoaded() As Boolean
        Get

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Writes the control values back to the matching tank's extended properties, reversing
    ''' loadData. The changes stay in memory unless pSaveToStorage is True, which also calls save.
    ''' If no tank matches, nothing changes.
    ''' </summary>
    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        Dim aTank As TankBase = Nothing
        If mModuleMain.mTankFarm.mTankList.ContainsKey(mTankGID) Then
            aTank = mModuleMain.mTankFarm.mTankList(mTankGID)
        End If
        '[设备参数]
        If Not aTank Is Nothing Then
            aTank.mExtendProperty.mP1Offset = xP1.Value
            aTank.mExtendProperty.mP2Offset = xp2.Value
            aTank.mExtendProperty.mP3Offset = xp3.Value
            aTank.mExtendProperty.mHIMSFluctuationFilter = xHIMSFilter.Checked
            aTank.mExtendProperty.mHIMSFilterScale = xFilterScale.Value
            If pSaveToStorage Then
                aTank.mExtendProperty.save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A key released in any of the numeric fields also raises changed, forwarding the original
    ''' sender and key arguments.
    ''' </summary>
    Private Sub xP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xP1.KeyUp, xp3.KeyUp, xp2.KeyUp, xFilterScale.KeyUp
        If Not Me.DesignMode Then
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Raises changed with the original sender, so listeners can tell which control fired. The
    ''' designer is excluded so that editing the form does not fire it.
    ''' </summary>
    Private Sub xp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xP1.ValueChanged, xp2.ValueChanged, xp3.ValueChanged, xHIMSFilter.Click, xFilterScale.ValueChanged
        If Not Me.DesignMode Then
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xHIMSFilter.CheckedChanged
        If Not Me.DesignMode Then
            RaiseEvent changed(sender, e)
        End If
    End Sub
End Class

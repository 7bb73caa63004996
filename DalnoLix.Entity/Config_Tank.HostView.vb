' Exposes a tank's stored settings to host-side readers under the host-view member names. Each
' private getter implements the same member on both host-view interfaces at once, so the two
' contracts always return identical values. Nothing is cached here: every read goes to the current
' property, and change events from the main class name the f-properties, never these host-view
' names. The remaining host-view members, such as emptyLock and mTankStatus, are implemented in
' the main class file.
Imports DalnoLix.Contracts.TankMonitor

''' <summary>
''' The read-only host view of a tank's config (DalnoLix.Contracts.TankMonitor's ITankConfigInfoHostView and DalnoLix.HostSide's, with the same members), read from the
''' writable f-fields that ITankConfig describes as their counterparts.
''' </summary>
Partial Public Class Config_Tank
    Implements DalnoLix.HostSide.ITankConfigInfoHostView
    ''' <summary>
    ''' Returns the key kept in the base mGID, so a new tank reports Guid.Empty until a key is
    ''' assigned.
    ''' </summary>
    Private ReadOnly Property ITankConfigInfoHostView_mTankGID As Guid Implements ITankConfigInfoHostView.mTankGID, DalnoLix.HostSide.ITankConfigInfoHostView.mTankGID
        Get
            Return fGID
        End Get
    End Property
    Private ReadOnly Property ITankConfigInfoHostView_mTankName As String Implements ITankConfigInfoHostView.mTankName, DalnoLix.HostSide.ITankConfigInfoHostView.mTankName
        Get
            Return fTankName
        End Get
    End Property
    Private ReadOnly Property ITankConfigInfoHostView_mTankIndex As Integer Implements ITankConfigInfoHostView.mTankIndex, DalnoLix.HostSide.ITankConfigInfoHostView.mTankIndex
        Get
            Return fTankIndex
        End Get
    End Property
    Private ReadOnly Property ITankConfigInfoHostView_mProductGID As Guid Implements ITankConfigInfoHostView.mProductGID, DalnoLix.HostSide.ITankConfigInfoHostView.mProductGID
        Get
            Return fProductGID
        End Get
    End Property
    ''' <summary>
    ''' The total volume is fVolume itself; it and the safe volumes below are stored and returned
    ''' unchanged.
    ''' </summary>
    Private ReadOnly Property ITankConfigInfoHostView_mVolumeAll As Decimal Implements ITankConfigInfoHostView.mVolumeAll, DalnoLix.HostSide.ITankConfigInfoHostView.mVolumeAll
        Get
            Return fVolume
        End Get
    End Property
    Private ReadOnly Property ITankConfigInfoHostView_mVolumeHSafe As Decimal Implements ITankConfigInfoHostView.mVolumeHSafe, DalnoLix.HostSide.ITankConfigInfoHostView.mVolumeHSafe
        Get
            Return fMaxSafeVolume
        End Get
    End Property
    Private ReadOnly Property ITankConfigInfoHostView_mVolumeLSafe As Decimal Implements ITankConfigInfoHostView.mVolumeLSafe, DalnoLix.HostSide.ITankConfigInfoHostView.mVolumeLSafe
        Get
            Return fMinSafeVolume
        End Get
    End Property
    ''' <summary>
    ''' The zero-level volume comes from fEmptyVolume, not from fZeroLocation, which is a separate
    ''' setting.
    ''' </summary>
    Private ReadOnly Property ITankConfigInfoHostView_mVolumeZeroLevel As Decimal Implements ITankConfigInfoHostView.mVolumeZeroLevel, DalnoLix.HostSide.ITankConfigInfoHostView.mVolumeZeroLevel
        Get
            Return fEmptyVolume
        End Get
    End Property
    Private ReadOnly Property ITankConfigInfoHostView_mHeightAll As Decimal Implements ITankConfigInfoHostView.mHeightAll, DalnoLix.HostSide.ITankConfigInfoHostView.mHeightAll
        Get
            Return fHeight
        End Get
    End Property
    Private ReadOnly Property ITankConfigInfoHostView_mHeightHSafe As Decimal Implements ITankConfigInfoHostView.mHeightHSafe, DalnoLix.HostSide.ITankConfigInfoHostView.mHeightHSafe
        Get
            Return fMaxSafeHeight
        End Get
    End Property
    ''' <summary>
    ''' Neither the high nor the low safe height is checked against the other or against fHeight, so
    ''' the values may be out of order.
    ''' </summary>
    Private ReadOnly Property ITankConfigInfoHostView_mHeightLSafe As Decimal Implements ITankConfigInfoHostView.mHeightLSafe, DalnoLix.HostSide.ITankConfigInfoHostView.mHeightLSafe
        Get
            Return fMinSafeHeight
        End Get
    End Property
End Class

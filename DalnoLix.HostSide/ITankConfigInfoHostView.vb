' Read-only configuration of one tank: its identity, assigned product, total and safe volumes and
' heights, volume-table version, status and an empty lock.
Imports DalnoLix.ShareModule

Public Interface ITankConfigInfoHostView
    ReadOnly Property mTankGID As Guid
    ReadOnly Property mTankName As String
    ReadOnly Property mTankIndex As Integer
    ReadOnly Property mProductGID As Guid
    ''' <summary>
    ''' Every volume and height limit is a non-nullable Decimal, so a configured tank always exposes
    ''' a number here, even if it is zero.
    ''' </summary>
    ReadOnly Property mVolumeAll As Decimal
    ReadOnly Property mVolumeHSafe As Decimal
    ReadOnly Property mVolumeLSafe As Decimal
    ReadOnly Property mVolumeZeroLevel As Decimal
    ReadOnly Property mHeightAll As Decimal
    ReadOnly Property mHeightHSafe As Decimal
    ReadOnly Property mHeightLSafe As Decimal
    ReadOnly Property mVolumeTableVersion As String
    ReadOnly Property mTankStatus As StatusEnum
    ReadOnly Property emptyLock As Boolean

End Interface

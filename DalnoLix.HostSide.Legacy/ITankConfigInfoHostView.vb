' Exposes one tank's configuration as read-only getters: identity and product, volume and height
' limits, volume table version and measure type.
Imports DalnoLix.ShareModuleV104

''' <remarks>This use readonly interface to strict the only xxxIns can change Data</remarks>
Public Interface ITankConfigInfoHostView

    Function getTankGID() As System.Guid
    Function getTankName() As String
    Function getTankIndex() As Integer
    Function getProductName() As String

    ''' <summary>
    ''' Capacity and limit figures are Decimal, the same type as the readings in the data view.
    ''' </summary>
    Function getVolumeAll() As Decimal
    Function getVolumeHSafe() As Decimal
    Function getVolumeLSafe() As Decimal
    Function getVolumeZeroLevel() As Decimal

    Function getHeightAll() As Decimal
    Function getHeightHSafe() As Decimal
    Function getHeightLSafe() As Decimal

    Function getVolumeTableVersion() As String
    Function getMeasureType() As String

End Interface

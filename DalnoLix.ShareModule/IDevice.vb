''' <summary>
''' Identifies a device by Guid and name, and reports its data Type.
''' </summary>
Public Interface IDevice
    Function getDeviceGID() As Guid
    Function getDeviceName() As String
    Function getDeviceDataType() As Type
End Interface

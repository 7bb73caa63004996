''' <summary>
''' Base Modbus CIU setting: whether value addresses begin at zero.
''' </summary>
Public Interface IModbusCIUBaseConfig
    Property valueAddressBeginZero As Boolean

End Interface

''' <summary>
''' Describes a Modbus request: an address, an item index range, a matching value address range and
''' the item list.
''' </summary>
Public Interface IModbusRequest

  Property mAddress As UShort

  Property mItemBeginIndex As UShort

  Property mItemEndIndex As UShort

  Property mBeginValueAddress As UShort

  Property mEndValueAddress As UShort

  Property mModbusItemList As List(Of ModbusItem)

End Interface

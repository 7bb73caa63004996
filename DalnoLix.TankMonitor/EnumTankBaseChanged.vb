''' <summary>
''' Kinds of change to a tank's base data; the values 1, 2 and 4 are distinct bits.
''' </summary>
Public Enum EnumTankBaseChanged
  tankBaseChanged = 1
  tankBaseRefDensityChanged = 2
  tankFettleChanged = 4
End Enum

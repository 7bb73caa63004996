' Kinds of tank data change; members without a value count on from the one before, so level is 10.
Imports Lorvinix.Utilities
Public Enum EnumTankChanged
  allDataChanged = 1
  flowChanged = 3
  StatusChanged = 4
  disconnectionChanged = 5
  multiTemChanged
  multiDensityChanged
  alertChanged
  PressChanged = 9
  level
End Enum

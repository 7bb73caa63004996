''' <summary>
''' Plain codes, not bit flags: tdc_all is just 14 (&amp;HE), not an Or of the other values.
''' </summary>
Public Enum EMTankDataChanged
    tdc_common = 1

    flowChanged = &H3

    StatusChanged = &H4

    disconnectionChanged = &H5

    multiTemChanged = &H6

    multiDensityChanged = &H7
    alertChanged = &H8
    PressChanged = &H9

    level = &HA

    temperature = &HB

    density = &HC

    stateSetChanged = &HD

    tdc_all = &HE

    extendCommand = &HF
    manualData = &H14
End Enum

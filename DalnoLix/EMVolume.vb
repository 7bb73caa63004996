Public Enum EMVolume
    'L
    vL = &H2

    'M3
    vM3 = &H4

    'Gallon
    vGallon = &H8

End Enum

Public Enum EMDensity
    'kg/m3
    dkg_m3 = 1

    't/m3
    dt_m3 = 2
End Enum

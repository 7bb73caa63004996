' Declares the unit enums shared by the unit settings, and every member of each enum is a single
' power-of-two bit, so members can be combined with Or and tested with And. EMUnitClass labels
' each member with an SRDescription resource key that is looked up through UnitConfigEntity. The
' flow enums each hold one member so far.
Imports Lorvinix.ShareModule

Public Enum EMVCF

    vcf = 1 << 0

End Enum


Public Enum EMVolumeUnit
    vL = 1 << 1
    vM3 = 1 << 2
    vGallon = 1 << 3
End Enum

''' <summary>
''' Weight values 1, 16, 32 and 64 do not collide with the volume values 2, 4 and 8, so a value
''' Or-ed from both enums can still be split back apart with And.
''' </summary>
Public Enum EMWeightUnit
    weTon = 1 << 0
    weKg = 1 << 4
    weGram = 1 << 5
    wePound = 1 << 6
End Enum

''' <summary>
''' Each class is its own bit, so a set of classes can be a mask: for example weight Or volume gives
''' 3, and (3 And volume) &lt;&gt; 0 tests for volume.
''' </summary>
Public Enum EMUnitClass

    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_weight")>
    weight = 1 << 0
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_volume")>
    volume = 1 << 1
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_length")>
    length = 1 << 2
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_density")>
    density = 1 << 3
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_temperature")>
    temperature = 1 << 4
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_pressure")>
    pressure = 1 << 5
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_none")>
    none = 1 << 6
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_weightFlow")>
    weightFlow = 1 << 7
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_volumeFlow")>
    volumeFlow = 1 << 8
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_levelFlow")>
    levelFlow = 1 << 9
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_molMass")>
    mol = 1 << 10
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_timeSpan")>
    timeSpan = 1 << 11
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_vcf")>
    vcf = 1 << 12
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_dcf")>
    dcf = 1 << 13
    '热值系数
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_heatCoefficient")>
    heatCoefficient = 1 << 14
    '百分比[0-100]
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_percent")>
    percent = 1 << 15
    '湿度(水含量)
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_moisture")>
    moisture = 1 << 16
    ''' <summary>
    ''' Highest bit in use, 1 &lt;&lt; 17 = 131072, which still fits in the Integer that backs the
    ''' enum.
    ''' </summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_GA")>
    uc_ga = 1 << 17
End Enum


Public Enum EMWeightFlowUnit

    fWeightT_h = 1 << 0

End Enum

Public Enum EMVolumeFlowUnit

    fVolumeM3_h = 1 << 0

End Enum

' Categories of quantity a configured unit belongs to, from weight and volume to flows, molar
' amount and time span. Each value is a distinct single bit, so a set of categories fits in one
' integer, and each carries an SRDescription key looked up against UnitConfigEntity.
Imports Lorvinix.ShareCodeLib
Public Enum EMUnitClass
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_weight")> _
    weight = &H1
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_volume")> _
    volume = &H2
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_length")> _
    length = &H4
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_density")> _
    density = &H8
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_temperature")> _
    temperature = &H10
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_pressure")> _
    pressure = &H20

    ''' <summary>
    ''' none is a real bit (&amp;H40), not zero, and sits between the basic categories and the flow
    ''' categories.
    ''' </summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_none")> _
    none = &H40


    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_weightFlow")> _
    weightFlow = &H80
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_volumeFlow")> _
    volumeFlow = &H100

    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_levelFlow")> _
    levelFlow = &H200

    ''' <summary>
    ''' The member is named mol while its resource key ends in molMass.
    ''' </summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_molMass")> _
    mol = &H400

    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_timeSpan")> _
    timeSpan = &H800
End Enum

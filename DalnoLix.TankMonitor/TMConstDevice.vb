Imports Lorvinix.Utilities
' A copy of the fuller EnumGaugeValueType in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' Every value is explicit, so reordering members changes nothing; 79 and 81 to 89 are
''' unassigned.
''' </summary>
Public Enum EnumGaugeValueType
  level = 1
  waterLevel = 2
  temperature = 3
  servoDensity = 4
  R0 = 5
  R1 = 6
  R2 = 7
  R3 = 8
  R4 = 9
  R5 = 10
  R6 = 11
  R7 = 12
  R8 = 13
  R9 = 14
  D0 = 15
  D1 = 16
  D2 = 17
  D3 = 18
  D4 = 19
  D5 = 20
  D6 = 21
  D7 = 22
  D8 = 23
  D9 = 24
  TP = 25
  U0 = 26
  U1 = 27
  U2 = 28
  U3 = 29
  U4 = 30
  U5 = 31
  U6 = 32
  U7 = 33
  U8 = 34
  U9 = 35
  UA = 36
  UB = 37
  UC = 38
  UD = 39
  UE = 40
  UF = 41
  V0 = 42
  V1 = 43
  V2 = 44
  V3 = 45
  V4 = 46
  V5 = 47
  V6 = 48
  V7 = 49
  V8 = 50
  V9 = 51
  VA = 52
  VB = 53
  VC = 54
  VD = 55
  VE = 56
  VF = 57
  MO = 58
  MK = 59
  MI = 60
  ES = 61
  P1 = 62
  P2 = 63
  P3 = 64
  QQ = 65
  DQ = 66
  SC = 67
  AP = 68
  AG = 69
  EP = 70
  I1 = 71
  I2 = 72
  I3 = 73
  EM = 74
  EH = 75
  EE = 76
  dobberLevel = 77
  measureDensity = 78
  ''' <summary>
  ''' A VB name cannot start with a digit, hence the underscore.
  ''' </summary>
  _3A = 80

  refDensity = 90
  vcf = 91
  gtov = 92
  hyCorrectionVol = 93
  tov = 94
  waterVolume = 95
  gov = 96
  gsv = 97
  tgsv = 98
  avaiableRoom = 99
  avaiableProduct = 100
  flow = 101
  massInAir = 102
  totalMass = 103
  obsDensity = 104
  obsTem = 105
End Enum
#End If
' A copy of the fuller EnumGaugeMission in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' Implicit numbering from 1: measureHalt is 16, and inserting a member shifts every later value.
''' </summary>
Public Enum EnumGaugeMission
  measureProgress = 1
  waterMeasureBegin
  waterMeasureEnd
  getErrorCodeBegin
  getErrorCodeEnd

  densityMeasureBegin
  densityMeasureEnd

  temMeasureBegin
  temMeasureEnd

  avgTemMeasureBegin
  avgTemMeasureEnd
  manualCommandMeasureBegin
  manualCommandMeasureEnd
  pressMeasureBegin
  pressMeasureEnd

  measureHalt

End Enum
#End If

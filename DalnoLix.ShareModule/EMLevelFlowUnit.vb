''' <summary>液位下降速度单位[EMLevelFlowUnit] = 
''' 【1】=mmh=以毫米每小时为单位
''' 1 "fLevelMM_h" "" 
'''</summary>
Public Enum EMLevelFlowUnit As Integer
    ''' <summary>毫米每小时(毫米每小时[EMLevelFlowUnit])
    ''' 【mmh】=mm_h=mmh
    ''' Enumerated value for Millimetres per hour.</summary>
    fLevelMM_h = 1

End Enum

''' <summary>密度单位[EMDensityUnit] = 
''' 【1】=c=以十进每立方米
''' 1 "dkg_m3" "十进每立方米" 
''' 2 "dt_m3" "吨每立方米" 
'''</summary>
Public Enum EMDensityUnit As Integer
    ''' <summary>十进每立方米(十进每立方米[EMDensityUnit])
    ''' 【d】=D=d
    ''' Enumerated value for decikilograms per cu.m.</summary>
    dkg_m3 = 1

    ''' <summary>吨每立方米(吨每立方米[EMDensityUnit])
    ''' 【t】=t=t
    ''' Enumerated value for tonnes per cu.m.</summary>
    dt_m3 = 2

End Enum

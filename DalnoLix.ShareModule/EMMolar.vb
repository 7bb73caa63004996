''' <summary>分子量(质量)单位[EMMolar] = 
''' 【1】=gg=以克/克分子为单位
''' 1 "m_g" "" 
'''</summary>
Public Enum EMMolar As Integer
    ''' <summary>克每克分子(克每克分子[EMMolar])
    ''' 【gg】=g_g=gg
    ''' Enumerated value for Grammes per gramme-mole.</summary>
    m_g = 1

End Enum

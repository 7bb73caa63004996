Public Enum EMWeight
    '吨
    weTon = &H1

    '千克
    weKg = &H10

    '克
    weGram = &H20
    '磅
    wePound = &H40
End Enum

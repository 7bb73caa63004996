''' <summary>
''' Message result states; the nonzero values are distinct single bits.
''' </summary>
Public Enum EMMessageStatus
    none = 0
    common = 1
    alarm = 2
    hasError = 4
    success = 8
    fail = 16
    
End Enum

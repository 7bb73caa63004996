''' <summary>
''' Three operation codes, add, delete and update, numbered zero to two.
''' </summary>
Public Enum DoType
    add = 0
    delete = 1
    update = 2
End Enum

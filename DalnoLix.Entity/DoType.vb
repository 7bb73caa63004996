''' <summary>
''' Names the three edit actions, add, delete and update, numbered 0 to 2.
''' </summary>
Public Enum DoType
    add = 0
    delete = 1
    update = 2
End Enum

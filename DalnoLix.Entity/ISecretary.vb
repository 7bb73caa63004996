''' <summary>
''' Load and save operations, each returning a Boolean result.
''' </summary>
Public Interface ISecretary
    Function load() As Boolean
    Function [save]() As Boolean
End Interface

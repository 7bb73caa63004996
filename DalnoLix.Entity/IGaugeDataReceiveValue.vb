''' <summary>
''' Exposes a named received value as an object or a decimal, with an array flag, array index and
''' Guid.
''' </summary>
Public Interface IGaugeDataReceiveValue
    Function getName() As String
    Function getValue() As Object
    Function getDecimalValue() As Decimal
    Function isArray() As Boolean
    Function getArrayIndex() As Integer
    Function getObjGID() As Guid
End Interface

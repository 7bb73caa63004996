''' <summary>
''' Untyped text/value pair for list binding. Equality, hashing and ordering all depend on the value
''' alone. Numeric values compare and hash by their Double value, so 2 and "2" are equal with equal
''' hashes. Other values compare by ToString with culture-sensitive ordering. A Nothing value sorts
''' first.
''' </summary>
Public Class ValueObject
    Implements IComparable
    Public Const displayMemeber As String = "text"
    Public Const valueMember As String = "theValue"
    Property text As String
    Property theValue As Object
    Public Overrides Function Equals(obj As Object) As Boolean
        Return CompareTo(obj) = 0
    End Function
    Public Overrides Function GetHashCode() As Integer
        If theValue Is Nothing Then Return (0)
        ' Hashing through Val matches CompareTo, where 2 and "2" are equal.
        If IsNumeric(theValue) Then Return (Val(theValue).GetHashCode())
        Return (StringComparer.CurrentCulture.GetHashCode(theValue.ToString))
    End Function
    Sub New(text1 As String, value1 As Object)
        text = text1
        theValue = value1
    End Sub

    Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
        If (obj Is Nothing) Then Return (-1)
        If TypeOf obj Is ValueObject Then
            Dim lObject As ValueObject = CType(obj, ValueObject)
            If (theValue Is Nothing AndAlso lObject.theValue Is Nothing) Then
                Return (0)
            End If
            If (IsNumeric(theValue) AndAlso IsNumeric(lObject.theValue)) Then
                ' Numeric values compare by their Double values.
                Return (Val(theValue).CompareTo(Val(lObject.theValue)))
            Else
                ' A Nothing value sorts before any non-null value; the reversed call gives 1.
                If theValue Is Nothing Then Return (-1)
                If lObject.theValue Is Nothing Then Return (1)
                Return (theValue.ToString.CompareTo(lObject.theValue.ToString))
            End If
        End If
        ' Any argument that is not a ValueObject gives -1, so Equals with another type is False.
        Return (-1)
    End Function

    Public Overrides Function ToString() As String
        Return text
    End Function
End Class

' Assigns a value to a property through reflection. For Double, Single, Int16, UInt16, UInt32,
' Integer, Boolean and Decimal targets, and their Nullable forms, the value is first coerced with
' Convert. A string or another numeric type can thus reach those properties. pIndex selects an
' element of an indexed property.
Imports System.Reflection
Public Class PropertyInfoHelper
    Public Shared Sub writePropertyValue(pInfo As PropertyInfo, pDataObject As Object, pValue As Object, pIndex As Nullable(Of Integer))
        Dim lIndex As Object() = Nothing
        ' The boxed index becomes a one-element argument array; ordinary properties get Nothing.
        If pIndex IsNot Nothing Then lIndex = New Object() {pIndex}
        With pInfo
            ' Nullable targets receive Nothing as is and a converted value otherwise. Convert maps
            ' Nothing to 0 or False for the others.
            If pValue Is Nothing AndAlso Nullable.GetUnderlyingType(.PropertyType) IsNot Nothing Then
                .SetValue(pDataObject, Nothing, lIndex)
            ElseIf .PropertyType Is GetType(Double) OrElse .PropertyType Is GetType(Nullable(Of Double)) Then
                ' A string "2.5" becomes the Double 2.5, which a Nullable(Of Double) property also
                ' accepts.
                .SetValue(pDataObject, Convert.ToDouble(pValue), lIndex)
            ElseIf .PropertyType Is GetType(Single) OrElse .PropertyType Is GetType(Nullable(Of Single)) Then
                .SetValue(pDataObject, Convert.ToSingle(pValue), lIndex)
            ElseIf .PropertyType Is GetType(Int16) OrElse .PropertyType Is GetType(Nullable(Of Int16)) Then
                .SetValue(pDataObject, Convert.ToInt16(pValue), lIndex)
            ElseIf .PropertyType Is GetType(UInt16) OrElse .PropertyType Is GetType(Nullable(Of UInt16)) Then
                .SetValue(pDataObject, Convert.ToUInt16(pValue), lIndex)
            ElseIf .PropertyType Is GetType(UInt32) OrElse .PropertyType Is GetType(Nullable(Of UInt32)) Then
                .SetValue(pDataObject, Convert.ToUInt32(pValue), lIndex)
            ElseIf .PropertyType Is GetType(Integer) OrElse .PropertyType Is GetType(Nullable(Of Integer)) Then
                ' Convert.ToInt32 rounds halves to even (2.5 to 2, 3.5 to 4) and throws
                ' OverflowException outside the Integer range.
                .SetValue(pDataObject, Convert.ToInt32(pValue), lIndex)
            ElseIf .PropertyType Is GetType(Boolean) OrElse .PropertyType Is GetType(Nullable(Of Boolean)) Then
                .SetValue(pDataObject, Convert.ToBoolean(pValue), lIndex)
            ElseIf .PropertyType Is GetType(Decimal) OrElse .PropertyType Is GetType(Nullable(Of Decimal)) Then
                .SetValue(pDataObject, Convert.ToDecimal(pValue), lIndex)
            Else
                ' Other types, including Int64 and Byte, get the value unconverted, so SetValue
                ' throws ArgumentException when the types do not match.
                .SetValue(pDataObject, pValue, lIndex)
            End If
        End With
    End Sub
End Class

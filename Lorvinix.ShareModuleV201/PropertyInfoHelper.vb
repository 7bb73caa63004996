Public Class PropertyInfoHelper
    ''' <summary>
    ''' Reflection SetValue does not widen types, so a boxed Integer into a Double property
    ''' throws. The value is therefore converted to the property's numeric or Boolean type
    ''' first, and nullable properties get the underlying type, or Nothing as is. Convert turns
    ''' Nothing into 0 or False for the others. Types not listed, such as
    ''' Long or Byte, get pValue unchanged.
    ''' </summary>
    Public Shared Sub writePropertyValue(ByVal pInfo As Reflection.PropertyInfo, ByVal pDataObject As Object, ByVal pValue As Object, ByVal pIndex As Integer?)
        ' pIndex is wrapped as a one-element index array for indexed properties, and left as
        ' Nothing for ordinary ones.
        Dim pIndexObj() As Object
        If pIndex IsNot Nothing Then
            pIndexObj = New Object() {pIndex}
        Else
            pIndexObj = Nothing
        End If
        With pInfo
            If pValue Is Nothing AndAlso Nullable.GetUnderlyingType(pInfo.PropertyType) IsNot Nothing Then
                .SetValue(pDataObject, Nothing, pIndexObj)
            ElseIf pInfo.PropertyType Is GetType(Double) OrElse
                pInfo.PropertyType Is GetType(Double?) Then
                pInfo.SetValue(pDataObject, Convert.ToDouble(pValue), pIndexObj)
            ElseIf pInfo.PropertyType Is GetType(Single) OrElse
                pInfo.PropertyType Is GetType(Single?) Then
                .SetValue(pDataObject, Convert.ToSingle(pValue), pIndexObj)
            ElseIf pInfo.PropertyType Is GetType(Short) OrElse
                pInfo.PropertyType Is GetType(Short?) Then
                .SetValue(pDataObject, Convert.ToInt16(pValue), pIndexObj)
            ElseIf pInfo.PropertyType Is GetType(UShort) OrElse
                pInfo.PropertyType Is GetType(UShort?) Then
                .SetValue(pDataObject, Convert.ToUInt16(pValue), pIndexObj)
            ElseIf pInfo.PropertyType Is GetType(UInt32) OrElse
                    pInfo.PropertyType Is GetType(UInt32?) Then
                .SetValue(pDataObject, Convert.ToUInt32(pValue), pIndexObj)
            ElseIf pInfo.PropertyType Is GetType(Int32) OrElse
                pInfo.PropertyType Is GetType(Int32?) Then
                .SetValue(pDataObject, Convert.ToInt32(pValue), pIndexObj)
            ElseIf pInfo.PropertyType Is GetType(Boolean) OrElse
                pInfo.PropertyType Is GetType(Boolean?) Then
                .SetValue(pDataObject, Convert.ToBoolean(pValue), pIndexObj)
            ElseIf pInfo.PropertyType Is GetType(Decimal) OrElse
                pInfo.PropertyType Is GetType(Decimal?) Then
                .SetValue(pDataObject, Convert.ToDecimal(pValue), pIndexObj)
            Else
                .SetValue(pDataObject, pValue, pIndexObj)
            End If
        End With
    End Sub

End Class

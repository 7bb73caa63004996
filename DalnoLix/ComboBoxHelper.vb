Public Class ComboBoxHelper

	''' <summary>
	''' 设置ComboBox的值
	''' </summary>
	''' <param name="pControl"></param>
	''' <param name="pValue"></param>
	''' <remarks></remarks>
	Public Shared Sub setValue(ByVal pControl As ComboBox, ByVal pValue As Object)
		' Nothing makes this a no-op.
		If pControl Is Nothing Then Exit Sub

		For i As Integer = 0 To pControl.Items.Count - 1
			Dim theItem = pControl.Items(i)
			' Only ValueObject items are matched and the first match wins. If none matches, the
			' current selection is left unchanged.
			If TypeOf theItem Is ValueObject AndAlso CType(theItem, ValueObject).theValue = pValue Then
				pControl.SelectedIndex = i
				Exit Sub
			End If
		Next
	End Sub

	''' <summary>
	''' 获取ComboBox的值
	''' </summary>
	''' <param name="pControl"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function getValue(ByVal pControl As ComboBox) As Object
		If pControl Is Nothing OrElse pControl.SelectedItem Is Nothing Then Return Nothing

		Dim theItem = pControl.SelectedItem
		If TypeOf theItem Is ValueObject Then
			Return CType(theItem, ValueObject).theValue
		Else
			' Plain items are returned as they are, so callers get either the wrapped value or the
			' raw item.
			Return pControl.SelectedItem
		End If

	End Function

End Class

''' <summary>
''' Assigns a DevComponents IntegerInput value after clamping it into MinValue..MaxValue, and does
''' nothing for a Nothing control.
''' </summary>
Public Class IntegerInputHelper
	Public Shared Sub setValue(ByVal pControl As DevComponents.Editors.IntegerInput, ByVal pNewValue As Integer)
		If pControl Is Nothing Then Exit Sub

		pControl.Value = Math.Min(pControl.MaxValue, Math.Max(pControl.MinValue, pNewValue))
	End Sub
End Class

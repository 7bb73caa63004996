''' <summary>
''' Sets a slider's value, clamped into its Minimum-to-Maximum range.
''' </summary>
Public Class SliderHelper
	Public Shared Sub setValue(ByVal pControl As DevComponents.DotNetBar.Controls.Slider, ByVal pNewValue As Integer)
		If pControl Is Nothing Then Exit Sub

		' With range 0 to 10, 15 becomes 10.
		pControl.Value = Math.Min(pControl.Maximum, Math.Max(pControl.Minimum, pNewValue))
	End Sub
End Class

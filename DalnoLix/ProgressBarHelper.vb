''' <summary>
''' Assigns a ProgressBar value clamped into Minimum..Maximum. The Double and Integer overloads
''' convert to Decimal and delegate to the Decimal version.
''' </summary>
Public Class ProgressBarHelper
	Public Shared Sub setValue(ByVal pControl As ProgressBar, ByVal pNewValue As Decimal)
		If pControl Is Nothing Then Exit Sub

		' The clamp is done in Decimal and CInt rounds afterwards, so 42.6 within 0..100 shows as
		' 43.
		pControl.Value = CInt(Math.Min(pControl.Maximum, Math.Max(pControl.Minimum, pNewValue)))

	End Sub

	Public Shared Sub setValue(ByVal pControl As ProgressBar, ByVal pNewValue As Double)
		setValue(pControl, CDec(pNewValue))
	End Sub

	Public Shared Sub setValue(ByVal pControl As ProgressBar, ByVal pNewValue As Integer)
		setValue(pControl, CDec(pNewValue))
	End Sub
End Class

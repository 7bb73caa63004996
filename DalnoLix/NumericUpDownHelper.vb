''' <summary>
''' Assigns a NumericUpDown value clamped into Minimum..Maximum, so out-of-range input never reaches
''' Value. The Double and Integer overloads convert to Decimal and delegate.
''' </summary>
Public Class NumericUpDownHelper
	Public Shared Sub setValue(ByVal pControl As NumericUpDown, ByVal pNewValue As Decimal)
		If pControl Is Nothing Then Exit Sub

		' For example, with a range of 0..100, 150 becomes 100 and -5 becomes 0.
		pControl.Value = Math.Min(pControl.Maximum, Math.Max(pControl.Minimum, pNewValue))
	End Sub

	Public Shared Sub setValue(ByVal pControl As NumericUpDown, ByVal pNewValue As Double)
		setValue(pControl, CDec(pNewValue))
	End Sub

	Public Shared Sub setValue(ByVal pControl As NumericUpDown, ByVal pNewValue As Integer)
		setValue(pControl, CDec(pNewValue))
	End Sub

End Class

' Keeps a control fixed to chosen edges of its form while the form resizes. BoxControl records the
' control's left and top and its gaps to the form's right and bottom edges, in twips, and Resize
' reapplies them after the form changes size. With both left and right set the control stretches
' horizontally, and with only right set it moves and keeps its width; top and bottom work the same
' way vertically. BoxControl must run before Resize.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class ControlAutoReSize
	'控件随窗体改变而改变大小
	Private myControl As System.Windows.Forms.Control
	Private myLngLeft As Integer
	Private myLngTop As Integer
	Private myLngRightNeed As Integer
	Private myLngBottomNeed As Integer
	Private mybLeft As Boolean
	Private mybTop As Boolean
	Private mybRight As Boolean
	Private mybBottom As Boolean

	''' <summary>
	''' A Nothing control returns the default False and stores nothing. The control must already be
	''' on a form, because SaveSize calls FindForm.
	''' </summary>
	Public Function BoxControl(ByVal x1 As System.Windows.Forms.Control, Optional ByRef bLeft As Boolean = True, Optional ByRef bTop As Boolean = True, Optional ByRef bRight As Boolean = True, Optional ByRef bBottom As Boolean = True) As Boolean
		If x1 Is Nothing Then Exit Function

		myControl = x1
		mybLeft = bLeft
		mybTop = bTop
		mybRight = bRight
		mybBottom = bBottom
		SaveSize(x1)
		BoxControl = True

	End Function
	Private Function SaveSize(ByVal x1 As System.Windows.Forms.Control) As Boolean

		myLngLeft = CInt(VB6.PixelsToTwipsX(x1.Left))
		myLngTop = CInt(VB6.PixelsToTwipsY(x1.Top))

		' The right gap is the form width minus (width + left). For example, a form 800 px wide
		' holding a control at left 100 with width 600 gives a gap of 100 px, which is stored as
		' twips.
		myLngRightNeed = CInt(VB6.PixelsToTwipsX(x1.FindForm.Width) - (VB6.PixelsToTwipsX(x1.Width) + VB6.PixelsToTwipsX(x1.Left)))
		myLngBottomNeed = CInt(VB6.PixelsToTwipsY(x1.FindForm.Height) - (VB6.PixelsToTwipsY(x1.Height) + VB6.PixelsToTwipsY(x1.Top)))
	End Function
	Public Function Resize() As Boolean
		' An error in any statement is skipped, and the following statements still run.
		On Error Resume Next
		If mybLeft Then myControl.Left = CInt(VB6.TwipsToPixelsX(myLngLeft))
		If mybTop Then myControl.Top = CInt(VB6.TwipsToPixelsY(myLngTop))
		If mybRight Then
			If mybLeft Then
				' The new width is the form width minus left minus gap, so in the example above a
				' form widened to 900 px gives the control a width of 700 px.
				myControl.Width = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(myControl.FindForm.Width) - myLngLeft - myLngRightNeed))
			Else
				' With only the right edge fixed, left is set to the form width minus the width
				' minus the gap, so the control slides and keeps its size.
				myControl.Left = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(myControl.FindForm.Width) - VB6.PixelsToTwipsX(myControl.Width) - myLngRightNeed))
			End If
		End If
		If mybBottom Then
			If mybTop Then
				' The vertical case uses the same arithmetic with top and the bottom gap.
				myControl.Height = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(myControl.FindForm.Height) - myLngTop - myLngBottomNeed))
			Else
				myControl.Top = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(myControl.FindForm.Height) - VB6.PixelsToTwipsY(myControl.Height) - myLngBottomNeed))
			End If
		End If
	End Function
End Class

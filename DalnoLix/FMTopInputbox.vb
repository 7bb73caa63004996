''' <summary>
''' Implements a small text-input dialog. The caller sets mCaption and mLable before showing it. OK
''' stores the trimmed input in mResult and closes with DialogResult.OK, while Cancel closes with
''' Cancel and leaves mResult untouched.
''' </summary>
Public Class FMTopInputbox

	Public Property mResult As String		'结果
	Public Property mCaption As String		'窗体标题
	Public Property mLable As String		'提示标签

	Private Sub xOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK.Click
		Me.mResult = xInput.Text.Trim
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub

	Private Sub xCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub FMTopInputbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' An empty or unset caption or label keeps the text set in the designer.
		If Not String.IsNullOrEmpty(mCaption) Then
			Me.Text = mCaption
		End If
		If Not String.IsNullOrEmpty(mLable) Then
			xLable.Text = mLable
		End If
	End Sub
End Class

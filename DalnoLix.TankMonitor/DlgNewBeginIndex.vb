''' <summary>
''' Modal dialog for editing a start index: the caller presets mIndex, the load handler copies it
''' into xIndex, and OK stores the chosen value back.
''' </summary>
Public Class DlgNewBeginIndex
    Property mIndex As Integer
    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        mIndex = Convert.ToInt32(xIndex.Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DlgNewBeginIndex_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        xIndex.Value = mIndex
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class

''' <summary>
''' Column picker that shows each entry of the caller's arrCols as a checked item and edits that
''' same list in place. On OK it removes every checked header, leaving only the unchecked ones, and
''' stays open until at least one item is checked. Cancel leaves the list untouched.
''' </summary>
Public Class FrmColShowSelect
    Public arrCols As Collections.ArrayList = Nothing
    Private Sub FrmColShowSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If arrCols IsNot Nothing Then
            Dim clName As String
            For i As Integer = 0 To arrCols.Count - 1
                clName = arrCols(i).ToString
                Chblist.Items.Add(clName, True)
            Next
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim flag As Integer = 0
        Dim clName As String
        For Each clName In Chblist.CheckedItems
            flag = 1
            arrCols.Remove(clName)
        Next
        If flag = 0 Then
            MsgBox("请您至少选择一列", MsgBoxStyle.OkOnly, Application.ProductName)
            Return
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class

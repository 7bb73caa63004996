' Dialog that stores the amendment mode chosen by the checked option in a public field, then
' closes with OK so the caller can read it.
Imports DalnoLix.Entity

Public Class FMLPAmendmentGuide

    Public mLPAmendmentType As EMLPAmendmentMode = EMLPAmendmentMode.MLP
    Private Sub xOK_Click(sender As System.Object, e As System.EventArgs) Handles xOK.Click
        ' If no option is checked, the field keeps its earlier value, which starts as MLP.
        If xSimpleMode.Checked Then
            mLPAmendmentType = 1
        ElseIf xActiveMode.Checked Then
            mLPAmendmentType = 2
        ElseIf xLPAmendmentMode.Checked Then
            mLPAmendmentType = 4
        End If
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub


End Class

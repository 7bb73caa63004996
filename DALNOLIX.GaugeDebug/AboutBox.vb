''' <summary>
''' 关于：程序名称、版本、版权和说明，取自程序集信息(My.Application.Info)
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every label is filled from the assembly attributes, so changing those attributes changes
        ' this dialog without touching the form.
        With My.Application.Info
            Me.Text = "关于 " & .Title
            Me.LabelProductName.Text = .ProductName
            Me.LabelVersion.Text = "版本 " & .Version.ToString
            Me.LabelCopyright.Text = .Copyright
            Me.LabelCompanyName.Text = .CompanyName
            Me.TextBoxDescription.Text = .Description
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class

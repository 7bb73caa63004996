''' <summary>
''' Fills an Office2007-style About dialog from the running assembly's metadata when the form loads.
''' The caption joins a localized prefix resource with the application title. When the title is
''' empty, it uses the assembly name without its extension instead. The version and two fixed
''' numbers are appended to the text the designer placed in their labels rather than replacing it.
''' Clicking the link label opens a fixed web address through Process.Start.
''' </summary>
Public NotInheritable Class DlgAbout
    Inherits DevComponents.DotNetBar.Office2007Form

    Private _index As Integer = 0
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    Private Sub DlgAbout_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim mTitle As String
        If My.Application.Info.Title <> "" Then
            mTitle = My.Application.Info.Title
        Else
            mTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = My.Resources.rsAbout & " " & mTitle
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = LabelVersion.Text & My.Application.Info.Version.ToString
        xDBFileVersion.Text = xDBFileVersion.Text + CStr(149)
        xSoftDogVersion.Text = xSoftDogVersion.Text + CStr(400)
        LabelCopyright.Text = My.Application.Info.Copyright
        TextBoxDescription.Text = My.Application.Info.Description
        LinkLabel1.Text = "https://vendor.example/lng-default/"
    End Sub

    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub LogoPictureBox_Click(sender As System.Object, e As System.EventArgs) Handles LogoPictureBox.Click
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://vendor.example/lng-default/")
    End Sub
End Class

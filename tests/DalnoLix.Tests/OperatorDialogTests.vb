''' <summary>
''' The operator dialog and the password dialog, opened as the operator form and the main window
''' open them.
''' </summary>
<Collection("Base")>
Public Class OperatorDialogTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    ''' <summary>
    ''' An operator of a position whose name starts another position's name, listed before it, keeps
    ''' the position when only the phone number is changed.
    ''' </summary>
    <Fact>
    Public Sub OperatorKeepsAPositionWhoseNameStartsAnother()
        addDepartment("M13值班长", {})
        addDepartment("M13值班", {})
        addOperator("m13op", "pw", "M13值班")
        Using lForm As New FrmOperatorsModify
            lForm.mUserData = New MaxUserDA().getUserByName("m13op")
            Using lDriver As New FormDriver(Of FrmOperatorsModify)(
                Sub(pForm, pCount)
                    typeInto(ctl(Of TextBox)(pForm, "xPhone"), "13800000013")
                    click(ctl(Of Button)(pForm, "btnOK"))
                End Sub)
                Assert.Equal(DialogResult.OK, lForm.ShowDialog())
            End Using
            Assert.Equal("M13值班", lForm.mUserData.fUserGroup)
        End Using
    End Sub

    ''' <summary>
    ''' A new password whose confirmation differs in letter case only is refused.
    ''' </summary>
    <Fact>
    Public Sub NewPasswordMustBeConfirmedInTheSameCase()
        Using lForm As New DlgPassword
            Dim lResult As DialogResult
            drive(Of DlgPassword)(Sub() lResult = lForm.ShowDialog(),
                Sub(pForm)
                    pForm.txtPws1.Text = "pw"
                    pForm.txtPws2.Text = "Secret2"
                    pForm.txtPws3.Text = "secret2"
                    click(pForm.OKButton)
                End Sub)
            Assert.NotEqual(DialogResult.OK, lResult)
            Assert.Null(lForm.NewPassword)
        End Using
    End Sub
End Class

''' <summary>
''' The licence view shows the licence handed to the controller; a registration code entered
''' from there is refused (no decoding is in the program's files) and the dialog comes back until
''' the user cancels. Handed licence data is checked for its end date and grants its modules and edition.
''' </summary>
<Collection("Base")>
Public Class LicenceTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    <Fact>
    Public Sub LicenceViewShowsTheTrialAndRefusesTheCodeEnteredThere()
        Dim lControler As SNControler = MyHub.mBase.mSNControler
        Dim lKept As SNData = lControler.mSNData
        lControler.mSNData = BaseFixture.createLicence(False, Date.Today.AddDays(30))
        Dim lInfos As New List(Of String)
        Try
            Using lView As New FrmSNView, lDriver As New FormDriver(Of FrmSN)(
                Sub(pForm, pCount)
                    lInfos.Add(ctl(Of Control)(pForm, "labHelp").Text)
                    If pCount = 1 Then
                        ctl(Of RadioButton)(pForm, "xFromInput").Checked = True
                        ctl(Of TextBox)(pForm, "txtRegCode").Text = "0123-4567-89AB-CDEF"
                        click(ctl(Of Button)(pForm, "btnOK"))
                    Else
                        click(ctl(Of Button)(pForm, "btnCancel"))
                    End If
                End Sub)
                lView.Show()
                Application.DoEvents()
                Assert.Equal("test", ctl(Of TextBox)(lView, "txtUserID").Text)
                Assert.Equal("专业版(试用版)", ctl(Of TextBox)(lView, "txtAuth").Text)
                Assert.Equal(Date.Today.AddDays(30).ToLongDateString, ctl(Of TextBox)(lView, "txtEndTime").Text)
                click(ctl(Of Button)(lView, "xButtonModify"))
                Assert.Equal(2, lDriver.mCount)
                ' The licence stays as it was.
                Assert.Equal("TEST", ctl(Of TextBox)(lView, "txtSN").Text)
                lView.Close()
            End Using
            Assert.Contains("注册码无效", lInfos(1))
        Finally
            lControler.mSNData = lKept
        End Try
    End Sub

    <Fact>
    Public Sub HandedLicenceIsCheckedForItsEndDate()
        Dim lControler As New SNControler
        lControler.mSNData = BaseFixture.createLicence(False, Date.Today.AddDays(-1))
        Assert.False(lControler.init())
        Assert.False(lControler.haveModule(ExtendModuleEnum.tankMonitor))
        lControler.mSNData = BaseFixture.createLicence(False, Date.Today.AddDays(10))
        Assert.True(lControler.init())
        Assert.True(lControler.haveModule(ExtendModuleEnum.tankMonitor))
        Assert.False(lControler.haveModule(ExtendModuleEnum.tankMonitorLNG))
        Assert.False(lControler.lessProfessional())
        Assert.Contains("试用版", lControler.mAuthorizationInfo)
    End Sub
End Class

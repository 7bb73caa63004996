''' <summary>
''' M2: the licence controller. A registration code is refused (no decoding is in the program's
''' files), so the registration dialog comes back until the user cancels and init fails; licence
''' data handed to the controller is checked for its end date and grants its modules and edition.
''' </summary>
<Collection("Base")>
Public Class LicenceTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    <Fact>
    Public Sub EnteredCodeIsRefusedAndStartStops()
        Dim lControler As New SNControler
        Dim lInfos As New List(Of String)
        Using lDriver As New FormDriver(Of FrmSN)(
            Sub(pForm, pCount)
                lInfos.Add(ctl(Of Control)(pForm, "labHelp").Text)
                If pCount = 1 Then
                    ctl(Of RadioButton)(pForm, "xFromInput").Checked = True
                    ctl(Of TextBox)(pForm, "txtRegCode").Text = "0123-4567-89AB-CDEF"
                    ctl(Of Button)(pForm, "btnOK").PerformClick()
                Else
                    ctl(Of Button)(pForm, "btnCancel").PerformClick()
                End If
            End Sub)
            Assert.False(lControler.init())
            Assert.Equal(2, lDriver.mCount)
        End Using
        Assert.Contains("注册码无效", lInfos(1))
        Assert.Null(lControler.mSNData)
        Assert.False(lControler.haveModule(ExtendModuleEnum.tankMonitor))
        Assert.True(lControler.lessProfessional())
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

''' <summary>
''' The start. Without a licence the registration dialog comes and the start stops; behind the
''' check the start goes on to the main window, its option pages and the plug-in manager.
''' </summary>
<Collection("Main")>
Public Class StartTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    <Fact>
    Public Sub StartGoesOnBehindTheLicenceToTheMainWindow()
        Assert.True(_Main.mStartResult.isTrue, _Main.mStartResult.mInfo)
        Assert.False(GlobalManager.mSystemBegin)
        Assert.True(_Main.mMainForm.mInitResult.isTrue)
        Assert.Equal(GlobalManager.getCurrentVersion(), DalnoLix.MyHub.mBase.mGlobalProperty.mApplicationVersion)
        Assert.IsType(Of PluginsManager)(DalnoLix.MyHub.mBase.mPluginManager)
        _Main.mMainForm.Show()
        Application.DoEvents()
        Assert.True(_Main.mMainForm.mLoadResult.isTrue)
    End Sub

    <Fact>
    Public Sub StartStopsAtTheRegistrationDialogWithoutLicence()
        Dim lKept As SNControler = DalnoLix.MyHub.mBase.mSNControler
        Try
            DalnoLix.MyHub.mBase.mSNControler = New SNControler
            Dim lResult As Lorvinix.ShareModule.SuccessFailResult = Nothing
            Using lDriver As New FormDriver(Of FrmSN)(Sub(pForm, pCount) ctl(Of Button)(pForm, "btnCancel").PerformClick())
                lResult = GlobalManager.systemInit()
                Assert.Equal(1, lDriver.mCount)
            End Using
            Assert.True(lResult.isFalse)
        Finally
            DalnoLix.MyHub.mBase.mSNControler = lKept
        End Try
    End Sub
End Class

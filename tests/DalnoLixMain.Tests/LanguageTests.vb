Imports Lorvinix.Multilingual

''' <summary>
''' The language chosen on the options' View page is the program's language from its next start:
''' the program saves it (MultilingualConfig.json in its folder) and restarts; the start applies it
''' and the new main window speaks it.
''' </summary>
<Collection("Main")>
Public Class LanguageTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    ''' <summary>
    ''' The language picked on the View page of the options (from the main window's item), confirmed
    ''' with OK: the program flags its restart.
    ''' </summary>
    Private Sub chooseLanguage(pLanguage As EMLanguage)
        DalnoLix.MyHub.mBase.mRestartFlag = False
        drive(Of DalnoLix.FrmOptionView)(
            Sub() click(_Main.mMainForm.mnuSystemMyOption),
            Sub(pForm)
                Dim lTabs = pForm.Controls.OfType(Of TabControl)().Single
                lTabs.SelectedTab = lTabs.TabPages.Cast(Of TabPage).Single(Function(p) TypeOf p.Controls(0) Is UCOptionView)
                Dim lLanguage = ctl(Of ComboBox)(pForm, "xLanguage")
                Assert.True(waitFor(Function() lLanguage.Items.Count > 0, 5), "the View page did not load")
                Assert.True(lLanguage.Visible)
                pick(lLanguage, pLanguage)
                click(item(Of Button)(pForm, "btnOK"))
            End Sub)
        Assert.True(DalnoLix.MyHub.mBase.mRestartFlag)
    End Sub

    ''' <summary>
    ''' The program's start again as a restart runs it (its environment with the language, then a
    ''' new main window), and the caption of the main window's System configuration tab.
    ''' </summary>
    Private Shared Function restartAndReadTheRibbon() As String
        GlobalManager.systemEnviomentInit().throwIfFalse()
        Using lMain As New FMMain
            Return lMain.xRibbonTabSystemConfig.Text
        End Using
    End Function

    <Fact>
    Public Sub ChosenLanguageIsShownAfterTheRestart()
        _Main.loginAs("l31user", "pw31", "L31")
        ' The program runs from its folder, where it keeps its language setting.
        Dim lFolder As String = IO.Directory.GetCurrentDirectory()
        Dim lConfig As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MultilingualConfig.json")
        Dim lConfigBefore As String = IO.File.ReadAllText(lConfig)
        Dim lUICulture = Threading.Thread.CurrentThread.CurrentUICulture, lCulture = Threading.Thread.CurrentThread.CurrentCulture
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Try
            chooseLanguage(EMLanguage.en)
            Assert.Equal("System", restartAndReadTheRibbon())
            chooseLanguage(EMLanguage.cn)
            Assert.Equal("系统配置", restartAndReadTheRibbon())
        Finally
            ' The setting, the program's language object and the thread's culture as they were.
            IO.File.WriteAllText(lConfig, lConfigBefore)
            GlobalManager.systemEnviomentInit()
            IO.Directory.SetCurrentDirectory(lFolder)
            Threading.Thread.CurrentThread.CurrentUICulture = lUICulture
            Threading.Thread.CurrentThread.CurrentCulture = lCulture
            DalnoLix.MyHub.mBase.mRestartFlag = False
        End Try
    End Sub
End Class

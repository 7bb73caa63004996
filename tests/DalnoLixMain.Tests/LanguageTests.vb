Imports Lorvinix.Multilingual

''' <summary>
''' The language that the program's language setting (MultilingualConfig.json in its folder) names is
''' the program's language from its start: the start applies it and the new main window speaks it.
''' </summary>
<Collection("Main")>
Public Class LanguageTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    ''' <summary>
    ''' The language written to the setting as the program writes it (its own language object, read
    ''' from the working folder as the program reads it, saved).
    ''' </summary>
    Private Shared Sub setLanguage(pLanguage As EMLanguage)
        Dim lHelper As New MultilingualHelper()
        lHelper.mConfig.mLanguageEM = pLanguage
        lHelper.saveConfig().throwIfFalse()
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

    ''' <summary>
    ''' en in the setting: the started program's ribbon reads "System"; cn: "系统配置".
    ''' </summary>
    <Fact>
    Public Sub ConfiguredLanguageIsShownFromTheStart()
        ' The program runs from its folder, where it keeps its language setting.
        Dim lFolder As String = IO.Directory.GetCurrentDirectory()
        Dim lConfig As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MultilingualConfig.json")
        Dim lConfigBefore As String = IO.File.ReadAllText(lConfig)
        Dim lUICulture = Threading.Thread.CurrentThread.CurrentUICulture, lCulture = Threading.Thread.CurrentThread.CurrentCulture
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Try
            setLanguage(EMLanguage.en)
            Assert.Equal("System", restartAndReadTheRibbon())
            setLanguage(EMLanguage.cn)
            Assert.Equal("系统配置", restartAndReadTheRibbon())
        Finally
            ' The setting, the program's language object and the thread's culture as they were.
            IO.File.WriteAllText(lConfig, lConfigBefore)
            GlobalManager.systemEnviomentInit()
            IO.Directory.SetCurrentDirectory(lFolder)
            Threading.Thread.CurrentThread.CurrentUICulture = lUICulture
            Threading.Thread.CurrentThread.CurrentCulture = lCulture
        End Try
    End Sub
End Class

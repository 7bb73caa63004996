Imports System.IO
Imports System.Reflection
Imports Newtonsoft.Json.Linq
Imports DalnoLix.Extends.TallaRex

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program started as GlobalManager.Main starts it (splash aside), behind the licence check (the
''' test hands the licence controller its own decoded licence data), with the plug-in in Plugins\
''' beside it, switched on in the local register, its settings in the database pointing at the
''' liquid-level stand-in (stubs/LiquidLevelService) that the fixture starts on a free loopback port,
''' and tanks in the database for the tank monitor.
''' </summary>
Public Class PluginFixture
    Inherits DatabaseFixture
    Implements IDisposable

    Public Const cProduct As String = "DalnoLix.Extends.TallaRex"
    Public Const cWarehouseCode As String = "DLX-01"
    Public ReadOnly mServicePort As Integer
    Public ReadOnly mServiceUrl As String
    Public ReadOnly mServiceData As String = Path.Combine(Path.GetTempPath(), "liquid-level-tests-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly mStartResult As SuccessFailResult
    Public ReadOnly mMessages As New List(Of String)
    Private ReadOnly _Service As Process

    Public Sub New()
        MyBase.New()
        ' The liquid-level service stand-in.
        mServicePort = freePort()
        mServiceUrl = String.Format("http://127.0.0.1:{0}/myservcices/servicebeanPort", mServicePort)
        Dim lInfo As New ProcessStartInfo("dotnet", String.Format("""{0}"" {1} ""{2}""", Path.Combine(mRoot, "out-stubs", "LiquidLevelService", "LiquidLevelService.dll"), mServicePort, mServiceData))
        lInfo.UseShellExecute = False
        lInfo.RedirectStandardError = True
        _Service = Process.Start(lInfo)
        _Service.BeginErrorReadLine()
        connectTo(mServicePort, 30).Dispose()

        ' The database, the setup guide done, the licence data, the tanks.
        useTheUpgradedDatabase()
        chooseModule(ExtendModuleEnum.tankMonitor, True)
        MyHub.mBase.mSNControler.mSNData = createLicence()
        TankSetup.addTanks(Me)

        ' The plug-in where the program looks for it, switched on as the add-ins option page saves it.
        Dim lPlugins As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plugins")
        Directory.CreateDirectory(lPlugins)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, cProduct & ".dll"), Path.Combine(lPlugins, cProduct & ".dll"), True)
        Dim lRegister As New LocalRegisterAccess
        lRegister.init()
        lRegister.setValue(lRegister.mAddInsRegKey, cProduct, Boolean.TrueString)

        ' The program's start (GlobalManager and MyHub.mMainForm are the program's own); it reads its
        ' language setting (MultilingualConfig.json) from the working folder.
        Dim lFolder As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Try
            callProgram("systemEnviomentInit").throwIfFalse()
        Finally
            Directory.SetCurrentDirectory(lFolder)
        End Try
        Dim lMainForm As New DalnoLix.Main.FMMain
        mProgramForm = lMainForm
        lMainForm.createFormHandle()
        callProgram("systemInit").throwIfFalseOrNothing()
        lMainForm.initMyControls().throwIfFalse()

        ' Site settings, and the plug-in's own settings stored as it stores them: both addresses at
        ' the stand-in, the export switched on.
        MyHub.mBase.mGlobalProperty.mSystemConfigOK = True
        MyHub.mBase.mGlobalProperty.mWarehouseCode = cWarehouseCode
        MyHub.mBase.mGlobalProperty.save()
        Dim lProperty As New MyProperty
        lProperty.init()
        lProperty.mRealExportURL = mServiceUrl
        lProperty.mDailyExportURL = mServiceUrl
        lProperty.mExporDisable = False
        lProperty.save()

        AddHandler MyHub.mBase.mMessageCenter.eNewMessage, Sub(s, e)
                                                               SyncLock mMessages
                                                                   mMessages.Add(e.mMessage.mMessage)
                                                               End SyncLock
                                                           End Sub
        mStartResult = callProgram("systemBegin")
    End Sub

    ''' <summary>
    ''' Licence data as a decoded code would give it: 3 operators, professional, the tank monitor.
    ''' </summary>
    Public Shared Function createLicence() As SNData
        Dim lData As New SNData With {.sn = "TEST", .userID = "test", .userNumber = 3, .mOfficial = True, .mEndTime = Date.Today.AddYears(1), .mFunction = EnumSNFunction.professional}
        lData.mOrderModuleData.Add(ExtendModuleEnum.tankMonitor, 1)
        Return lData
    End Function

    ''' <summary>
    ''' The plug-in as the program's loader registered it.
    ''' </summary>
    Public ReadOnly Property mPlugin As PluginMain
        Get
            Return CType(MyHub.mBase.myOuterExtend.Values.Single(), PluginMain)
        End Get
    End Property

    Public ReadOnly Property mMainForm As DalnoLix.Main.FMMain
        Get
            Return CType(DalnoLix.MyHub.globalMainForm, DalnoLix.Main.FMMain)
        End Get
    End Property

    ''' <summary>
    ''' The requests the stand-in stored for an operation, oldest first (the arg0 JSON of each).
    ''' </summary>
    Public Function received(pOperation As String) As List(Of JObject)
        Dim lFile As String = Path.Combine(mServiceData, "received.jsonl")
        Dim lList As New List(Of JObject)
        If Not File.Exists(lFile) Then Return lList
        For Each lLine As String In File.ReadAllLines(lFile)
            Dim lObj As JObject = JObject.Parse(lLine)
            If CStr(lObj("operation")) = pOperation Then lList.Add(CType(lObj("arg0"), JObject))
        Next
        Return lList
    End Function

    Private Sub disposeFixture() Implements IDisposable.Dispose
        Try
            Dim lRegister As New LocalRegisterAccess
            lRegister.init()
            lRegister.setValue(lRegister.mAddInsRegKey, cProduct, Boolean.FalseString)
        Catch ex As Exception
        End Try
        Try
            If Not _Service.HasExited Then _Service.Kill()
            _Service.WaitForExit(5000)
        Catch ex As Exception
        End Try
        Try
            Directory.Delete(mServiceData, True)
        Catch ex As Exception
        End Try
        MyBase.Dispose()
    End Sub
End Class

<CollectionDefinition("Plugin")>
Public Class PluginCollection
    Implements ICollectionFixture(Of PluginFixture)
End Class

Imports System.ComponentModel
Imports Lorvinix.ShareModule

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program started as GlobalManager.Main starts it (splash aside), behind the licence check: a
''' test database on the SQL Server stand-in, upgraded to the current version, the setup guide done
''' on this computer, and the licence controller handed the test's own decoded licence data.
''' </summary>
Public Class MainFixture
    Inherits DatabaseFixture

    Public ReadOnly mStartResult As SuccessFailResult

    Public Sub New()
        MyBase.New()
        DalnoLix.MyHub.mBase.connectionString = mConnectionString
        Dim lUpdate As New DBUpdate
        If lUpdate.needUpdate(mConnectionString) Then lUpdate.updateDB(New BackgroundWorker With {.WorkerReportsProgress = True})
        Dim lRegister As New LocalRegisterAccess
        lRegister.init()
        lRegister.setValue("Init", "appConfigGuide", "guideOver")
        DalnoLix.MyHub.mBase.mSNControler.mSNData = createLicence()

        ' The program reads its language setting (MultilingualConfig.json) from the working folder.
        Dim lFolder As String = IO.Directory.GetCurrentDirectory()
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Try
            GlobalManager.systemEnviomentInit().throwIfFalse()
        Finally
            IO.Directory.SetCurrentDirectory(lFolder)
        End Try
        DalnoLix.Main.MyHub.mMainForm = New FMMain
        DalnoLix.Main.MyHub.mMainForm.createFormHandle()
        GlobalManager.systemInit().throwIfFalseOrNothing()
        DalnoLix.Main.MyHub.mMainForm.initMyControls().throwIfFalse()
        mStartResult = GlobalManager.systemBegin()
    End Sub

    ''' <summary>
    ''' Licence data as a decoded code would give it: 3 operators, professional, the tank monitor.
    ''' </summary>
    Public Shared Function createLicence() As SNData
        Dim lData As New SNData With {.sn = "TEST", .userID = "test", .userNumber = 3, .mOfficial = True, .mEndTime = Date.Today.AddYears(1), .mFunction = EnumSNFunction.professional}
        lData.mOrderModuleData.Add(ExtendModuleEnum.tankMonitor, 1)
        Return lData
    End Function

    Public ReadOnly Property mMainForm As FMMain
        Get
            Return DalnoLix.Main.MyHub.mMainForm
        End Get
    End Property
End Class

<CollectionDefinition("Main")>
Public Class MainCollection
    Implements ICollectionFixture(Of MainFixture)
End Class

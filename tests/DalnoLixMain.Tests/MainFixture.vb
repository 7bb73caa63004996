Imports Lorvinix.ShareModule

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program started as GlobalManager.Main starts it (splash aside), behind the licence check: a
''' test database on the SQL Server stand-in, upgraded to the current version, the setup guide done
''' on this computer, and the licence controller handed the test's own decoded licence data.
''' </summary>
Public Class MainFixture
    Inherits DatabaseFixture
    Implements IDisposable

    Public ReadOnly mStartResult As SuccessFailResult
    ''' <summary>
    ''' What the fixture undoes when the tests end (register values, copied folders).
    ''' </summary>
    Private ReadOnly _Undo As New List(Of Action)

    Public Sub New()
        MyBase.New()
        useTheUpgradedDatabase()
        ' The add-in TellaRen: the pipeline and the add-in where the program looks for them (its
        ' start folder).
        usePipeline(Application.StartupPath)
        ' The add-in switched on, and the tank monitor selected to run on this computer (the add-in
        ' works on its tank farm); both as they were again when the tests end.
        chooseModule(ExtendModuleEnum.tankMonitor, True)
        Dim lRegister As New LocalRegisterAccess
        lRegister.init()
        Dim lAddInBefore As Object = lRegister.getValue(lRegister.mAddInsRegKey, "TellaRen", Boolean.FalseString)
        lRegister.setValue(lRegister.mAddInsRegKey, "TellaRen", True)
        _Undo.Add(Sub() lRegister.setValue(lRegister.mAddInsRegKey, "TellaRen", lAddInBefore))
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
    ''' Copies the built pipeline (out/Pipeline) and the add-ins (out/AddIns) into the folder; the
    ''' folders that were not there before go again when the tests end.
    ''' </summary>
    Private Sub usePipeline(pFolder As String)
        Dim lCopied As New List(Of String)
        For Each lName In {"Pipeline", "AddIns"}
            Dim lTarget As String = IO.Path.Combine(pFolder, lName)
            If Not IO.Directory.Exists(lTarget) Then lCopied.Add(lTarget)
            copyFolder(IO.Path.Combine(mRoot, "out", lName), lTarget)
        Next
        ' The add-in's report files (out/Reports): it reads them from the program's folder, which
        ' here, without an entry program, is its own.
        copyFolder(IO.Path.Combine(mRoot, "out", "Reports"), IO.Path.Combine(pFolder, "AddIns", "TellaRen", "Reports"))
        _Undo.Add(Sub()
                      For Each lTarget In lCopied
                          IO.Directory.Delete(lTarget, True)
                      Next
                  End Sub)
    End Sub

    ''' <summary>
    ''' The program shuts down as it does when its window closes (add-ins, modules, user), then the
    ''' fixture undoes what it set up.
    ''' </summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        GlobalManager.systemClose()
        For Each lUndo In _Undo
            Try
                lUndo()
            Catch ex As Exception
            End Try
        Next
        MyBase.Dispose()
    End Sub

    Private Shared Sub copyFolder(pFrom As String, pTo As String)
        IO.Directory.CreateDirectory(pTo)
        For Each lFile In IO.Directory.GetFiles(pFrom)
            IO.File.Copy(lFile, IO.Path.Combine(pTo, IO.Path.GetFileName(lFile)), True)
        Next
        For Each lDir In IO.Directory.GetDirectories(pFrom)
            copyFolder(lDir, IO.Path.Combine(pTo, IO.Path.GetFileName(lDir)))
        Next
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

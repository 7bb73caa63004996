Imports System.AddIn.Hosting
Imports System.Collections.ObjectModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The add-in as a host starts it: the pipeline and add-in folders copied from out/ into a folder of
''' the test's own, the stores rebuilt, TellaRen found and activated, its settings exported, and
''' addInInit/addInStart with a fake host (three tanks) whose database is a new one on the SQL Server
''' stand-in, made from the base schema. Message boxes are answered (and recorded) by mMessages.
''' </summary>
Public Class AddInFixture
    Implements IDisposable

    Public ReadOnly mRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))
    Public ReadOnly mFolder As String = Path.Combine(Path.GetTempPath(), "tellaren-tests-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly mPipelineRoot As String
    Public ReadOnly mAddInsFolder As String
    Public ReadOnly mConnectionString As String
    Public ReadOnly mHost As FakeHost
    Public ReadOnly mTokens As Collection(Of AddInToken)
    Public ReadOnly mAddIn As IAddInMainHostView
    Public ReadOnly mMessages As New MessageBoxWatch
    Private ReadOnly _Server As Process

    Public Sub New()
        ' The database: the SQL Server stand-in on a free loopback port.
        Dim lListener As New TcpListener(IPAddress.Loopback, 0)
        lListener.Start()
        Dim lPort As Integer = CType(lListener.LocalEndpoint, IPEndPoint).Port
        lListener.Stop()
        Dim lInfo As New ProcessStartInfo("dotnet", String.Format("""{0}"" {1} ""{2}"" sa Test#2024", Path.Combine(mRoot, "out-stubs", "SqlServer", "SqlServer.dll"), lPort, Path.Combine(mFolder, "data")))
        lInfo.UseShellExecute = False
        lInfo.RedirectStandardOutput = True
        _Server = Process.Start(lInfo)
        waitForPort(lPort)
        Dim lMaster As String = String.Format("Data Source=127.0.0.1,{0};Initial Catalog=master;User ID=sa;Password=Test#2024", lPort)
        runScript(lMaster, "CREATE DATABASE [TellaRenTest]")
        mConnectionString = lMaster.Replace("Initial Catalog=master", "Initial Catalog=TellaRenTest")
        runScript(mConnectionString, File.ReadAllText(Path.Combine(mRoot, "DalnoLix", "Database", "DB_Base_122.sql")))

        ' The reports where the add-in reads them (the folder of the program, here the test's).
        copyFolder(Path.Combine(mRoot, "TellaRen", "Reports"), Path.Combine(My.Application.Info.DirectoryPath, "Reports"))

        ' The host: three tanks.
        mHost = New FakeHost(mConnectionString)
        mHost.mFarm.addTank("T01", 50D, 10000D, 20D, 850D)
        mHost.mFarm.addTank("T02", 80D, 6000D, 25D, 830D)
        mHost.mFarm.addTank("T03", 30D, 2000D, 15D, 860D)

        ' The pipeline as the program's AddInManager uses it.
        mPipelineRoot = Path.Combine(mFolder, "Pipeline")
        mAddInsFolder = Path.Combine(mFolder, "AddIns")
        copyFolder(Path.Combine(mRoot, "out", "Pipeline"), mPipelineRoot)
        copyFolder(Path.Combine(mRoot, "out", "AddIns", "TellaRen"), Path.Combine(mAddInsFolder, "TellaRen"))
        AddInStore.Rebuild(mPipelineRoot)
        AddInStore.RebuildAddIns(mAddInsFolder)
        mTokens = AddInStore.FindAddIns(GetType(IAddInMainHostView), mPipelineRoot, mAddInsFolder)
        mAddIn = mTokens(0).Activate(Of IAddInMainHostView)(AddInSecurityLevel.FullTrust)
        Dim lKey = mAddIn.getAddInKey()
        mAddIn.exportConfig(AppDataProxy.getOneOrNewJSON(Of AppDataStorageDictionaryConfig)(lKey.mValue1, lKey.mValue2, mConnectionString)).throwIfFalse()
        mAddIn.addInInit(mHost).throwIfFalse()
        mAddIn.addInStart().throwIfFalse()
    End Sub

    ''' <summary>
    ''' The open form of type T that the last command showed.
    ''' </summary>
    Public Function lastForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Last()
    End Function

    Public Sub execute(pSql As String, ParamArray pParameters() As SqlParameter)
        Using lConnection As New SqlConnection(mConnectionString)
            lConnection.Open()
            Using lCommand As New SqlCommand(pSql, lConnection)
                lCommand.Parameters.AddRange(pParameters)
                lCommand.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub runScript(pConnectionString As String, pScript As String)
        Using lConnection As New SqlConnection(pConnectionString)
            lConnection.Open()
            For Each lBatch As String In pScript.Split(New String() {"GO" & vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                If lBatch.Trim.Length = 0 Then Continue For
                Using lCommand As New SqlCommand(lBatch, lConnection)
                    lCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Private Shared Sub waitForPort(pPort As Integer)
        Dim lDeadline As Date = Date.Now.AddSeconds(30)
        Do
            Try
                Using lClient As New TcpClient("127.0.0.1", pPort)
                End Using
                Return
            Catch ex As SocketException
                If Date.Now > lDeadline Then Throw
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Sub

    Private Shared Sub copyFolder(pFrom As String, pTo As String)
        Directory.CreateDirectory(pTo)
        For Each lFile In Directory.GetFiles(pFrom)
            File.Copy(lFile, Path.Combine(pTo, Path.GetFileName(lFile)), True)
        Next
        For Each lDir In Directory.GetDirectories(pFrom)
            copyFolder(lDir, Path.Combine(pTo, Path.GetFileName(lDir)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            mAddIn.disposeMe()
            AddInController.GetAddInController(mAddIn).Shutdown()
        Catch ex As Exception
        End Try
        mMessages.Dispose()
        Try
            If Not _Server.HasExited Then _Server.Kill()
            _Server.WaitForExit(5000)
        Catch ex As Exception
        End Try
        Try
            Directory.Delete(mFolder, True)
        Catch ex As Exception
        End Try
    End Sub
End Class

<CollectionDefinition("AddIn")>
Public Class AddInCollection
    Implements ICollectionFixture(Of AddInFixture)
End Class

''' <summary>
''' Answers every message box that opens while the test's thread pumps messages (OK / the first
''' button) and records its text, so a test sees the message instead of hanging on it.
''' </summary>
Public Class MessageBoxWatch
    Implements IDisposable

    Private WithEvents _Timer As New Timer With {.Interval = 100}
    Public ReadOnly mTexts As New List(Of String)

    Public Sub New()
        _Timer.Start()
    End Sub

    Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
        For Each lForm As Form In Application.OpenForms.Cast(Of Form).ToList
            If lForm.GetType.Name.Contains("MessageBox") AndAlso lForm.Visible Then
                mTexts.Add(textOf(lForm))
                lForm.DialogResult = DialogResult.OK
                lForm.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mono's message box paints its text itself; it keeps it in a field.
    ''' </summary>
    Private Shared Function textOf(pForm As Form) As String
        Dim lField = pForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(lField Is Nothing, "", CStr(lField.GetValue(pForm)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Stop()
        _Timer.Dispose()
    End Sub
End Class

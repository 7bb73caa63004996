Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' One SQL Server stand-in (stubs/SqlServer) for the tests, on a free loopback port with a data
''' folder of its own, holding the database DalnoLixTest made from the base schema at version 122
''' (DalnoLix/Database/DB_Base_122.sql, as a new installation gets it).
''' </summary>
Public Class DatabaseFixture
    Implements IDisposable

    Public Const mDatabase As String = "DalnoLixTest"
    Public ReadOnly mRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))
    Public ReadOnly mDataFolder As String = Path.Combine(Path.GetTempPath(), "dalnolix-tests-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly mPort As Integer
    Private ReadOnly _Server As Process

    Public ReadOnly Property mConnectionString As String
        Get
            Return connectionStringOf(mDatabase)
        End Get
    End Property

    Public Function connectionStringOf(pDatabase As String) As String
        Return String.Format("Data Source=127.0.0.1,{0};Initial Catalog={1};User ID=sa;Password=Test#2024", mPort, pDatabase)
    End Function

    Public Sub New()
        mPort = freePort()
        Dim lInfo As New ProcessStartInfo("dotnet", String.Format("""{0}"" {1} ""{2}"" sa Test#2024", Path.Combine(mRoot, "out-stubs", "SqlServer", "SqlServer.dll"), mPort, mDataFolder))
        lInfo.UseShellExecute = False
        lInfo.RedirectStandardOutput = True
        _Server = Process.Start(lInfo)
        connectTo(mPort, 30).Dispose()
        createDatabase(mDatabase)
    End Sub

    ''' <summary>A free TCP port of 127.0.0.1.</summary>
    Public Shared Function freePort() As Integer
        Dim lListener As New TcpListener(IPAddress.Loopback, 0)
        lListener.Start()
        Dim lPort As Integer = CType(lListener.LocalEndpoint, IPEndPoint).Port
        lListener.Stop()
        Return lPort
    End Function

    ''' <summary>A connection to a server on 127.0.0.1 that starts listening within pSeconds.</summary>
    Public Shared Function connectTo(pPort As Integer, pSeconds As Integer) As TcpClient
        Dim lDeadline As Date = Date.Now.AddSeconds(pSeconds)
        Do
            Try
                Return New TcpClient("127.0.0.1", pPort)
            Catch ex As SocketException
                If Date.Now > lDeadline Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Function

    ''' <summary>
    ''' A new database made from the base schema (version 122).
    ''' </summary>
    Public Sub createDatabase(pDatabase As String)
        Using lConnection As New SqlConnection(connectionStringOf("master"))
            lConnection.Open()
            Using lCommand As New SqlCommand("CREATE DATABASE [" & pDatabase & "]", lConnection)
                lCommand.ExecuteNonQuery()
            End Using
        End Using
        runScript(connectionStringOf(pDatabase), File.ReadAllText(Path.Combine(mRoot, "DalnoLix", "Database", "DB_Base_122.sql")))
    End Sub

    ''' <summary>
    ''' A script cut on "GO" lines, each batch run in turn.
    ''' </summary>
    Public Sub runScript(pConnectionString As String, pScript As String)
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

    ''' <summary>
    ''' The first column of the first row of a statement on the test database; its parameters are
    ''' SqlParameters, or values that it names @p0, @p1, ... in their order.
    ''' </summary>
    Public Function scalar(pSql As String, ParamArray pValues() As Object) As Object
        Return scalarIn(mConnectionString, pSql, pValues)
    End Function

    Public Sub execute(pSql As String, ParamArray pValues() As Object)
        scalarIn(mConnectionString, pSql, pValues)
    End Sub

    Public Function scalarIn(pConnectionString As String, pSql As String, ParamArray pValues() As Object) As Object
        Using lConnection As New SqlConnection(pConnectionString)
            lConnection.Open()
            Using lCommand As New SqlCommand(pSql, lConnection)
                For i As Integer = 0 To pValues.Length - 1
                    If TypeOf pValues(i) Is SqlParameter Then lCommand.Parameters.Add(pValues(i)) Else lCommand.Parameters.AddWithValue("@p" & i, pValues(i))
                Next
                Return lCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The program's base on the test database, upgraded to the current version, with the setup
    ''' guide done on this computer.
    ''' </summary>
    Protected Sub useTheUpgradedDatabase()
        Global.DalnoLix.MyHub.mBase.connectionString = mConnectionString
        Dim lUpdate As New Global.DalnoLix.DBUpdate
        If lUpdate.needUpdate(mConnectionString) Then lUpdate.updateDB(New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True})
        Dim lRegister As New Global.DalnoLix.LocalRegisterAccess
        lRegister.init()
        lRegister.setValue("Init", "appConfigGuide", "guideOver")
    End Sub

    Private ReadOnly _ChosenBefore As New Dictionary(Of String, Object)

    ''' <summary>
    ''' A module chosen (or not) to run on this computer, as the setup guide's module choice stores
    ''' it; Dispose puts the choice back (other test runs share the register).
    ''' </summary>
    Protected Sub chooseModule(pModule As [Enum], pChosen As Boolean)
        Dim lRegister As New Global.DalnoLix.LocalRegisterAccess
        lRegister.init()
        If Not _ChosenBefore.ContainsKey(pModule.ToString) Then _ChosenBefore(pModule.ToString) = lRegister.getValue(pModule.ToString, Boolean.FalseString)
        lRegister.setValue(pModule.ToString, pChosen.ToString)
    End Sub

    Private Const cStatic As Reflection.BindingFlags = Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic

    ''' <summary>
    ''' A type of the program (DalnoLixMain, whose module GlobalManager and hub MyHub show their
    ''' members to its own test projects only).
    ''' </summary>
    Private Shared Function programType(pName As String) As Type
        Return Type.GetType("DalnoLix.Main." & pName & ", DalnoLixMain", True)
    End Function

    ''' <summary>A step of the program's start (GlobalManager).</summary>
    Protected Shared Function callProgram(pName As String) As Global.Lorvinix.ShareModule.SuccessFailResult
        Return CType(programType("GlobalManager").GetMethod(pName, cStatic).Invoke(Nothing, Nothing), Global.Lorvinix.ShareModule.SuccessFailResult)
    End Function

    ''' <summary>The program's main window (DalnoLix.Main.MyHub.mMainForm).</summary>
    Protected Shared Property mProgramForm As Form
        Get
            Return CType(programType("MyHub").GetProperty("mMainForm", cStatic).GetValue(Nothing), Form)
        End Get
        Set(pValue As Form)
            programType("MyHub").GetProperty("mMainForm", cStatic).SetValue(Nothing, pValue)
        End Set
    End Property

    ''' <summary>
    ''' The program started as GlobalManager.Main starts it (splash aside), from the test's folder
    ''' where it reads its language setting (MultilingualConfig.json): its environment, a new main
    ''' window, the system, the configuration marked complete (as the options' advanced page does),
    ''' then pConfigured, the main window's controls and the start of the modules, after which
    ''' pStarted has its result (still in the test's folder).
    ''' </summary>
    Protected Function startProgram(Optional pConfigured As Action = Nothing, Optional pStarted As Action(Of Global.Lorvinix.ShareModule.SuccessFailResult) = Nothing) As Global.Lorvinix.ShareModule.SuccessFailResult
        Dim lFolder As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Try
            callProgram("systemEnviomentInit").throwIfFalse()
            Dim lMainForm As Object = Activator.CreateInstance(programType("FMMain"))
            mProgramForm = CType(lMainForm, Form)
            lMainForm.createFormHandle()
            callProgram("systemInit").throwIfFalseOrNothing()
            Global.DalnoLix.MyHub.mBase.mGlobalProperty.mSystemConfigOK = True
            Global.DalnoLix.MyHub.mBase.mGlobalProperty.save()
            If pConfigured IsNot Nothing Then pConfigured()
            lMainForm.initMyControls().throwIfFalse()
            Dim lResult = callProgram("systemBegin")
            If pStarted IsNot Nothing Then pStarted(lResult)
            Return lResult
        Finally
            Directory.SetCurrentDirectory(lFolder)
        End Try
    End Function

    ''' <summary>
    ''' A tank row (Base_Tank) as the tank configuration stores it: name, height and volume, in use (status 1).
    ''' </summary>
    Public Sub addTank(pGID As Guid, pName As String, pHeight As Decimal, pVolume As Decimal)
        execute("INSERT INTO Base_Tank (fGID, fTankName, fTankIndex, fTankType, fStatus, fTankShowName, fHeight, fVolume, fMaxSafeHeight, fMinSafeHeight, fMaxSafeVolume, fMinSafeVolume, fRefTemperature, fCreateTime) " &
                "VALUES (@p0, @p1, 1, 0, 1, @p1, @p2, @p3, @p2, 0, @p3, 0, 20, @p4)", pGID, pName, pHeight, pVolume, Date.Now)
    End Sub

    ''' <summary>The tank's strapping table (Base_Tank_H) from 0 to pHeight mm, pPerMm m3 a mm.</summary>
    Public Sub addStrappingTable(pGID As Guid, pHeight As Decimal, pPerMm As Decimal)
        For Each lHeight In {0D, pHeight}
            execute("INSERT INTO Base_Tank_H (fTankGID, fHeight, fVolume) VALUES (@p0, @p1, @p2)", pGID, lHeight, lHeight * pPerMm)
        Next
    End Sub

    ''' <summary>
    ''' The test's own operator logged in in the program's main window (the jobs need a login and ask its password again; another
    ''' test may have left its own operator logged in): added once, then logged in.
    ''' </summary>
    Public Sub loginAs(pUser As String, pPassword As String, pGroup As String)
        Global.DalnoLix.MyHub.globalMainForm.Show()
        Dim lManager = Global.DalnoLix.MyHub.mBase.mUserManager
        If lManager.isLogin AndAlso Global.DalnoLix.MyHub.mBase.mUserName = pUser Then Return
        If lManager.isLogin Then lManager.Logout(False)
        If New Global.DalnoLix.MaxUserDA().getUserByName(pUser) Is Nothing Then addOperator(pUser, pPassword, pGroup)
        Assert.Equal(String.Empty, lManager.login(pUser, pPassword))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The password dialog that authorises a configuration (DlgPassword2) answered with pPassword,
    ''' each time it opens.
    ''' </summary>
    Public Shared Function answerPassword(pPassword As String) As FormDriver(Of Global.DalnoLix.DlgPassword2)
        Return New FormDriver(Of Global.DalnoLix.DlgPassword2)(
            Sub(pForm, pCount)
                ctl(Of TextBox)(pForm, "txtPassword").Text = pPassword
                click(ctl(Of Button)(pForm, "OK_Button"))
            End Sub)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If _ChosenBefore.Count > 0 Then
            Dim lRegister As New Global.DalnoLix.LocalRegisterAccess
            lRegister.init()
            For Each lPair In _ChosenBefore
                lRegister.setValue(lPair.Key, Convert.ToString(lPair.Value))
            Next
        End If
        Try
            If Not _Server.HasExited Then _Server.Kill()
            _Server.WaitForExit(5000)
        Catch ex As Exception
        End Try
        Try
            Directory.Delete(mDataFolder, True)
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>
''' Positions and operators entered for the tests as the framework's data access stores them (the
''' position and operator forms are tested by UserTests and the main window's RightTests).
''' </summary>
Public Module UserSetup
    Public Function addDepartment(pName As String, pRightKeys As String()) As Global.DalnoLix.Department
        If Global.DalnoLix.UserRight.mDefaultRightDefine Is Nothing Then Global.DalnoLix.UserRight.initDefaultRightDefine()
        Dim lRight As Xml.XmlDocument = CType(Global.DalnoLix.UserRight.mDefaultRightDefine.Clone, Xml.XmlDocument)
        For Each lNode As Xml.XmlElement In lRight.SelectNodes("//*[@value]")
            lNode.SetAttribute("value", If(Array.IndexOf(pRightKeys, lNode.GetAttribute("SSN")) >= 0, "1", "0"))
        Next
        Using lDA As New Global.DalnoLix.DepartmentDA
            Dim lDept As Global.DalnoLix.Department = lDA.getEmptyData
            lDept.fDeptName = pName
            lDept.fRight = lRight.OuterXml
            lDA.insertAndCallLink(lDept)
            Return lDept
        End Using
    End Function

    ''' <summary>An operator who logs in with the password, of the position pDept (or none).</summary>
    Public Function addOperator(pName As String, pPassword As String, Optional pDept As String = Nothing) As Global.DalnoLix.MaxUser
        Using lDA As New Global.DalnoLix.MaxUserDA
            Dim lUser As Global.DalnoLix.MaxUser = lDA.getEmptyData
            lUser.fGID = Guid.NewGuid
            lUser.OperatorID = pName
            If pDept IsNot Nothing Then lUser.fUserGroup = pDept
            lUser.State = Global.DalnoLix.StatusEnum.g_eNatural
            lUser.mNewPWD = pPassword
            lUser.createHashPassword()
            lDA.insert(lUser)
            Return lUser
        End Using
    End Function
End Module

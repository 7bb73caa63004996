''' <summary>
''' Database connection settings and the setup guide, driven through their dialogs; every
''' message box is answered Yes (or OK) and its text kept.
''' </summary>
<Collection("Base")>
Public Class ConnectionTests
    ''' <summary>
    ''' This is the shared fixture of the "Base" collection; its server is used to create extra
    ''' databases, and its connection string restores the program's connection afterwards.
    ''' </summary>
    Private ReadOnly _Db As BaseFixture

    Public Sub New(pDb As BaseFixture)
        _Db = pDb
    End Sub

    <Fact>
    Public Sub ConnectionIsTestedSavedAndReadAtTheNextStart()
        ' M3Other gets the base schema on the fixture's server, so testing it succeeds; M3Missing
        ' is never created, so testing it fails.
        _Db.createDatabase("M3Other")
        Dim lMessages As New List(Of String)
        Dim lShown As String = Nothing
        Try
            ' Both drivers tick inside connectionSetup's modal loop. The message driver answers
            ' the box that each btnTest click raises, so two clicks give exactly two texts, in
            ' order.
            Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of DlgConnectionConfig)(
                Sub(pForm, pCount)
                    ' This is read before any edit, so it captures what the dialog fills in from
                    ' the current connection string, which the fixture set to DalnoLixTest.
                    lShown = ctl(Of TextBox)(pForm, "txtDatabase").Text
                    For Each lName As String In {"M3Missing", "M3Other"}
                        ctl(Of TextBox)(pForm, "txtDatabase").Text = lName
                        ctl(Of Button)(pForm, "btnTest").PerformClick()
                    Next
                    ctl(Of Button)(pForm, "OK_Button").PerformClick()
                End Sub)
                Assert.True(MyHub.mBase.connectionSetup())
            End Using
            Assert.Equal(BaseFixture.mDatabase, lShown)
            ' The failure text for the missing database comes first, then the success text for
            ' M3Other.
            Assert.Equal({"连接数据库失败", "连接数据库成功"}, lMessages)
            ' The next start reads the connection from the program's .config.
            Dim lSaved As String = New AppConfigProxy().readConnectionString("baseConnectionString", String.Empty)
            ' Only the catalog is compared, because the saved string also carries the fixture's
            ' port and credentials.
            Assert.Equal("M3Other", New SqlClient.SqlConnectionStringBuilder(lSaved).InitialCatalog)
        Finally
            ' Restoring in Finally keeps the collection's later tests on DalnoLixTest even when an
            ' assertion fails.
            MyHub.mBase.connectionString = _Db.mConnectionString
        End Try
    End Sub

    <Fact>
    Public Sub GuideTakesAServerThroughItsStepsToAFirstOperator()
        ' M5Guide gets the base schema, so the guide's connection step can connect to it and the
        ' guide can write its first operator there.
        _Db.createDatabase("M5Guide")
        Dim lSteps As New List(Of String)
        Dim lMessages As New List(Of String)
        ' isDBServer belongs to the shared base and the guide sets it, so its value is kept for
        ' Finally.
        Dim lWasDBServer As Boolean = MyHub.mBase.isDBServer
        ' Setting "A" marks the guide as not done on this computer, which the assertion below
        ' expects to make systemReady return False.
        MyHub.mBase.mLocalRegister.setValue("Init", "appConfigGuide", "A")
        Try
            Using lBoxes = answerMessages(lMessages),
                lConnection As New FormDriver(Of DlgConnectionConfig)(
                    Sub(pForm, pCount)
                        ctl(Of TextBox)(pForm, "txtDatabase").Text = "M5Guide"
                        ctl(Of Button)(pForm, "btnTest").PerformClick()
                        ctl(Of Button)(pForm, "OK_Button").PerformClick()
                    End Sub),
                lGuide As New FormDriver(Of Form)(
                    Sub(pForm, pCount)
                        ' This Form driver sees every new visible form, including the connection
                        ' dialog and message boxes, so anything not named FrmSetupGuide* is
                        ' skipped and left to its own driver.
                        If Not pForm.Name.StartsWith("FrmSetupGuide") Then Return
                        ' Substring(13) drops the 13-character "FrmSetupGuide", so FrmSetupGuideC1
                        ' is recorded as "C1".
                        lSteps.Add(pForm.Name.Substring(13))
                        Select Case pForm.Name
                            Case "FrmSetupGuideA"
                                ctl(Of RadioButton)(pForm, "xIsServer").Checked = True
                                ctl(Of Button)(pForm, "btnNext").PerformClick()
                            Case "FrmSetupGuideB"
                                ' The first time the user goes back a step.
                                If lSteps.Count = 2 Then ctl(Of Button)(pForm, "btnBack").PerformClick() : Return
                                ctl(Of CheckedListBox)(pForm, "xCheckedListBoxModule").SetItemChecked(0, True)
                                ctl(Of Button)(pForm, "btnOK").PerformClick()
                            Case "FrmSetupGuideC1"
                                ctl(Of RadioButton)(pForm, "xIsDBServer").Checked = True
                                ctl(Of CheckBox)(pForm, "xHaveInstall").Checked = True
                                ' This opens DlgConnectionConfig modally; the lConnection driver
                                ' points it at M5Guide, tests the connection and confirms, which
                                ' gives the single success text.
                                ctl(Of Button)(pForm, "xModifyConnection").PerformClick()
                                ctl(Of Button)(pForm, "btnNext").PerformClick()
                            Case "FrmSetupGuideE"
                                ctl(Of TextBox)(pForm, "xDeptName").Text = "管理岗M5"
                                ctl(Of TextBox)(pForm, "xUserName").Text = "m5admin"
                                ctl(Of TextBox)(pForm, "xPassword").Text = "pw5"
                                ctl(Of TextBox)(pForm, "xPassword2").Text = "pw5"
                                ctl(Of Button)(pForm, "btnNext").PerformClick()
                            ' Any other step form, F in this run, is finished with btnOK.
                            Case Else
                                ctl(Of Button)(pForm, "btnOK").PerformClick()
                        End Select
                    End Sub)
                ' As the start runs it when the computer is not set up.
                Assert.False(MyHub.mBase.systemReady())
                Assert.True(MyHub.mBase.showSystemConfigGuide(True).isTrue)
            End Using
            ' The expected path goes back once from B, then passes through C1 for the server
            ' choice and E for the first operator, and ends at F.
            Assert.Equal({"A", "B", "A", "B", "C1", "E", "F"}, lSteps)
            Assert.Equal({"连接数据库成功"}, lMessages)
            Assert.True(MyHub.mBase.systemReady())
            Assert.True(MyHub.mBase.isDBServer)
            ' The module checked at index 0 in step B is expected to be tankMonitor, the one
            ' module the fixture's licence orders.
            Assert.Contains(ExtendModuleEnum.tankMonitor, MyHub.mBase.mLocalSelectedModule)
            Assert.Equal("M5Guide", New SqlClient.SqlConnectionStringBuilder(MyHub.mBase.connectionString).InitialCatalog)
            ' The row is read straight from M5Guide, which shows that the guide wrote the operator
            ' into the database chosen in its connection step.
            Assert.Equal("管理岗M5", _Db.scalarIn(_Db.connectionStringOf("M5Guide"), "SELECT fUserGroup FROM Base_Operators WHERE OperatorID = 'm5admin'"))
        Finally
            MyHub.mBase.connectionString = _Db.mConnectionString
            MyHub.mBase.isDBServer = lWasDBServer
            ' "guideOver" is the value the fixture writes, so later tests see the guide as done.
            MyHub.mBase.mLocalRegister.setValue("Init", "appConfigGuide", "guideOver")
        End Try
    End Sub
End Class

Imports System.IO

''' <summary>
''' The gauge debug tool started on the Enraf CIU stand-in: comm settings from its config,
''' the first configured gauge picked, a manual command and its reply in the list, the 3A status
''' polled into the status box; and the replies that end a manual command without a value.
''' </summary>
Public Class GaugeDebugJobTests
    Implements IClassFixture(Of SimulatorFixture), IDisposable

    Private ReadOnly _Simulator As SimulatorFixture
    Private _Form As FrmMain

    Public Sub New(ByVal pSimulator As SimulatorFixture)
        _Simulator = pSimulator
    End Sub

    ''' <summary>The comm settings as the program stores them, then the main window started on them.</summary>
    Private Sub start(ByVal pCIUAddress As Integer, ByVal pGauge As Integer)
        Assert.Contains("libptymodem", If(Environment.GetEnvironmentVariable("LD_PRELOAD"), ""))
        mConfig.loadData()
        With mConfig.mConfigComm
            .commPort = _Simulator.mPort
            .fCIUAddress = pCIUAddress
            .fDelayMSecond = 500
            .mGaugeList = New List(Of Config_Gauge) From {New Config_Gauge(pGauge)}
        End With
        mConfig.saveConfigComm()
        mConfig = New Config_App
        _Form = New FrmMain
        _Form.Show()
        Application.DoEvents()
    End Sub

    Private Shared Sub waitFor(ByVal pCondition As Func(Of Boolean), ByVal pWhat As String)
        Dim lDeadline As Date = Date.Now.AddSeconds(10)
        Do Until pCondition()
            If Date.Now > lDeadline Then Throw New TimeoutException(pWhat)
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Types the command and presses 执行; returns the list row once its reply is in.</summary>
    Private Function execute(ByVal pCommand As String) As ListViewItem
        Dim lPanel As UCEnrafManualCommand = _Form.xManualCommand
        CType(lPanel.xHandCommandInput1.Controls.Find("xCommand", True)(0), TextBox).Text = pCommand
        lPanel.checkControl(Me, True)
        Assert.True(lPanel.xButtonManualCommand.Enabled)
        lPanel.xButtonManualCommand.PerformClick()
        Dim lRow As ListViewItem = lPanel.xListMessage.Items(lPanel.xListMessage.Items.Count - 1)
        Assert.Equal(pCommand, lRow.Text)
        waitFor(Function() lRow.SubItems(1).Text <> "已发送", "reply to " & pCommand)
        Return lRow
    End Function

    <Fact>
    Public Sub ManualCommandAndStatusPollingOnTheSimulator()
        start(1, 5)
        ' The comm settings dialog shows the stored CIU settings.
        Using New FormDriver(Of FrmCommConfigModify)(
            Sub(pDialog, pCount)
                Assert.Equal(1D, pDialog.xCIUAddress.Value)
                Assert.Equal(500D, pDialog.xDelayMSecond.Value)
                pDialog.btnCancel.PerformClick()
            End Sub)
            _Form.xConfig.RaiseClick()
        End Using
        Assert.Equal(5, mProtocol.mGaugeList.Keys.Single)
        Assert.False(mProtocol.mIOAdapter.disConnected)

        ' BB reads the level record: gauge status, level status, level in mm.
        Dim lRow As ListViewItem = execute("BB")
        Assert.Matches("^105BB--0\d{5}$", lRow.SubItems(1).Text)
        Assert.Equal(Color.Black, lRow.ForeColor)
        ' Status polling resumes after the reply and shows the 3A status characters.
        Dim lStatus As TextBox = _Form.xManualCommand.x3A
        waitFor(Function() lStatus.Text <> "", "3A status")
        Assert.Equal("--", lStatus.Text)
    End Sub

    <Fact>
    Public Sub ManualCommandEndsOnTheCIUsNoAnswerAndOnSilence()
        ' Gauge 7 is not on the CIU: its "no answer" reply is shown.
        start(1, 7)
        Assert.Equal("1P", execute("BB").SubItems(1).Text)
        Dispose()
        ' Nothing answers CIU 2: after the retries the command ends as failed.
        start(2, 5)
        Dim lRow As ListViewItem = execute("BB")
        Assert.Contains("无应答", lRow.SubItems(1).Text)
        Assert.Equal(Color.Red, lRow.ForeColor)
    End Sub

    <Fact>
    Public Sub TypedDecimalGaugeAddressKeepsTheGauge()
        start(1, 5)
        ' Typed, not picked: 5.0 passes the IsNumeric check but is no whole address.
        _Form.xGaugeAddress.SelectedIndex = -1
        _Form.xGaugeAddress.Text = "5.0"
        _Form.xGaugeAddress.Focus()
        ' Leaving the box validates it.
        _Form.xManualCommand.x3A.Focus()
        Application.DoEvents()
        Assert.Equal(5, _Form.xManualCommand.mGauge.mAddress)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If mProtocol IsNot Nothing Then mProtocol.Dispose()
        If _Form IsNot Nothing Then _Form.Dispose()
        File.Delete(mConfig.mConfigFilePath)
    End Sub
End Class

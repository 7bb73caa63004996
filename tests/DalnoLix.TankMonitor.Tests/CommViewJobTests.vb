Imports System.IO

''' <summary>
''' The communication traffic monitor, opened from the main window's item while the tank monitor
''' polls an Enraf channel on the simulator: it lists the channels (the tank monitor's, whose port
''' settings are in the channel row, and one with a port row of its own), shows the Enraf channel's
''' traffic and saves it to a file.
''' </summary>
<Collection("TankMonitor")>
Public Class CommViewJobTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    <Fact>
    Public Sub MonitorShowsTheTrafficOfAnEnrafChannelAndSavesIt()
        _Fixture.loginAs("m12user", "m12pw", "M12")
        ' A channel as the framework's communication settings save it: the setting and its serial port row.
        Dim lPortComm As New DalnoLix.Config_Communication With {.fModule = ExtendModuleEnum.manager, .fName = "M12串口", .fMediaType = DalnoLix.EMMediaType.serialPort, .fPause = False, .mGID = Guid.NewGuid, .mLastTime = Date.Now, .mRowState = DataRowState.Added}
        Using lDA As New DalnoLix.Config_CommunicationDA
            lDA.loadAllCommData(ExtendModuleEnum.manager)
            lDA.mCommunicationList.Add(lPortComm)
            lDA.mSerialPortList.Add(New DalnoLix.Config_SerialPort(lPortComm) With {.fSerialPort = "COM3"})
            lDA.saveData()
        End Using
        Dim lFile As String = Path.Combine(Path.GetTempPath(), "dalnolix-m12-" & Guid.NewGuid.ToString("N") & ".txt")
        Dim lSeen As New List(Of String)
        Dim lName As String = Nothing
        Using lEnraf As New DeviceJobTests.Simulator(1, 7)
            Call New DeviceJobTests(_Fixture).withLiveTank(lEnraf, 7,
                Sub(pTank)
                    lName = "ENRAF-" & pTank().mGID.ToString("N").Substring(0, 5)
                    click(DalnoLix.Main.MyHub.mMainForm.xMenuCommView)
                    Dim lForm As FrmCommViewBase = Nothing
                    Assert.True(waitFor(Function()
                                            lForm = Application.OpenForms.OfType(Of FrmCommViewBase).FirstOrDefault
                                            Return lForm IsNot Nothing
                                        End Function, 5))
                    Try
                        Dim lStrip As ToolStrip = ctl(Of ToolStrip)(lForm, "ToolStrip1")
                        Dim lPorts As ToolStripComboBox = CType(lStrip.Items("xCommPort"), ToolStripComboBox)
                        Dim lNames = lPorts.Items.Cast(Of Object).Select(Function(c) c.ToString).ToList
                        lSeen.Add(String.Join(",", {"M12串口", lName}.Where(Function(n) lNames.Contains(n))))
                        lPorts.SelectedIndex = lNames.IndexOf("M12串口")
                        lSeen.Add(lStrip.Items("xPortInfo").Text)
                        lPorts.SelectedIndex = lNames.IndexOf(lName)
                        Dim lList As ListView = ctl(Of ListView)(lForm, "xList")
                        Assert.True(waitFor(Function() lList.Items.Count >= 4, 20), "traffic rows: " & lList.Items.Count)
                        ' The save dialog (Mono's file dialog): the file name typed in, then Save.
                        Using lDriver As New FormDriver(Of Form)(
                            Sub(pDialog, pCount)
                                If pDialog.GetType.Name <> "DialogForm" Then Return
                                pDialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = lFile
                                CType(pDialog.AcceptButton, Button).PerformClick()
                            End Sub)
                            CType(lStrip.Items("xToolStripButtonSave"), ToolStripButton).PerformClick()
                        End Using
                    Finally
                        lForm.Close()
                    End Try
                End Sub)
        End Using
        Try
            Assert.Equal({"M12串口," & lName, "COM3"}, lSeen)
            ' The Enraf requests sent to gauge 07 of CIU 1 and the CIU's replies, each as hex and text.
            Dim lLines As String() = File.ReadAllLines(lFile)
            Assert.True(lLines.Length >= 4)
            Assert.Contains(lLines, Function(l) l.StartsWith("发送:=>") AndAlso l.Contains("=>" & ChrW(ProtocolEnraf.STX) & "107B"))
            Assert.Contains(lLines, Function(l) l.StartsWith("收到:=>") AndAlso l.Contains("=>" & ChrW(ProtocolEnraf.STX) & "107B"))
        Finally
            File.Delete(lFile)
        End Try
    End Sub
End Class

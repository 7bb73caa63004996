Imports System.IO

''' <summary>
''' M12 communication traffic monitor: a serial link entered as the communication settings save
''' it, its traffic as the adapters raise it on the global event, saved to a file.
''' </summary>
<Collection("Base")>
Public Class CommViewTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    <Fact>
    Public Sub MonitorListsTheLinkShowsItsTrafficAndSavesIt()
        ' The link as the communication settings save it: the setting and its serial port, linked.
        Dim lComm As New Config_Communication With {.fName = "M12串口", .fMediaType = EMMediaType.serialPort, .mGID = Guid.NewGuid, .mLastTime = Date.Now, .mRowState = DataRowState.Added}
        Using lDA As New Config_CommunicationDA
            lDA.loadAllCommData(ExtendModuleEnum.tankMonitor)
            lDA.mCommunicationList.Add(lComm)
            lDA.mSerialPortList.Add(New Config_SerialPort(lComm) With {.fSerialPort = "COM3"})
            lDA.saveData()
        End Using
        Dim lFile As String = Path.Combine(Path.GetTempPath(), "dalnolix-m12-" & Guid.NewGuid.ToString("N") & ".txt")
        Using lForm As New FrmCommViewBase
            lForm.Show()
            Application.DoEvents()
            Dim lStrip As ToolStrip = ctl(Of ToolStrip)(lForm, "ToolStrip1")
            Dim lPorts As ToolStripComboBox = CType(lStrip.Items("xCommPort"), ToolStripComboBox)
            Assert.Equal("M12串口", lPorts.Text)
            Assert.Equal("COM3", lStrip.Items("xPortInfo").Text)
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(EMCommMessageClass.send, Text.Encoding.ASCII.GetBytes("A1"), lComm, "gauge 1")
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(EMCommMessageClass.receive, Text.Encoding.ASCII.GetBytes("A1OK"), lComm, "gauge 1")
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(EMCommMessageClass.send, Text.Encoding.ASCII.GetBytes("X"), New Config_Communication With {.mGID = Guid.NewGuid}, "")
            Dim lList As ListView = ctl(Of ListView)(lForm, "xList")
            Assert.Equal(2, lList.Items.Count)
            Assert.Equal("4131", lList.Items(0).SubItems(1).Text)
            ' The save dialog (Mono's file dialog): the file name typed in, then Save.
            Using lDriver As New FormDriver(Of Form)(
                Sub(pForm, pCount)
                    If TypeOf pForm Is FrmCommViewBase Then Return
                    pForm.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = lFile
                    CType(pForm.AcceptButton, Button).PerformClick()
                End Sub)
                CType(lStrip.Items("xToolStripButtonSave"), ToolStripButton).PerformClick()
            End Using
            lForm.Close()
        End Using
        Try
            Dim lLines As String() = File.ReadAllLines(lFile)
            Assert.Equal(2, lLines.Length)
            Assert.StartsWith("发送:=>", lLines(0))
            Assert.EndsWith("=>4131=>A1", lLines(0))
            Assert.StartsWith("收到:=>", lLines(1))
            Assert.EndsWith("=>41314F4B=>A1OK", lLines(1))
        Finally
            File.Delete(lFile)
        End Try
    End Sub
End Class

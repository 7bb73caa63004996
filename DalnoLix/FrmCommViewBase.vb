' Shows live traffic for one communication channel picked from a combo box, and can save what is
' listed to a text file. On load the form attaches to the global event hub and binds the combo to
' the active, non-standby channels. A channel change resolves it into _comm and shows its serial
' or Ethernet port name. Comm events arrive on other threads, are moved to the UI thread and
' filtered by _comm's GID. Each is added as a row whose Tag keeps the event for saving. The save
' loop and the event handler share the _busy mutex around the list.
Imports Lorvinix.DBProxy
Imports System.Threading
Imports System.Text
Imports System.ComponentModel

Public Class FrmCommViewBase
    Private WithEvents _GlobalEvent As GlobalEvent
    Private _length As Integer
    Private _Load As New DBLoadProxy
    Private _commList As List(Of Config_Communication)
    Private _doEeventCounter As Integer = 0
    ''' <summary>
    ''' Shared by the save loop and the message handler. The handler waits only 10 ms for it and
    ''' drops the message if it is still held.
    ''' </summary>
    Private _busy As New Mutex(False)
    ''' <summary>
    ''' The channel picked in xCommPort. Messages for any other channel GID are ignored; while it is
    ''' Nothing, all messages are ignored.
    ''' </summary>
    Private _comm As Config_Communication


#Region "Windows Form Designer generated code"

    Private Sub FrmCommViewBase_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Setting the WithEvents field to Nothing detaches eCommIO and eBusyStatus, so the hub no
        ' longer calls into the closed form.
        _GlobalEvent = Nothing
    End Sub

    Private Sub FrmCommViewBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Assigning the WithEvents field attaches both handlers below to the hub's events.
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        Me.xCommPort.ComboBox.Items.Clear()
        loadComm()
    End Sub

    Private Sub loadComm()
        Dim tDA As New Config_CommunicationDA
        '把OPC通讯过滤掉了
        ' A channel of the tank monitor has no port row: it says itself whether it stands by.
        _commList = tDA.loadCommDataNotOpc.Where(Function(s) s.fPause = False AndAlso If(s.mContextPort Is Nothing, s.fIsAssistant, s.mContextPort.fIsAssistant) = False).ToList
        ' Both members are set before DataSource so the first binding already shows names and
        ' yields values.
        Me.xCommPort.ComboBox.ValueMember = Config_Communication.valueMember
        Me.xCommPort.ComboBox.DisplayMember = Config_Communication.displayMember
        Me.xCommPort.ComboBox.DataSource = _commList
        ' Selecting the first row runs SelectedIndexChanged, which fills _comm and the port label.
        ' With no channels, _comm stays Nothing.
        If Me.xCommPort.ComboBox.Items.Count > 0 Then
            Me.xCommPort.ComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub xToolStripButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xToolStripButtonClose.Click
        Me.Close()
    End Sub

    Private Sub xToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xToolStripButtonSave.Click
        Dim tStr As New StringBuilder
        If Me.xSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' If the list cannot be locked within a second, the loop is skipped and the file is
            ' written with empty text.
            If _busy.WaitOne(1000, False) Then
                Try
                    For Each l As ListViewItem In xList.Items
                        ' The Tag holds the CommIOEventArgs stored by the message handler; its
                        ' class picks the direction prefix.
                        Dim tMessage As CommIOEventArgs = l.Tag

                        If tMessage.mCommMessageClass = EMCommMessageClass.send Then
                            tStr.Append("发送:")
                        ElseIf tMessage.mCommMessageClass = EMCommMessageClass.receive Then
                            tStr.Append("收到:")
                        ElseIf tMessage.mCommMessageClass = EMCommMessageClass.fail Then
                            tStr.AppendLine("失败:")
                            Exit Sub    '出现异常，不保存了
                        Else
                            Exit Sub    '出现异常，不保存了
                        End If
                        ' SubItems(0) is the row's own text, the time, so a line reads
                        ' prefix=>time=>hex=>ASCII. A missing column is written empty, and any
                        ' fourth column is not saved.
                        tStr.Append("=>").Append(l.SubItems(0).Text).Append("=>").Append(If(l.SubItems.Count > 1, l.SubItems(1).Text, ""))
                        tStr.Append("=>").AppendLine(If(l.SubItems.Count > 2, l.SubItems(2).Text, ""))
                    Next
                Finally
                    _busy.ReleaseMutex()
                End Try
            End If
            ' Append is False, so an existing file is overwritten.
            My.Computer.FileSystem.WriteAllText(Me.xSaveFileDialog.FileName, tStr.ToString, False)
        End If
    End Sub

    Private Delegate Sub _GlobalEvent_eCommMessageCaller(ByVal sender As System.Object, ByVal e As CommIOEventArgs)
    Private Sub _GlobalEvent_eCommMessage(ByVal sender As System.Object, ByVal e As CommIOEventArgs) Handles _GlobalEvent.eCommIO
        ' Events are raised on other threads. BeginInvoke queues this same handler on the UI
        ' thread without blocking the sender.
        If Me.InvokeRequired Then
            Dim tCaller As New _GlobalEvent_eCommMessageCaller(AddressOf _GlobalEvent_eCommMessage)
            Me.BeginInvoke(tCaller, New Object() {sender, e})
            Exit Sub
        End If
        ' A queued call can still run after the form has closed.
        If Me.IsDisposed Then Exit Sub
        If Me.xPause.Checked Then Exit Sub
        If Me.xCommPort.SelectedIndex < 0 Then Exit Sub
        If _comm Is Nothing Then Exit Sub

        If e.mCommConfig.mGID <> _comm.mGID Then Exit Sub

        If _busy.WaitOne(10, False) Then
            Try
                ' Trimming before adding keeps at most 51 rows: at 51, one is removed and one
                ' added.
                If xList.Items.Count > 50 Then xList.Items.RemoveAt(0)
                Dim tItem As New ListViewItem
                If e.mCommMessageClass = EMCommMessageClass.send Then
                    tItem.ImageKey = "out"
                ElseIf e.mCommMessageClass = EMCommMessageClass.receive Then
                    tItem.ImageKey = "in"
                ElseIf e.mCommMessageClass = EMCommMessageClass.fail Then
                    tItem.ImageKey = "fail"
                End If
                ' The millisecond is padded to three digits, for example 7 becomes "007".
                tItem.Text = Date.Now.ToLongTimeString & ":" & Date.Now.Millisecond.ToString("000")
                ' Hex and ASCII show the same bytes. With no bytes, the user data takes the first
                ' sub column instead.
                If Not e.mCommValue Is Nothing Then tItem.SubItems.Add(WSBinaryAccess.binary2HexString(e.mCommValue))
                If Not e.mCommValue Is Nothing Then tItem.SubItems.Add(Encoding.ASCII.GetString(e.mCommValue))
                If Not String.IsNullOrEmpty(e.mCommUserData) Then
                    tItem.SubItems.Add(e.mCommUserData)
                End If
                tItem.Tag = e
                xList.Items.Add(tItem)
                ' Past 15 rows the list scrolls so the newest row is visible.
                If xList.Items.Count > 15 Then
                    xList.TopItem = xList.Items(xList.Items.Count - 1)
                End If

                _doEeventCounter += 1
                ' Every 51st message pumps pending window messages, so the form keeps repainting
                ' during a burst.
                If _doEeventCounter > 50 Then
                    _doEeventCounter = 0
                    Application.DoEvents()
                End If
            Catch ex As Exception
                ' Errors are logged and swallowed; Finally still releases the mutex.
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "串口通讯监视器", "CommViewBase.eCommMessageReceived")
            Finally
                _busy.ReleaseMutex()
            End Try
        End If
    End Sub

    Private Delegate Sub _GlobalEvent_eGlobalEventCaller(ByVal e As BusyEventArgs)
    Private Sub _GlobalEvent_eGlobalEvent(ByVal e As BusyEventArgs) Handles _GlobalEvent.eBusyStatus
        If Me.InvokeRequired Then
            Dim tCaller As New _GlobalEvent_eGlobalEventCaller(AddressOf _GlobalEvent_eGlobalEvent)
            Me.BeginInvoke(tCaller, New Object() {e})
            Exit Sub
        End If
        ' When the system starts to exit, the monitor closes itself.
        If e.mBusyStatus = BusyStatusEnum.systemExitBegin Then
            Me.Close()
        End If
    End Sub

    Private Sub xCommPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCommPort.SelectedIndexChanged
        If Me.xCommPort.ComboBox.SelectedIndex < 0 Then Exit Sub
        ' SelectedValue may be the whole Config_Communication or only its GID. The GID case is
        ' looked up in _commList, and when no match is found _comm becomes Nothing.
        If TypeOf (Me.xCommPort.ComboBox.SelectedValue) Is Config_Communication Then
            _comm = Me.xCommPort.ComboBox.SelectedValue
        Else
            '值变的时候重新查找
            Dim tGID As Guid = DirectCast(Me.xCommPort.ComboBox.SelectedValue, Guid)
            Dim tContextData As New Config_CommunicationFind(tGID)
            _comm = _commList.Find(AddressOf tContextData.findByGID)
        End If
        If _comm IsNot Nothing Then loadPortByComm(_comm)
    End Sub

    Private Sub loadPortByComm(ByVal pComm As Config_Communication)
        ' Other media types leave xPortInfo showing its previous text.
        If pComm.fMediaType = EMMediaType.serialPort Then
            loadSerialPort(pComm.fContextGID)
        ElseIf pComm.fMediaType = EMMediaType.ethernetPort Then
            loadTcpPort(pComm.fContextGID)
        End If
    End Sub

    Private Sub loadSerialPort(ByVal pGID As Guid)
        Using tDA As New Config_SerialPortDA
            ' Matches the port row whose fGID equals the channel's context GID. If no row is
            ' found, the label is left unchanged.
            tDA.mDBAgent.addConditionB2("fGID", CompareType.Equal, pGID, LogicType.And, "")
            Dim tData As Config_SerialPort = tDA.mFunctions.getOneByCondition("", "")
            If tData IsNot Nothing Then
                Me.xPortInfo.Text = tData.fName
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Same lookup as loadSerialPort, against the Ethernet port table.
    ''' </summary>
    Private Sub loadTcpPort(ByVal pGID As Guid)
        Using tDa As New Config_EthernetPortDA
            tDa.mDBAgent.addConditionB2("fGID", CompareType.Equal, pGID, LogicType.And, "")
            Dim tData As Config_EthernetPort = tDa.mFunctions.getOneByCondition("", "")
            If tData IsNot Nothing Then
                Me.xPortInfo.Text = tData.fName
            End If
        End Using
    End Sub

#End Region

End Class

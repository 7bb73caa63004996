' Shows one shell-temperature panel for each tank that passes the shared tank filter, stacked in
' xTankContainer, plus a colour legend in Bar1 built from the current ShellTemPalette. Loading the
' form calls run, which binds to the module's reload and current-tank events, draws the legend,
' then builds the panels. A reload event rebuilds the panels, and a current-tank change scrolls
' the matching panel into view. _CurrentView tracks the panel of the selected tank. Closing the
' form unbinds the events first, then halts and disposes the panels, so no event can rebuild the
' view during teardown.
Imports Lorvinix
Imports DalnoLix.Entity

''' <summary>
''' 某罐体的表皮温度及背景温度发热图
''' </summary>
Public Class FMShellTemperatureView
    Inherits MaxFormBase
    Implements IFormRun


    Private Sub xClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' 是否已由open方法初始化过
    ''' </summary>
    Public Property mLoaded As Boolean Implements IFormRun.mLoaded

    Private Sub showView()
        '----------------------------------------
        '20140923
        If xTankContainer.Controls.Count > 0 Then
            ' Existing panels are halted and disposed before new ones are made, so a reload never
            ' leaves old panels running beside the new ones.
            clearView(True)
        End If
        Dim tTanks = MyHub.mModuleMain.mTankView.mTankFileter.getFilterTankDict
        '----------------------------------------
        Dim tTankCount = tTanks.Count
        Dim tTankView As UCShellTemperature
        If tTankCount > 0 Then
            For Each tTank In tTanks.Values
                tTankView = New UCShellTemperature
                tTankView.mTank = tTank
                tTankView.Name = tTank.mTankName
                xTankContainer.Controls.Add(tTankView)

                ' The first panel added becomes the current view until currentTankChanged picks
                ' the panel of the selected tank.
                If _CurrentView Is Nothing Then
                    _CurrentView = tTankView
                End If

                ' When the shared tank view has no current tank yet, a filtered tank is made
                ' current, so the form starts with a selection.
                If MyHub.mModuleMain.mTankView.mCurrentTank Is Nothing Then
                    MyHub.mModuleMain.mTankView.changCurrentTank(tTank, True)
                End If
            Next

        Else
            ' With no tank passing the filter there is no panel to point at.
            _CurrentView = Nothing

        End If
    End Sub

    Private Sub _MyEvent_eTMEvent(sender As Object, e As TMEventArgs)
        ' Only the reload-data event rebuilds the panels; other monitor events are ignored.
        If e.mEvent = EnumTankMonitor.EnumTMEvents.重新载入数据 Then
            showView()
        End If
    End Sub

    ''' <summary>
    ''' Halts each panel, empties the container and clears _CurrentView; with pDispose the panels
    ''' are also disposed. Disposal waits until after the index-based walk and Clear, so the
    ''' collection is not changed while it is being read.
    ''' </summary>
    Private Sub clearView(Optional pDispose As Boolean = False)
        Dim tTankViewList As New List(Of UCShellTemperature)
        '20140923 
        Dim tCount As Integer = xTankContainer.Controls.Count
        Dim tTankView As UCShellTemperature
        Dim i As Integer
        For i = 0 To tCount - 1
            Dim tCtr = xTankContainer.Controls(i)
            If TypeOf (tCtr) Is UCShellTemperature Then
                tTankView = tCtr
                Dim tTank = tTankView.mTank
                tTankView.mHalt = True
                If pDispose Then
                    tTankViewList.Add(tTankView)
                End If
            End If
        Next

        xTankContainer.Controls.Clear()
        _CurrentView = Nothing

        If pDispose Then
            If tTankViewList.Count > 0 Then
                For Each item In tTankViewList
                    item.disposeMe()
                Next
                tTankViewList.Clear()

            End If
        End If
    End Sub

#Region "IFormRun 成员"


    Public Sub bindEvent() Implements IFormRun.bindEvent
        ' Without the module event source nothing is bound, not even the current-tank handler,
        ' which is why breakEvent guards each removal separately.
        If MyHub.mModuleMain.mEvent Is Nothing Then
            Return
        End If
        AddHandler MyHub.mModuleMain.mEvent.eTMEvent, AddressOf _MyEvent_eTMEvent

        '绑定当前罐改变事件
        AddHandler MyHub.mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
    End Sub
    Public Sub breakEvent() Implements IFormRun.breakEvent
        '-------------------------------------- 
        If MyHub.mModuleMain.mEvent IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mEvent.eTMEvent, AddressOf _MyEvent_eTMEvent
        End If
        If MyHub.mModuleMain.mTankView IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
        End If

    End Sub
#End Region
    Private Sub currentTankChanged(sender As Object, e As EventArgs)
        Dim tCurrentTank = MyHub.mModuleMain.mTankView.getCurrentOrDefaultTank
        If tCurrentTank Is Nothing Then
            Return
        End If
        ' Nothing is done when the current view already shows the selected tank; otherwise the
        ' matching panel is searched for, and if none matches, _CurrentView is left as it was.
        If _CurrentView Is Nothing OrElse _CurrentView.mTank Is Nothing OrElse _CurrentView.mTank.Equals(tCurrentTank) = False Then
            Dim tCtr As Windows.Forms.Control
            For Each tCtr In xTankContainer.Controls
                If TypeOf (tCtr) Is UCShellTemperature Then
                    Dim tView = TryCast(tCtr, UCShellTemperature)
                    If tView.mTank.Equals(tCurrentTank) Then
                        _CurrentView = tView
                        ' Scrolling is skipped while the form is hidden.
                        If Me.Visible Then
                            xTankContainer.ScrollControlIntoView(_CurrentView)
                        End If
                        Return
                    End If
                End If
            Next
        End If
    End Sub


    Private _CurrentView As UCShellTemperature


    ''' <summary>
    ''' Events are broken first, so a reload or tank change cannot rebuild panels while they are
    ''' being halted and disposed.
    ''' </summary>
    Public Sub disposeMe()
        breakEvent()
        mHalt = True
        _CurrentView = Nothing
        clearView(True)
    End Sub
    ''' <summary>
    ''' 是否已放弃
    ''' </summary>
    Public Property mHalt As Boolean
        Get
            Return _halt
        End Get
        Set(value As Boolean)
            _halt = value
            ' Only setting true is passed on to each panel; setting false leaves the panels as
            ' they are.
            If _halt Then
                Dim tTankView As UCShellTemperature
                For i As Integer = 0 To xTankContainer.Controls.Count - 1
                    Dim tCtr = xTankContainer.Controls.Item(i)
                    If TypeOf (tCtr) Is UCShellTemperature Then
                        tTankView = tCtr
                        tTankView.mHalt = True
                    End If
                Next
            End If

        End Set
    End Property
    Dim _halt As Boolean
    ''' <summary>
    ''' Events are bound before the panels are built, so a reload raised afterwards reaches this
    ''' form.
    ''' </summary>
    Public Sub run() Implements IFormRun.run
        bindEvent()
        showPalette()
        showView()
    End Sub

    Private Sub FMShellTemperatureView_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.disposeMe()
    End Sub

    Private Sub FMShellTemperatureView_Load(sender As Object, e As EventArgs) Handles Me.Load
        run()
        ' mLoaded becomes true only after run has finished.
        mLoaded = True

    End Sub


    Private Sub FMShellTemperatureView_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' When multiple views are not allowed, the form is maximized again each time it is
        ' activated.
        If MyHub.mBase.mGlobalProperty.mMultiView = False Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    ''' <summary>
    ''' Builds one gradient band for each pair of neighbouring palette columns, with row 0 holding
    ''' ARGB colours and row 1 temperatures. UBound of dimension 2 is the last column index, so the
    ''' loop makes tCount bands. With the default eight-column palette tCount is 7: bands 0 to 5
    ''' show only their start temperature, and band 6 also shows the last temperature, 50, on its
    ''' right label.
    ''' </summary>
    Private Sub showPalette()
        Dim tResult = ShellTemPalette.getOneOrNew.getCurrentPalette
        If tResult.mResult <> Lorvinix.ShareModule.EMHandleResult.handleOK Then
            MyHub.mBase.mMessageCenter.addMessage("读取当前调色板信息出错：" & tResult.mInfo, DalnoLix.Contracts.Base.EMMessageStatus.Error)
            Return
        End If
        Dim tCount As Integer = UBound(tResult.mValue, 2)
        ' A palette with fewer than three columns draws no legend at all.
        If tCount < 2 Then
            tResult = Nothing
            Return
        End If
        For i As Integer = 0 To tCount - 1
            If i < tCount - 1 Then
                addItemContainer(tResult.mValue(0, i), tResult.mValue(1, i),
                                 tResult.mValue(0, i + 1))
            Else
                addItemContainer(tResult.mValue(0, i), tResult.mValue(1, i),
                                  tResult.mValue(0, i + 1), tResult.mValue(1, i + 1))
            End If
        Next
        tResult = Nothing
    End Sub
    ''' <summary>
    ''' Adds one legend cell whose background fades from the begin colour to the end colour; the
    ''' right-hand label is filled only when pEndTem is given.
    ''' </summary>
    Private Sub addItemContainer(ByVal pBeginColor As Integer, ByVal pBeginTem As Integer,
                                  ByVal pEndColor As Integer?, Optional ByVal pEndTem As Integer? = Nothing)
        Dim ItemContainer1 As New DevComponents.DotNetBar.ItemContainer()
        Dim LabelItem1 As New DevComponents.DotNetBar.LabelItem()
        Dim LabelItem2 As New DevComponents.DotNetBar.LabelItem()
        LabelItem1.Text = pBeginTem.ToString
        LabelItem2.Width = 50
        LabelItem2.TextAlignment = System.Drawing.StringAlignment.Far
        If pEndTem Is Nothing = False Then
            LabelItem2.Text = pEndTem.ToString
        End If
        ItemContainer1.SubItems.Add(LabelItem1)
        ItemContainer1.SubItems.Add(LabelItem2)
        ItemContainer1.BackgroundStyle.BackColor = Drawing.Color.FromArgb(pBeginColor)
        ItemContainer1.BackgroundStyle.BackColor2 = Drawing.Color.FromArgb(pEndColor)
        Me.Bar1.Items.Add(ItemContainer1)
    End Sub

    Private Sub ButtonItem1_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub
End Class

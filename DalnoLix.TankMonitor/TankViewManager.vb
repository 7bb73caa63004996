' Manages the tank-monitor module's views. It fills selection trees of tanks and gauges, tracks
' which tank is current, and opens or re-activates monitoring forms so that at most one instance
' of each stays alive. Show requests from other threads are marshalled onto the main form's
' thread, and the show methods with a body check the system-configuration flag, either themselves
' or through showMDIChild. init caches the event sources and seeds the current tank. After
' bindEvents (called by run), the module's eSelectTank event drives changCurrentTank, which
' announces changes through eCurrentTankChanged. Dispose sets the halt flag, unhooks events,
' closes the forms it holds and drops its references.
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.Controls

Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Imports Lorvinix.ShareModuleV200

Imports System.Windows.Forms

Public Class TankViewManager
    Implements IDisposable

#Region "工具方法"

    ''' <summary>
    ''' Rebuilds the grid as a tree under an "所有" root. With the Tank flag set in
    ''' pSelectAbleObjectType it lists tanks, each with its gauges nested when the Gauge flag is
    ''' also set. With only the Gauge flag, every gauge sits directly under the root. Each row puts
    ''' name, GID, object type and flag in the same cell order, so callers can read the hidden
    ''' columns back by index. Check boxes appear only on rows whose type equals
    ''' pCheckAbleObjectType exactly.
    ''' </summary>
    Public Sub bindSuperGrid(ByVal pGridTree As SuperGridControl, _
                             ByVal pCurrentGID As Guid, _
                             ByVal pSelectAbleObjectType As DalnoLix.Entity.EMObjectType, _
                              ByVal pCheckAbleObjectType As DalnoLix.Entity.EMObjectType)

        Dim tGridPanel As GridPanel = pGridTree.PrimaryGrid

        ' Clearing both rows and columns first lets the method be called repeatedly on the same
        ' control; the columns below are recreated in the index order the rows rely on.
        tGridPanel.Rows.Clear()
        tGridPanel.Columns.Clear()
        '行名
        Dim tGridColumn = New GridColumn()
        ' Only the name column is visible, and it fills the width.
        tGridColumn.AutoSizeMode = ColumnAutoSizeMode.Fill
        tGridColumn.FillWeight = 100
        tGridPanel.Columns.Add(tGridColumn)

        'GID
        tGridColumn = New GridColumn()
        ' Hidden column 1 holds the object's GID; columns 2 and 3 hold the object type and the
        ' flag.
        tGridColumn.Visible = False
        tGridPanel.Columns.Add(tGridColumn)


        '对象类型
        tGridColumn = New GridColumn()
        tGridColumn.Visible = False
        tGridPanel.Columns.Add(tGridColumn)

        '是否选中
        tGridColumn = New GridColumn()
        tGridColumn.Visible = False
        tGridPanel.Columns.Add(tGridColumn)

        Dim tTankList As List(Of DalnoLix.Entity.Config_Tank) = Nothing
        Dim tGaugeAllList As List(Of GaugeBase) = Nothing

        Dim tCurrentRow As GridRow = Nothing

        ' The root row carries Guid.Empty and otNone so it can be told apart from any tank or
        ' gauge row; its flag cell is False while object rows get True.
        Dim tRowAll As New GridRow("所有")
        tRowAll.RowHeight = 0
        ' EMObjectType is tested as bit flags. When both Tank and Gauge bits are set, the Tank
        ' caption wins because of the ElseIf; with neither bit set the cell keeps the
        ' constructor's text.
        If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Tank) > 0 Then
            tRowAll.Cells(0).Value = "所有罐"
        ElseIf (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0 Then
            tRowAll.Cells(0).Value = "所有仪表"
        End If

        tRowAll.Cells(0).CellStyles.Default.Image = My.Resources.rTankGroup_24

        tRowAll.Cells.Add(New GridCell)
        tRowAll.Cells(1).Value = Guid.Empty

        tRowAll.Cells.Add(New GridCell)
        tRowAll.Cells(2).Value = DalnoLix.Entity.EMObjectType.otNone


        tRowAll.Cells.Add(New GridCell)
        tRowAll.Cells(3).Value = False

        tRowAll.CellStyles.Default.TextColor = Color.Gray


        ' This is an equality test, not a flag test, so the root only gets a check box when
        ' the checkable type is exactly otTankGroup.
        tRowAll.ShowCheckBox = (pCheckAbleObjectType = DalnoLix.Entity.EMObjectType.otTankGroup)


        tGridPanel.Rows.Add(tRowAll)


        ' The tank list is fetched and sorted only when tanks are selectable, so tTankList stays
        ' Nothing in gauge-only mode; Sort uses Config_Tank's own comparison.
        If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Tank) > 0 Then
            tTankList = MyHub.mModuleMain.mTankFarm.getActiveTankConfigList
            tTankList.Sort()
        End If

        ' All gauges are loaded once here and filtered per tank inside bindSuperGridSubGauge.
        If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0 Then
            tGaugeAllList = MyHub.mModuleMain.mTankFarm.getGaugeList
        End If


        If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Tank) > 0 Then
            If tTankList IsNot Nothing AndAlso tTankList.Count > 0 Then
                For Each tTank As DalnoLix.Entity.Config_Tank In tTankList

                    Dim tTankRow As New GridRow(tTank.fTankName)
                    tTankRow.RowHeight = 0
                    tTankRow.Cells(0).CellStyles.Default.Image = My.Resources.rTank_24
                    tTankRow.Cells.Add(New GridCell)
                    tTankRow.Cells(1).Value = tTank.fGID

                    tTankRow.Cells.Add(New GridCell)
                    tTankRow.Cells(2).Value = DalnoLix.Entity.EMObjectType.Tank

                    tTankRow.Cells.Add(New GridCell)
                    tTankRow.Cells.Add(New GridCell)
                    tTankRow.Cells(3).Value = True

                    tTankRow.ShowCheckBox = (pCheckAbleObjectType = DalnoLix.Entity.EMObjectType.Tank)
                    tRowAll.Rows.Add(tTankRow)

                    ' The current row is the tank matching pCurrentGID, otherwise the first tank.
                    ' Example: with tanks A, B, C and pCurrentGID equal to B's GID, A is taken
                    ' first and B replaces it on the match. C is skipped because the ElseIf only
                    ' fills an empty slot. If nothing matches, A stays.
                    If tTank.fGID.Equals(pCurrentGID) Then
                        tCurrentRow = tTankRow
                    ElseIf tCurrentRow Is Nothing Then
                        tCurrentRow = tTankRow
                    End If

                    ' Gauges nest under their tank only when both the Tank and Gauge flags are
                    ' set.
                    If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0 Then
                        bindSuperGridSubGauge(tTankRow, tTank.fGID, tGaugeAllList, pCheckAbleObjectType)
                    End If

                Next
            End If
        ElseIf (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0 Then
            ' Guid.Empty makes bindSuperGridSubGauge add every gauge without filtering by tank. No
            ' current row is picked in this mode, so nothing is activated at the end.
            bindSuperGridSubGauge(tRowAll, Guid.Empty, tGaugeAllList, pCheckAbleObjectType)
        End If

        If tRowAll.Rows.Count > 0 Then
            tRowAll.Expanded = True
        End If

        tGridPanel.ExpandAll()

        ' EnsureVisible scrolls the row into view before it is activated. With no tanks, or in
        ' gauge-only mode, tCurrentRow is Nothing and no row is activated.
        If tCurrentRow IsNot Nothing Then
            tCurrentRow.EnsureVisible()
            tCurrentRow.SetActive(True)
        End If

    End Sub


    ''' <summary>
    ''' Fills the combo tree through the tank group. If a tank is current, it then selects the first
    ''' node found at any level under the current tank's GID text; when no node matches, the
    ''' selection is left unchanged.
    ''' </summary>
    Public Sub bindComboxTree(ByVal pComboxTree As ComboTree,
                              Optional ByVal pGroupSeleable As Boolean = False,
                              Optional ByVal pApplyGlobalFilter As Boolean = False)
        MyHub.mModuleMain.mTankFarm.mTankGroup.bindComboxTree(pComboxTree, pGroupSeleable, pApplyGlobalFilter, "")
        If mCurrentTank IsNot Nothing Then
            Dim tNodes As DevComponents.AdvTree.Node() = pComboxTree.Nodes.Find(mCurrentTank.mGID.ToString, True)
            If tNodes IsNot Nothing AndAlso tNodes.Length > 0 Then
                pComboxTree.SelectedNode = tNodes(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds gauge rows under pParentRow with the same four-cell layout as tank rows, built through
    ''' GridCell's value constructor. Guid.Empty means all gauges; any other GID keeps only gauges
    ''' whose context tank has that GID. A Nothing parent or a Nothing or empty list adds no rows.
    ''' </summary>
    Private Sub bindSuperGridSubGauge(ByVal pParentRow As DevComponents.DotNetBar.SuperGrid.GridRow, _
                                      ByVal pTankGID As Guid, _
                                      ByVal pGaugeAllList As List(Of GaugeBase),
                                      ByVal pCheckAbleObjectType As DalnoLix.Entity.EMObjectType)

        If pParentRow IsNot Nothing AndAlso pGaugeAllList IsNot Nothing AndAlso pGaugeAllList.Count > 0 Then
            Dim tGaugeList As List(Of GaugeBase)
            If pTankGID = Guid.Empty Then
                tGaugeList = pGaugeAllList
            Else
                tGaugeList = (From p As GaugeBase In pGaugeAllList Where p.mContextTank.mGID = pTankGID).ToList
            End If
            For Each tGauge As GaugeBase In tGaugeList
                Dim tGaugeRow As New GridRow(tGauge.mGaugeName)
                tGaugeRow.RowHeight = 0
                tGaugeRow.Cells(0).CellStyles.Default.Image = My.Resources.rGauge_24
                tGaugeRow.Cells.Add(New GridCell(tGauge.mGID))

                tGaugeRow.Cells.Add(New GridCell(DalnoLix.Entity.EMObjectType.Gauge))

                tGaugeRow.Cells.Add(New GridCell(True))
                tGaugeRow.ShowCheckBox = (pCheckAbleObjectType = DalnoLix.Entity.EMObjectType.Gauge)
                pParentRow.Rows.Add(tGaugeRow)
            Next
            ' The parent is marked expanded only when it actually received child rows.
            If pParentRow.Rows.Count > 0 Then
                pParentRow.Expanded = True
            End If
        End If
    End Sub
#End Region

#Region "CurrentTank"
    ''' <summary>
    ''' Raised by changCurrentTank when the stored tank changes and the caller did not suppress it;
    ''' Dispose drops all subscribers.
    ''' </summary>
    Public Event eCurrentTankChanged As EventHandler

    Private _CurrentTank As TankBase
    Public ReadOnly Property mCurrentTank As TankBase
        Get
            Return _CurrentTank
        End Get
    End Property

    ''' <summary>
    ''' Falls back to the first entry of the farm's tank dictionary without changing the current
    ''' tank. With an empty dictionary, FirstOrDefault yields a default KeyValuePair, so the result
    ''' is Nothing.
    ''' </summary>
    Public Function getCurrentOrDefaultTank() As TankBase
        If _CurrentTank Is Nothing Then
            Return (From tSingleTank As KeyValuePair(Of Guid, TankBase) In MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)).FirstOrDefault.Value
        Else
            Return _CurrentTank
        End If
    End Function

    ''' <summary>
    ''' Handler for the module's eSelectTank event, hooked by bindEvents. It uses only the name part
    ''' (m2) of the arguments and resolves the tank by that name.
    ''' </summary>
    Private Sub selectTank(ByVal sender As Object, _
                           ByVal e As TwoEventArgs(Of Guid, String))
        If e IsNot Nothing Then
            changCurrentTank(e.m2)
        End If
    End Sub

    ''' <summary>
    ''' The name and TankData overloads resolve the tank through the farm by name and pass it to the
    ''' TankBase overload, which holds the change rule.
    ''' </summary>
    Public Sub changCurrentTank(ByVal pTankName As String, _
                Optional ByVal pNotRaiseEvent As Boolean = False)
        Dim tTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(pTankName)
        changCurrentTank(tTank, pNotRaiseEvent)
    End Sub

    Public Sub changCurrentTank(ByVal pTankData As TankData, _
                         Optional ByVal pNotRaiseEvent As Boolean = False)
        Dim tTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(pTankData.fTankName)
        changCurrentTank(tTank, pNotRaiseEvent)
    End Sub

    Public Sub changCurrentTank(ByVal pTank As TankBase, _
                         Optional ByVal pNotRaiseEvent As Boolean = False)
        ' A change is detected with TankBase.Equals. While no tank is current, any call assigns
        ' and may raise the event, even one passing Nothing. Passing the tank that is already
        ' current does nothing and raises nothing.
        If _CurrentTank Is Nothing OrElse Not _CurrentTank.Equals(pTank) Then
            _CurrentTank = pTank
            ' pNotRaiseEvent = True updates the stored tank without notifying listeners.
            If Not pNotRaiseEvent AndAlso eCurrentTankChangedEvent IsNot Nothing Then
                RaiseEvent eCurrentTankChanged(Me, EventArgs.Empty)
            End If
        End If
    End Sub

#End Region

#Region "获取偶一个视图"

    ''' <summary>
    ''' Cache for showMDIChild holding one form per view type. An entry whose form was disposed is
    ''' replaced on the next request, and Dispose closes every cached form.
    ''' </summary>
    Protected pCommFormDict As New Dictionary(Of Type, Form)

    ''' <summary>
    ''' Opens the cached form for pViewType or re-activates it, passing pObject and pUserState to
    ''' forms that implement IMDIChildForm. The interface is looked up by name. A Guid.Empty object
    ''' skips setObject, so the form gets no object from this call.
    ''' </summary>
    Public Sub showMDIChild(ByVal pViewType As Type, _
                       ByVal pObject As Guid, _
                       ByVal pUserState As Object)
        If pViewType Is Nothing Then
            Throw New ArgumentNullException("pViewType", "TankViewManager.showView的参数必须传递正确的值")
        End If

        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        ' Calls from another thread are replayed synchronously on the main form's thread through
        ' the delegate, so the caller waits until the form is handled. The cache is read and
        ' written below only on that thread.
        If MyHub.globalMainFormAdapter.getForm().InvokeRequired Then
            Dim showViewDelegate As New showViewDelegate(AddressOf Me.showMDIChild)
            MyHub.globalMainFormAdapter.getForm().Invoke(showViewDelegate, New Object() {pViewType, pObject, pUserState})
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Try
            Dim tForm As Form = Nothing
            ' A stale entry (Nothing or a disposed form) is removed so the branch below creates a
            ' fresh instance.
            If pCommFormDict.ContainsKey(pViewType) Then
                tForm = pCommFormDict.Item(pViewType)
                If tForm Is Nothing OrElse tForm.IsDisposed Then
                    pCommFormDict.Remove(pViewType)
                    tForm = Nothing
                End If
            End If
            If tForm Is Nothing Then
                ' Activator needs a public parameterless constructor on pViewType; any failure
                ' here lands in the Catch, which logs it and shows the message.
                tForm = Activator.CreateInstance(pViewType)
                If pViewType.GetInterface("IMDIChildForm") IsNot Nothing Then
                    If Not pObject.Equals(Guid.Empty) Then
                        CType(tForm, Entity.IMDIChildForm).setObject(pObject, pUserState)
                    End If
                End If
                MyHub.mBase.mViewAssistant.showView(tForm)
                ' The form is cached only after showView returns, so if showing throws, no entry
                ' is stored and the next call creates the form again.
                pCommFormDict.Add(pViewType, tForm)
            Else
                If pViewType.GetInterface("IMDIChildForm") IsNot Nothing Then
                    If Not pObject.Equals(Guid.Empty) Then
                        CType(tForm, Entity.IMDIChildForm).setObject(pObject, pUserState)
                    End If
                End If
                MyHub.mBase.mViewAssistant.activeView(tForm)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "showMDIChild" & pViewType.ToString)
            MsgBox("显示窗体发生错误：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Finally
            ' Finally restores the cursor even when creation or showing failed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' For views that need no object; Guid.Empty skips setObject.
    ''' </summary>
    Public Sub showNoArgmentMDIView(pViewType As Type)
        showMDIChild(pViewType, Guid.Empty, Nothing)
    End Sub


#End Region

#Region "Current"
    ''' <summary>
    ''' Construction does no work; init fills the event sources, the filter and the default tank.
    ''' </summary>
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Makes the cleanup in Dispose run only once.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 检测冗余的调用

#End Region

#Region "Event"
    ''' <summary>
    ''' bindEvents and breakEvents add and remove the same handler, and a second bindEvents would
    ''' hook it twice. Dispose calls breakEvents. When the module event source is Nothing, both
    ''' methods do nothing.
    ''' </summary>
    Public Sub bindEvents()
        If MyHub.mModuleMain.mEvent IsNot Nothing Then
            AddHandler MyHub.mModuleMain.mEvent.eSelectTank, AddressOf selectTank
        End If
    End Sub

    Public Sub breakEvents()
        If MyHub.mModuleMain.mEvent IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mEvent.eSelectTank, AddressOf selectTank
        End If
    End Sub

    ''' <summary>
    ''' Handlers are bound before any view opens. The multi-tank view opens at start only when
    ''' the index page is turned off. Its ribbon tab exists only when the configuration was complete
    ''' when the module merged into the main form (a restart after it is marked complete has none).
    ''' </summary>
    Public Function run() As HandleResult
        bindEvents()
        If Not MyHub.mBase.mGlobalProperty.mShowIndex Then
            showMultiView()
            ' The null-conditional call skips the selection when the tab was not created.
            MyHub.mModuleMainForm.xMergeContainerView.RibbonTabItem?.Select()
        End If
        Return HandleResult.mOKResult
    End Function

    Public Sub showOneTankHistoryView()
    End Sub

    ''' <summary>
    ''' showTableView and showChartView each keep one form in their own field and recreate it only
    ''' when it is missing or disposed. They run on the caller's thread and do not read the halt
    ''' flag.
    ''' </summary>
    Public Sub showTableView()
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看实时图表。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        If mTableView Is Nothing OrElse mTableView.IsDisposed Then
            mTableView = New FrmTableView
            MyHub.mBase.mViewAssistant.showView(mTableView)
        Else
            MyHub.mBase.mViewAssistant.activeView(mTableView)
        End If
    End Sub

    Public Sub showChartView()
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看实时图表。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        If mChartView Is Nothing OrElse mChartView.IsDisposed Then
            mChartView = New FMTMChart
            MyHub.mBase.mViewAssistant.showView(mChartView)
        Else
            MyHub.mBase.mViewAssistant.activeView(mChartView)
        End If
    End Sub

    Public Sub showFlowMonitorView()
        showMDIChild(GetType(FrmFlowMonitor), Guid.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' The halt checks come first so that nothing opens during shutdown. Cross-thread calls are
    ''' re-posted with BeginInvoke and return at once. An existing bottom dock control named
    ''' UCTankTask is shown again rather than adding a second one.
    ''' </summary>
    Public Sub showTankTaskForm()
        If _Halt OrElse MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt Then
            Exit Sub
        End If
        If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
            MyHub.globalMainFormAdapter.getForm.BeginInvoke(New EventHandler(Sub() showTankTaskForm()), Nothing, EventArgs.Empty)
            Exit Sub
        End If
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看作业窗体。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        If MyHub.globalMainFormAdapter.existBottomDockControl("UCTankTask") Then
            MyHub.globalMainFormAdapter.showBottomDockControl("UCTankTask")
            Exit Sub
        End If
        Dim tUsercontrol As New UCTankTask()
        ' The new control is given the module's task object and docked under the caption 作业管理.
        tUsercontrol.mTask = MyHub.mModuleMain.mTankTask : tUsercontrol.Tag = "作业管理"
        MyHub.globalMainFormAdapter.addBottomDockControl(tUsercontrol, False, "作业管理")
    End Sub

    Public Sub addTankFlowView(ByVal pTankName As String, _
                               ByVal pTankTask As EMTankTask)

    End Sub

    ''' <summary>
    ''' Without an argument the current tank is shown; when no tank is current, nothing happens
    ''' after the configuration check.
    ''' </summary>
    Public Overridable Sub showSingleView()
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看实时图表。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        If mCurrentTank IsNot Nothing Then
            showSingleView(mCurrentTank)
        End If
    End Sub

    Public Overridable Sub showSingleView(ByVal pTank As TankBase)
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看实时图表。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        ' Only tanks the farm reports as active are shown, and never after halt. A disposed view
        ' is dropped and the method recurses once, which reaches the creation branch. A new view
        ' receives its tank after showView; an existing one receives it before activation.
        If Not _Halt AndAlso pTank IsNot Nothing AndAlso MyHub.mModuleMain.mTankFarm.haveActiveTank(pTank.mGID) Then
            If mSingleTankView Is Nothing Then
                mSingleTankView = New FMSingleTankView
                MyHub.mBase.mViewAssistant.showView(mSingleTankView)
                mSingleTankView.mTank = pTank
            ElseIf mSingleTankView.IsDisposed Then
                mSingleTankView = Nothing
                showSingleView(pTank)
            Else
                mSingleTankView.mTank = pTank
                MyHub.mBase.mViewAssistant.activeView(mSingleTankView)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, each with its own message:
    ''' configuration, login, current tank, at least one gauge, then a main gauge. The dialog is
    ''' modal to the main form and disposed by Using.
    ''' </summary>
    Public Overridable Sub gaugeAccess()
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法进行仪表操作。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If Not MyHub.mBase.mUserManager.Identity.IsAuthenticated Then
            MsgBox("请登陆以后，再进行仪表操作。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If mCurrentTank Is Nothing Then
            MsgBox("请选择要进行操作的罐。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If mCurrentTank.gaugeCount = 0 Then
            MsgBox("当前罐未设置关联仪表，无法进行仪表操作。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            If mCurrentTank.mMainGauge Is Nothing Then
                MsgBox("当前罐未设置主仪表，无法进行仪表操作。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
            Using tForm As New FMGaugeAccess
                If mCurrentTank IsNot Nothing Then
                    tForm.mTankGID = MyHub.mModuleMain.mTankView.mCurrentTank.mGID
                End If
                tForm.ShowDialog(MyHub.globalMainFormAdapter.getForm)
                tForm.Close()
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Allowed only on the server, then only when the system is configured and a user is logged in.
    ''' The dialog opens even with no current tank, in which case mTankGID is not assigned.
    ''' </summary>
    Public Sub manualData()
        If Not MyHub.mBase.mLocalIsServer Then
            MsgBox(My.Resources.rsNotServer, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox(My.Resources.rsCheckSystemOK, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If Not MyHub.mBase.mUserManager.Identity.IsAuthenticated Then
            MsgBox(My.Resources.rsNotAuthenticated, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        Using tForm As New FMManualData
            If mCurrentTank IsNot Nothing Then
                tForm.mTankGID = MyHub.mModuleMain.mTankView.mCurrentTank.mGID
            End If
            tForm.ShowDialog(MyHub.globalMainFormAdapter.getForm)
            tForm.Close()
        End Using

    End Sub

    ''' <summary>
    ''' showMultiView, showMultiPressView and showShellTemView share one pattern. They stop when
    ''' halted, re-post cross-thread calls with BeginInvoke, check the configuration, then either
    ''' create the single form or activate the existing one.
    ''' </summary>
    Public Overridable Sub showMultiView()
        If _Halt Then
            Exit Sub
        End If

        If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
            MyHub.globalMainFormAdapter.getForm.BeginInvoke(New EventHandler(Sub() showMultiView()), Nothing, EventArgs.Empty)
            Exit Sub
        End If
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看实时图表。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If mMultiTankView Is Nothing OrElse mMultiTankView.IsDisposed Then
            mMultiTankView = New FrmMultiTankView
            MyHub.mBase.mViewAssistant.showView(mMultiTankView)
        Else
            MyHub.mBase.mViewAssistant.activeView(mMultiTankView)
        End If

    End Sub

    Public Overridable Sub showMultiPressView()
        If _Halt Then
            Exit Sub
        End If
        If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
            MyHub.globalMainFormAdapter.getForm.BeginInvoke(New EventHandler(Sub() showMultiPressView()), Nothing, EventArgs.Empty)
            Exit Sub
        End If
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看实时图表。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        If mMultiPressView Is Nothing OrElse mMultiPressView.IsDisposed Then
            mMultiPressView = New FrmMultiTankPressView
            MyHub.mBase.mViewAssistant.showView(mMultiPressView)
        Else
            MyHub.mBase.mViewAssistant.activeView(mMultiPressView)
        End If

    End Sub

    Public Overridable Sub showShellTemView()
        If _Halt Then
            Exit Sub
        End If
        If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
            MyHub.globalMainFormAdapter.getForm.BeginInvoke(New EventHandler(Sub() showShellTemView()), Nothing, EventArgs.Empty)
            Exit Sub
        End If
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            MsgBox("系统还未配置完毕，无法查看实时图表。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        If mShellTemView Is Nothing OrElse mShellTemView.IsDisposed Then
            mShellTemView = New FMShellTemperatureView
            MyHub.mBase.mViewAssistant.showView(mShellTemView)
        Else
            MyHub.mBase.mViewAssistant.activeView(mShellTemView)
        End If

    End Sub
#End Region

#Region "init"
    ''' <summary>
    ''' Storing the event sources in WithEvents fields attaches their Handles methods. The filter is
    ''' created and initialised. The first tank enumerated from the farm's dictionary becomes
    ''' current directly, without raising eCurrentTankChanged; with an empty dictionary the current
    ''' tank is left as it was. The method always returns success.
    ''' </summary>
    Public Function init() As SuccessFailResult
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent

        mTankFileter = New TankViewFilter : mTankFileter.init()

        Dim tTankConfigDict As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
        If tTankConfigDict.Count > 0 Then
            For Each tTank As KeyValuePair(Of Guid, TankBase) In tTankConfigDict
                _CurrentTank = tTank.Value
                Exit For
            Next
        End If

        Return SuccessFailResult.mSuccessResult

    End Function
#End Region

#Region "Dispose"
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The halt flag is set before anything closes, so the show methods that check it stop
        ' opening views during shutdown. breakEvents then keeps eSelectTank from changing the
        ' current tank.
        If Not Me.disposedValue Then
            If disposing Then
                _Halt = True
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Static, "正在关闭罐显示模块...")

                breakEvents()
                ' Under Mono a form is not closed while a dialog holds the main window (a restart from the
                ' closing tank configuration): the views are disposed as well, so no old view stays open.
                If pCommFormDict IsNot Nothing AndAlso pCommFormDict.Count > 0 Then
                    ' Each cached form is closed, then disposed, and the cache is cleared before
                    ' the dedicated view fields are handled.
                    For Each tForm As Form In pCommFormDict.Values
                        If tForm IsNot Nothing Then
                            tForm.Close()
                            tForm.Dispose()
                        End If
                    Next
                    pCommFormDict.Clear()
                End If

                If mTaskForm IsNot Nothing Then
                    mTaskForm.Close()
                    mTaskForm.Dispose()
                End If

                If mSingleTankView IsNot Nothing Then
                    mSingleTankView.Close()
                    mSingleTankView.Dispose()
                End If

                If mMultiTankView IsNot Nothing Then
                    mMultiTankView.Close()
                    mMultiTankView.Dispose()
                End If

                If mTableView IsNot Nothing Then
                    mTableView.Close()
                    mTableView.Dispose()
                End If

                If mMultiPressView IsNot Nothing Then
                    mMultiPressView.Close()
                    mMultiPressView.Dispose()
                End If

                If mShellTemView IsNot Nothing Then
                    mShellTemView.Close()
                    mShellTemView.Dispose()
                End If

                If mChartView IsNot Nothing Then
                    mChartView.Close()
                    mChartView.Dispose()
                End If

                If mTaskForm IsNot Nothing Then
                    mTaskForm.Close()
                End If

                If mTankFileter IsNot Nothing Then
                    mTankFileter.Dispose()
                End If

            End If

            ' Assigning Nothing to the event's backing field drops every subscriber at once.
            ' Clearing the WithEvents fields below detaches their Handles methods.
            eCurrentTankChangedEvent = Nothing

            mSingleTankView = Nothing
            mMultiTankView = Nothing
            mMultiPressView = Nothing
            mTableView = Nothing
            mShellTemView = Nothing
            mTaskForm = Nothing
            mChartView = Nothing
            mTaskForm = Nothing
            mTankFileter = Nothing
            _CurrentTank = Nothing
            _GlobalEvent = Nothing
            _MyEvent = Nothing
            pCommFormDict = Nothing

        End If
        Me.disposedValue = True

    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "GlobalEvent"
    Private WithEvents _GlobalEvent As GlobalEvent = Nothing
    Private Sub _GlobalEvent_globalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
    End Sub
#End Region

#Region "Module Event"
    Private WithEvents _MyEvent As MyEvent

    Private Sub _MyEvent_eTMEvent(ByVal sender As Object, ByVal e As TMEventArgs) Handles _MyEvent.eTMEvent
    End Sub
#End Region

    ''' <summary>
    ''' The value is forwarded only to the single-tank and multi-tank views, and only when they
    ''' exist.
    ''' </summary>
    Public Property mHalt As Boolean
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
            If mSingleTankView IsNot Nothing Then
                mSingleTankView.mHalt = _Halt
            End If

            If mMultiTankView IsNot Nothing Then
                mMultiTankView.mHalt = _Halt
            End If
        End Set
    End Property
    ''' <summary>
    ''' Checked by the show methods that test halt, and by showSingleView, to refuse work after a
    ''' halt; Dispose sets it to True.
    ''' </summary>
    Protected _Halt As Boolean '自己是否终止了，传值

#Region "mInitOK"
    Private _mInitOK As Boolean
    Public Property mInitOK As Boolean
        Get
            Return _mInitOK
        End Get
        Set(ByVal value As Boolean)
            _mInitOK = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The show methods reuse these forms until one is Nothing or disposed. Dispose closes each
    ''' form that is set, then clears every field.
    ''' </summary>
    Public mSingleTankView As FMSingleTankView
    Public mMultiTankView As FrmMultiTankView
    Public mMultiPressView As FrmMultiTankPressView
    Public mShellTemView As FMShellTemperatureView
    Public mTableView As FrmTableView
    Public mChartView As FMTMChart
    Public mTaskForm As FrmTankTask
    Public mTankFileter As TankViewFilter

    ''' <summary>
    ''' Matches showMDIChild's signature, so Invoke can call it with the three arguments in order.
    ''' </summary>
    Private Delegate Sub showViewDelegate(ByVal pViewType As Type, ByVal pObject As Guid, ByVal pUserState As Object)

End Class

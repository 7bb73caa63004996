' Shows one SmallTankView per tank from the module's current filter inside xTankContainer, keeps
' track of which view is current, and displays totals of volume, mass, inflow and outflow across
' views that are not halted. Loading calls run, which binds the global, module and current-tank
' events before building the views. A filter-change event rebuilds the views, and each tank's
' calc-end event recomputes the totals on the UI thread. The module's current-tank change selects
' and scrolls to the matching view, while a view's own select event only changes the local current
' view. Closing the form goes through disposeMe, which unbinds events and disposes the views.
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports Lorvinix.ShareModule.Base
Public Class FrmMultiTankView
  Implements IFormRun
  Private WithEvents _GlobalEvent As GlobalEvent
  Private WithEvents _MyEvent As MyEvent
  Private _CurrentTankView As SmallTankView
  Public Property mLoaded As Boolean Implements IFormRun.mLoaded
  Private _halt As Boolean

  ''' <summary>
  ''' Rebuilds from scratch: old views are detached and disposed first, and DoEvents lets pending UI
  ''' messages run before new controls are added. Totals are recalculated at the end even if the
  ''' build failed or the filter is empty, so the labels then show zero.
  ''' </summary>
  Private Sub showTanks()
    If Me.xTankContainer.Controls.Count > 0 Then
      Me.clearTankView(True)
      Application.DoEvents()
    End If
    Dim rnd As New Random
    Try
      Dim pDict As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankView.mTankFileter.getFilterTankDict
      If pDict.Count > 0 Then
        Dim pTank As SmallTankView
        For Each iTank As TankBase In pDict.Values
          pTank = New SmallTankView
          pTank.mTank = iTank
          pTank.Name = iTank.mTankName
          AddHandler pTank.eTankSelected, AddressOf pTank_eTankSelected
          AddHandler pTank.eTankDoubleSelected, AddressOf pTank_eTankDoubleSelected
          ' Totals follow every tank calculation through this handler; clearTankView removes it so
          ' a tank does not keep calling into a discarded form.
          AddHandler iTank.eCalcEnd, AddressOf calcSum

          Me.xTankContainer.Controls.Add(pTank)
          pTank.ContextMenuStrip = MyHub.mModuleMainForm.xMenuStripTank
          ' clearTankView has reset the current view, so after a rebuild the first tank in
          ' dictionary order becomes current.
          If _CurrentTankView Is Nothing Then
            _CurrentTankView = pTank
          End If
          ' When the module has no current tank yet, the first listed tank is made current.
          If MyHub.mModuleMain.mTankView.mCurrentTank Is Nothing Then
            MyHub.mModuleMain.mTankView.changCurrentTank(iTank, True)
          End If
        Next
      Else
        _CurrentTankView = Nothing
      End If
    Catch ex As Exception
      MyHub.mBase.mDebugLog.writerDebugError(Me, ex, "FrmMultiTankView.showTanks")
    End Try
    Me.calcSum(Me, EventArgs.Empty)
  End Sub
  Private Delegate Sub calcSumCaller(ByVal sender As Object, ByVal e As System.EventArgs)
  ''' <summary>
  ''' Raised by each tank's eCalcEnd, possibly off the UI thread; BeginInvoke re-enters
  ''' asynchronously on the UI thread. Positive flows add to inflow and negative ones to outflow, so
  ''' outflow shows as a negative sum: flows 12.5, -3.0 and 0 give inflow 12.5 and outflow -3.0, and
  ''' zero counts in neither.
  ''' </summary>
  Private Sub calcSum(ByVal sender As Object, ByVal e As System.EventArgs)
    If Me.InvokeRequired Then
      Dim pCaller As New calcSumCaller(AddressOf calcSum)
      Me.BeginInvoke(pCaller, New Object() {sender, e})
    Else
      ' After breakEvent this field is Nothing, so callbacks queued after closing leave the labels
      ' alone.
      If _MyEvent Is Nothing Then Return
      Dim pTank As SmallTankView
      Dim iTank As TankBase
      Dim fVolumeTotal As Double
      Dim fMassTotal As Double
      Dim fInFlowTotal As Double
      Dim fOutFlowTotal As Double
      For Each iC As Control In Me.xTankContainer.Controls
        If TypeOf (iC) Is SmallTankView Then
          pTank = CType(iC, SmallTankView)
          ' Halted views are those being cleared or paused, and they drop out of the totals.
          If pTank.mHalt Then Continue For
          iTank = pTank.mTank
          ' A missing volume or mass counts as zero.
          fVolumeTotal = fVolumeTotal + iTank.mData.fTGSV.GetValueOrDefault(0D)
          fMassTotal = fMassTotal + iTank.mData.fWeightInAir.GetValueOrDefault(0D)
          If iTank.mData.fVolumeFlow > 0 Then
            fInFlowTotal = fInFlowTotal + iTank.mData.fVolumeFlow
          ElseIf iTank.mData.fVolumeFlow < 0 Then
            fOutFlowTotal = fOutFlowTotal + iTank.mData.fVolumeFlow
          End If
        End If
      Next
      Try
        ' Volume and mass are rounded to whole units, flows to one decimal.
        Me.xVolume.Text = fVolumeTotal.ToString("F0")
        Me.xMass.Text = fMassTotal.ToString("F0")
        Me.xInFlow.Text = fInFlowTotal.ToString("F1")
        Me.xOutFlow.Text = fOutFlowTotal.ToString("F1")
      Catch ex As Exception
        MyHub.mBase.mDebugLog.writerError("aaa", ex)
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Dispose only happens after Controls.Clear and the index loop, because disposing a child
  ''' control removes it from its parent and would shift the indexes mid-loop. Handlers are removed
  ''' here, so the same delegates added in showTanks must be used.
  ''' </summary>
  Private Sub clearTankView(Optional ByVal pDispose As Boolean = False)
    Dim pCount As Integer = Me.xTankContainer.Controls.Count
    Dim iTankView As SmallTankView
    Dim pList As List(Of SmallTankView) = New List(Of SmallTankView)
    For i As Integer = 0 To pCount - 1
      Dim iC = Me.xTankContainer.Controls.Item(i)
      If TypeOf (iC) Is SmallTankView Then
        iTankView = CType(iC, SmallTankView)
        Dim pTank As TankBase = iTankView.mTank
        ' Marks the view halted so a pending calcSum skips it.
        iTankView.mHalt = True
        RemoveHandler iTankView.eTankSelected, AddressOf pTank_eTankSelected
        RemoveHandler iTankView.eTankDoubleSelected, AddressOf pTank_eTankDoubleSelected
        RemoveHandler pTank.eCalcEnd, AddressOf calcSum
        If pDispose Then
          pList.Add(iTankView)
        End If
      End If
    Next
    Me.xTankContainer.Controls.Clear()
    _CurrentTankView = Nothing
    If pDispose AndAlso pList.Count > 0 Then
      For Each iTankView In pList
        iTankView.disposeMe()
      Next
      pList.Clear()
    End If
  End Sub

  ''' <summary>
  ''' Double-select makes the view current and asks the module's tank view to open the single view
  ''' for its tank.
  ''' </summary>
  Private Sub pTank_eTankDoubleSelected(ByVal sender As Object, ByVal e As TankEventArgs)
    Dim pTankView As SmallTankView = CType(sender, SmallTankView)
    Me.showSelected(pTankView)
    MyHub.mModuleMain.mTankView.showSingleView(pTankView.mTank)
  End Sub

  Private Sub pTank_eTankSelected(ByVal sender As Object, ByVal e As TankEventArgs)
    Me.showSelected(CType(sender, SmallTankView))
  End Sub
  ''' <summary>
  ''' Changes only the local current view; the module's current tank is not updated here.
  ''' </summary>
  Private Sub showSelected(ByVal pTankView As SmallTankView)
    _CurrentTankView = pTankView
    Me.xTankContainer.ScrollControlIntoView(_CurrentTankView)
  End Sub

  ''' <summary>
  ''' Runs on every activation: maximizes unless multi-view mode is on, points the shared menu
  ''' command at this form, refreshes the command's enabled state and scrolls back to the current
  ''' view.
  ''' </summary>
  Private Sub FrmMultiTankView_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
    If Not MyHub.mBase.mGlobalProperty.mMultiView Then
      Me.WindowState = FormWindowState.Maximized
    End If
    Me.contextCommand()
    Me.checkControl()
    If Not _CurrentTankView Is Nothing Then
      Me.xTankContainer.ScrollControlIntoView(_CurrentTankView)
    End If
  End Sub

  Private Sub FrmMultiTankView_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Me.disposeMe()
  End Sub

  Private Sub FrmMultiTankView_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

  End Sub

  Private Sub xTankContainer_Click(sender As Object, e As System.EventArgs) Handles xTankContainer.Click
    If Not _CurrentTankView Is Nothing Then
      Me.xTankContainer.ScrollControlIntoView(_CurrentTankView)
    End If
  End Sub
  Private Sub FrmMultiTankView_Load(sender As Object, e As System.EventArgs) Handles Me.Load
    Me.run()
    Me.mLoaded = True
  End Sub

  Public Sub run() Implements IFormRun.run
    Me.bindEvent()
    Me.showTanks()
  End Sub


  ''' <summary>
  ''' Syncs the local current view with the module's current or default tank. Nothing is done when
  ''' it already matches; otherwise the first view holding an equal tank becomes current, and
  ''' scrolling happens only while the form is visible.
  ''' </summary>
  Private Sub currentTankChanged(ByVal sender As Object, ByVal e As EventArgs)
    Dim pTank As TankBase = MyHub.mModuleMain.mTankView.getCurrentOrDefaultTank
    If pTank Is Nothing Then Return
    If _CurrentTankView Is Nothing OrElse _CurrentTankView.mTank Is Nothing OrElse Not _CurrentTankView.mTank.Equals(pTank) Then
      For Each iC As Control In Me.xTankContainer.Controls
        If TypeOf (iC) Is SmallTankView Then
          Dim pTView As SmallTankView = CType(iC, SmallTankView)
          If pTView.mTank.Equals(pTank) Then
            _CurrentTankView = pTView
            If Me.Visible Then
              Me.xTankContainer.ScrollControlIntoView(_CurrentTankView)
            End If
            Return
          End If
        End If
      Next
    End If
  End Sub
  Private Sub contextCommand()
    ' The main form's gauge access menu item is shared, so each activation rebinds it to this
    ' form's command.
    MyHub.mModuleMainForm.xMenuGaugeAccess.Command = Me.xCmdGaugeAccess
  End Sub

  Private Sub xClose_Click(sender As Object, e As System.EventArgs) Handles xClose.Click
    Me.Close()
  End Sub

  Private Sub _MyEvent_eTMEvent(sender As Object, e As TMEventArgs) Handles _MyEvent.eTMEvent
    ' Only filter changes matter to this form; they trigger a full rebuild.
    Select Case e.mEvent
      Case EnumTankMonitor.EnumTMEvents.eFilterChange
        Me.showTanks()
    End Select
  End Sub

  Private Sub _GlobalEvent_eUserRightChange(sender As Object, e As System.EventArgs) Handles _GlobalEvent.eUserRightChange
    ' A rights change can arrive off the UI thread, so the call is re-posted to the UI thread
    ' first.
    If Me.InvokeRequired Then
      Dim pCaller As New EventHandler(AddressOf _GlobalEvent_eUserRightChange)
      Me.BeginInvoke(pCaller, New Object() {sender, e})
    Else
      Me.checkControl()
    End If
  End Sub
  ''' <summary>
  ''' The command is enabled only when the system config is OK, the local machine is the server and
  ''' the user holds the gauge access right; failing any one disables it.
  ''' </summary>
  Private Sub checkControl()
    If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK OrElse Not MyHub.mBase.mLocalIsServer Then
      Me.xCmdGaugeAccess.Enabled = False
    Else
      Me.xCmdGaugeAccess.Enabled = True
    End If
    Me.xCmdGaugeAccess.Enabled = Me.xCmdGaugeAccess.Enabled AndAlso MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Access.GaugeAccess")
  End Sub
  ''' <summary>
  ''' Assigning the WithEvents fields hooks their Handles methods; the current-tank event is hooked
  ''' by hand and has to be unhooked by breakEvent.
  ''' </summary>
  Public Sub bindEvent() Implements IFormRun.bindEvent
    _GlobalEvent = MyHub.mBase.mGlobalEvent
    _MyEvent = MyHub.mModuleMain.mEvent
    AddHandler MyHub.mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
  End Sub

  ''' <summary>
  ''' Clearing the WithEvents fields detaches their Handles methods; the tank view is checked for
  ''' Nothing before unhooking.
  ''' </summary>
  Public Sub breakEvent() Implements IFormRun.breakEvent
    _GlobalEvent = Nothing
    _MyEvent = Nothing

    If Not MyHub.mModuleMain.mTankView Is Nothing Then
      RemoveHandler MyHub.mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
    End If

  End Sub

  ''' <summary>
  ''' Called from FormClosed: unbinds events, then detaches and disposes every tank view.
  ''' </summary>
  Public Sub disposeMe()
    Me.breakEvent()
    Me.clearTankView(True)
    _MyEvent = Nothing
    _GlobalEvent = Nothing
  End Sub

  ''' <summary>
  ''' Setting True halts every child view; setting False does not resume them.
  ''' </summary>
  Public Property mHalt() As Boolean
    Get
      Return Me._halt
    End Get
    Set(ByVal value As Boolean)
      Me._halt = value
      If _halt Then
        Dim pCount As Integer = Me.xTankContainer.Controls.Count
        For i = 0 To pCount - 1
          Dim pView = Me.xTankContainer.Controls.Item(i)
          If TypeOf (pView) Is SmallTankView Then
            CType(pView, SmallTankView).mHalt = True
          End If
        Next
      End If
    End Set
  End Property

  Private Delegate Sub _GlobalEvent_globalStatusChangeCaller(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)

End Class

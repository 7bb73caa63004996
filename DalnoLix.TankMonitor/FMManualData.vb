' Runs a dialog for editing manual tank or gauge data: the user picks an object in a tree, and one
' UCManualData panel for that object is shown and saved. Load calls run, which fills the tree,
' subscribes to its selection event and opens a panel for the starting tank. Each tree selection
' swaps in a new panel. Apply and OK save each panel and then the tank farm's tank and gauge data.
' Closing the form unsubscribes from the tree and disposes the panel.
Option Explicit On
Option Strict On

Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Utility

Public Class FMManualData



    ''' <summary>
    ''' Fixed GUID passed to the tree's init to identify this form.
    ''' </summary>
    Private ReadOnly _MyClassGID As Guid = New Guid("{5F8B97F0-14EC-4054-9B8A-8BEA7B2B59D5}")

    ''' <summary>
    ''' Setting this before the form loads preselects a tank. run only falls back to the tank view's
    ''' current tank while this is still Guid.Empty.
    ''' </summary>
    Public Property mTankGID As Guid
        Set(value As Guid)
            _CurrentTankGID = value
        End Set
        Get
            Return _CurrentTankGID
        End Get
    End Property

    Private _CurrentTankGID As Guid = Guid.Empty
    ''' <summary>
    ''' Set only when a gauge is picked in the tree.
    ''' </summary>
    Private _CurrentGaugeGID As Guid = Guid.Empty

    Private Sub FMManualData_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.disposeMe()
    End Sub

    Private Sub FMManualData_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.run()
        ' mLoaded is set after run, so the checkControl call inside run returns early with both
        ' buttons disabled.
        mLoaded = True
    End Sub

    Private Sub showTree()
        ' The setting decides whether the tree lists tanks together with gauges or tanks only.
        If MyHub.mModuleMain.mProperty.mEnableGaugeHandValue Then
            Me.xTankTree.init(Me._MyClassGID, _CurrentTankGID, DalnoLix.Entity.EMObjectType.MObjectTypeTankAndGauge, DalnoLix.Entity.EMObjectType.gauge)
        Else
            Me.xTankTree.init(Me._MyClassGID, _CurrentTankGID, DalnoLix.Entity.EMObjectType.tank, DalnoLix.Entity.EMObjectType.gauge)
        End If
        Me.xTankTree.run()
    End Sub

    Public Sub checkControl(Sender As Object, pIsChange As Boolean)
        ' Both buttons are disabled first, so every early return leaves them off.
        Me.xApplay.Enabled = False
        Me.xOK.Enabled = False

        If Not Me.mLoaded Then Return
        If pIsChange AndAlso Me.checkReady() Then
            If pIsChange Then
                xApplay.Enabled = True
                xOK.Enabled = True
            End If

            MyHub.mBase.setControlEnable(xApplay, False)
            MyHub.mBase.setControlEnable(xOK, False)
        End If
    End Sub

    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean
        Return True
    End Function

    Public Sub loadData()

    End Sub

    Public Property mLoaded As Boolean

    Public Sub saveData(pSaveToStorage As Boolean)
        ' An empty container skips the tank farm saves as well.
        If Not Me.xControlContainer.Controls.Count > 0 Then Return
        ' Each child is cast to UCManualData, so the container must hold only such panels.
        For Each lControl As UCManualData In Me.xControlContainer.Controls
            lControl.saveData(pSaveToStorage)
        Next
        MyHub.mModuleMain.mTankFarm.saveTankData(Nothing)
        MyHub.mModuleMain.mTankFarm.saveGaugeData(Nothing)
    End Sub

    Private Sub xApplay_Click(sender As Object, e As EventArgs) Handles xApplay.Click
        Me.saveData(True)
        ' Apply keeps the dialog open, and passing False turns the buttons off until the next
        ' change.
        Me.checkControl(sender, False)
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        Me.saveData(True)
        ' Setting DialogResult closes a modal dialog, which raises FormClosed and disposes the
        ' panel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub controlChanged(sender As Object, e As EventArgs)
        Me.checkControl(sender, True)
    End Sub

    Private Sub loadTankManualControl()
        ' Only one panel is kept at a time; the old one is unhooked and disposed first.
        Me.clearControls()
        Dim lControl As New UCManualData
        lControl.mBindType = DalnoLix.Entity.EMObjectType.tank
        lControl.mTankGID = _CurrentTankGID

        lControl.run()

        lControl.Dock = DockStyle.Fill

        ' The handler is attached after run, so only changes raised after loading reach
        ' checkControl.
        AddHandler lControl.changed, AddressOf Me.controlChanged
        Me.xControlContainer.Controls.Add(lControl)

    End Sub

    Private Sub loadGaugeManualControl()
        Me.clearControls()
        Dim lControl As New UCManualData
        lControl.mBindType = DalnoLix.Entity.EMObjectType.gauge
        lControl.mGaugeID = _CurrentGaugeGID

        lControl.run()

        lControl.Dock = DockStyle.Fill

        AddHandler lControl.changed, AddressOf Me.controlChanged
        Me.xControlContainer.Controls.Add(lControl)

    End Sub

    Private Sub clearControls()
        If Me.xControlContainer.Controls.Count <= 0 Then Return
        ' Every child must implement IFormPart and IDisposable, or these loops fail on the cast.
        For Each ctrl As DalnoLix.IFormPart In Me.xControlContainer.Controls
            RemoveHandler ctrl.changed, AddressOf Me.controlChanged
        Next
        For Each ctrl As IDisposable In Me.xControlContainer.Controls
            ctrl.Dispose()
        Next
        Me.xControlContainer.Controls.Clear()

    End Sub

    Public Sub bindEvent()
        AddHandler Me.xTankTree.eSelected, AddressOf tankSelected
    End Sub

    Public Sub breakEvent()
        ' The Nothing check lets disposeMe run even when the tree is gone.
        If Me.xTankTree IsNot Nothing Then
            RemoveHandler xTankTree.eSelected, AddressOf tankSelected
        End If
    End Sub

    Public Sub disposeMe()
        Me.breakEvent()
        clearControls()

    End Sub

    Public Property mHalt As Boolean

    Public Function run() As SuccessFailResult
        Me.showTree()
        bindEvent()
        ' Example: the dialog opens with no tank set while the tank view shows a tank, so that
        ' tank's GID is used and its panel is loaded.
        If Object.Equals(_CurrentTankGID, Guid.Empty) AndAlso MyHub.mModuleMain.mTankView.mCurrentTank IsNot Nothing Then
            _CurrentTankGID = MyHub.mModuleMain.mTankView.mCurrentTank.mGID
        End If

        If _CurrentTankGID <> Guid.Empty Then
            loadTankManualControl()
        End If
        checkControl(Me, False)


    End Function

    ''' <summary>
    ''' Other object types are ignored. Errors are logged instead of being passed back to the tree's
    ''' event source.
    ''' </summary>
    Private Sub tankSelected(sender As Object, e As TankTreeEventArgs)
        Try
            If e.mObjectType = DalnoLix.Entity.EMObjectType.tank Then
                _CurrentTankGID = e.mObjectGID
                loadTankManualControl()
            ElseIf e.mObjectType = DalnoLix.Entity.EMObjectType.gauge Then
                _CurrentGaugeGID = e.mObjectGID
                loadGaugeManualControl()
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try

    End Sub


End Class

' A Windows Forms user control that shows one tank in compact form, binds it to a TankBase, and
' keeps its child displays and selection highlight current. Control flows from Load or the mTank
' setter into run, which wires the child displays, subscribes to the tank's events and draws the
' first values. Tank events may arrive on other threads, so each handler hands itself back to the
' UI thread. Selection is kept in step across views through the shared module event hub. mHalt and
' disposeMe stop all further updates.
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports DalnoLix.ShareModuleV201

Public Class SmallTankView
    Implements ITankContainer

    ''' <summary>
    ''' Both WithEvents fields are assigned in bindEvent, so the Handles clauses for _myEvent only
    ''' fire after run has executed at least once.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _myEvent As MyEvent


    Private _TankName As String
    Private _TankLocation As Point
    Private _TankSize As Size
    Public Sub scaleTank(ByVal pSize As SizeF)
    End Sub

    Public ReadOnly Property mSmallTankView() As UCSmallTank
        Get
            Return xSmallTank
        End Get
    End Property
#Region "事件"
    '定义事件
    Public Event eTankSelected As TankSelectedEventHandler
    Public Event eTankDoubleSelected As TankSelectedEventHandler
#End Region

    '定义 Tank对象
    Private _Tank As TankBase
    Dim _isSelected As Boolean = False
    Public Property mTank() As TankBase Implements DalnoLix.TankMonitor.Base.ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(ByVal value As TankBase)
            ' A Nothing value is ignored, so clearing the tank has no effect and the previous tank
            ' stays bound.
            If Not Me.DesignMode AndAlso value IsNot Nothing Then
                '先清除原先的tank
                If _Tank IsNot Nothing Then
                    ' Detaches this control's handlers from the old tank before the field is
                    ' replaced, because breakEvent can only unsubscribe from the tank that _Tank
                    ' currently holds.
                    breakEvent()
                End If
                '赋值
                _Tank = value
                mSmallTankView.mTank = _Tank
                ' Before Load, the tank is only stored, and SmallTankView_Load calls run later.
                ' After Load, run is called at once so the displays rebind to the new tank.
                If Not mLoaded Then
                    Return
                End If
                run()
            End If
        End Set
    End Property
    Private Sub showValue()
    End Sub
    Private Sub showBaseInfo()
    End Sub
    '获取罐名称
    Public ReadOnly Property mTankName() As String
        Get
            ' Returns an empty string when the tank or its config is missing, so callers never
            ' receive Nothing.
            If _Tank Is Nothing OrElse _Tank.mConfig Is Nothing Then
                Return ""
            End If
            Return _Tank.mConfig.fTankName
        End Get
    End Property

    Public ReadOnly Property mIsSelected() As Boolean
        Get
            Return _isSelected
        End Get
    End Property
    Dim _defaultBackColor As Color
    ''' <summary>
    ''' The colour restored here was captured by run only while the view was unselected, so the blue
    ''' highlight is never saved as the default.
    ''' </summary>
    Public Sub lostSelected()
        If _isSelected Then
            _isSelected = False
            Me.BackColor = _defaultBackColor
        End If
    End Sub
    Public Sub setSelected()
        If Not _isSelected Then
            _isSelected = True
            Me.BackColor = Color.Blue
            Me.Focus()
        End If
    End Sub


    Private Sub SmallTankView_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        If Not Me.DesignMode Then
            disposeMe()
        End If
    End Sub
    Dim _loaded As Boolean
    ''' <summary>
    ''' run is called before mLoaded is set, so a tank assigned before Load is bound exactly once
    ''' here rather than in the mTank setter.
    ''' </summary>
    Private Sub SmallTankView_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            run()
            mLoaded = True
        End If
    End Sub

    Private Sub e_Click(sender As System.Object, e As TankEventArgs) Handles xSmallTank.eTankSelected
        setSelected()
        raiseEventSeleted(New TankEventArgs(mTank.mGID))
    End Sub
    ''' <summary>
    ''' Raises the local event for the container, then broadcasts the tank's GID through the hub so
    ''' that other views can drop their highlight.
    ''' </summary>
    Private Sub raiseEventSeleted(ByVal pEvent As TankEventArgs)
        RaiseEvent eTankSelected(Me, pEvent)
        MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, mTank.mTankName)
    End Sub

    Private Sub e2_Click(sender As System.Object, e As EventArgs) Handles Me.Click
        setSelected()
        raiseEventSeleted(New TankEventArgs(mTank.mGID))
    End Sub


    '获取到一个数据
    Private Sub _Tank_eReceiveData(ByVal sender As System.Object, ByVal e As TankChangedEventArgs)
        ' Updates are dropped while the hub base or this control is halted, disposed or hidden.
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse IsDisposed OrElse Not Visible OrElse _disposed Then
            Return
        End If
        If Me.InvokeRequired Then
            Dim d As New _Tank_eDataChangeCaller(AddressOf _Tank_eReceiveData)
            ' BeginInvoke queues the call without waiting, so the worker thread that raised the
            ' data event is not blocked by painting.
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            ' Heat tube and agitator changes do not refresh the values.
            If e.mChangedType <> EnumTankChanged.HeatTube AndAlso e.mChangedType <> EnumTankChanged.Agitator Then
                showValue()
            End If
        End If
    End Sub
    Private Delegate Sub _Tank_eDataChangeCaller(ByVal sender As System.Object, ByVal e As TankChangedEventArgs)

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Private Sub _myEvent_eSelectTank(sender As Object, e As TwoEventArgs(Of Guid, String)) Handles _myEvent.eSelectTank
        ' A view ignores the broadcast it raised itself, because it has already called
        ' setSelected. Example: clicking tank A sends A's GID, and tank B sees that e.m1 differs
        ' from its own GID and calls lostSelected.
        If sender Is Nothing OrElse Me.Equals(sender) OrElse IsDisposed OrElse Not Visible Then
            Return
        End If
        If Me.InvokeRequired Then
            If Me.Visible AndAlso Not Me.IsDisposed Then
                Dim d As New EventHandler(Of TwoEventArgs(Of Guid, String))(AddressOf _myEvent_eSelectTank)
                Me.BeginInvoke(d, New Object() {sender, e})
            End If
        Else
            If e Is Nothing Then
                Return
            End If

            If e.m1 = mTank.mGID Then
                setSelected()
            Else
                lostSelected()
            End If
        End If
    End Sub

    Private Sub e_DoubleClick(sender As Object, e As System.EventArgs) Handles xPanelTank.DoubleClick, PanelEx1.DoubleClick, Me.DoubleClick
        setSelected()
        RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(mTank.mGID))
    End Sub


    Private Sub UcSmallTank_eTankDoubleSelected(sender As Object, e As TankEventArgs) Handles xSmallTank.eTankDoubleSelected
        setSelected()
        RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(mTank.mGID))
    End Sub

    Private Sub TableLayoutPanel1_Click(sender As Object, e As EventArgs)
        setSelected()
        raiseEventSeleted(New TankEventArgs(mTank.mGID))
    End Sub

    ''' <summary>
    ''' Called from run, so the tank events are subscribed each time run executes.
    ''' </summary>
    Public Sub bindEvent()
        _myEvent = MyHub.mModuleMain.mEvent
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        If _Tank IsNot Nothing Then
            AddHandler _Tank.eReceiveData, AddressOf _Tank_eReceiveData
            AddHandler _Tank.eCalcEnd, AddressOf _Tank_CalcEnd
            AddHandler _Tank.eConfigChanged, AddressOf _Tank_ConfigChanged
        End If
    End Sub
    Public Sub breakEvent()
        If _Tank IsNot Nothing Then
            RemoveHandler _Tank.eReceiveData, AddressOf _Tank_eReceiveData
            RemoveHandler _Tank.eCalcEnd, AddressOf _Tank_CalcEnd
            RemoveHandler _Tank.eConfigChanged, AddressOf _Tank_ConfigChanged
        End If
    End Sub
#Region "初始化"

    Private _disposed As Boolean = False

    ''' <summary>
    ''' _disposed makes repeated calls return early.
    ''' </summary>
    Public Sub disposeMe()
        If _disposed Then
            Return
        End If
        ' Setting mHalt first unsubscribes from the tank and halts the child displays, so a late
        ' event bails out before the children are disposed and cleared.
        Me.mHalt = True
        _disposed = True
        breakEvent()

        If xSmallTank IsNot Nothing Then
            xSmallTank.Dispose()
        End If
        If xLevel IsNot Nothing Then
            xLevel.Dispose()
        End If
        If xTem IsNot Nothing Then
            xTem.Dispose()
        End If
        If xVolumn IsNot Nothing Then
            xVolumn.Dispose()
        End If
        If xMass IsNot Nothing Then
            xMass.Dispose()
        End If

        xSmallTank = Nothing
        _GlobalEvent = Nothing
        _myEvent = Nothing
        _Tank = Nothing

        xLevel = Nothing
        xTem = Nothing
        xVolumn = Nothing
        xMass = Nothing
    End Sub

    Dim _halt As Boolean

    Public Property mHalt As Boolean
        Get
            Return _halt
        End Get
        Set(value As Boolean)
            _halt = value

            ' Only a True value acts here. Setting mHalt back to False neither resubscribes nor
            ' resumes the child displays.
            If _halt Then
                breakEvent()
                If xSmallTank IsNot Nothing Then
                    xSmallTank.mHalt = True
                End If
                If xLevel IsNot Nothing Then
                    xLevel.mHalt = True
                End If
                If xTem IsNot Nothing Then
                    xTem.mHalt = True
                End If
                If xVolumn IsNot Nothing Then
                    xVolumn.mHalt = True
                End If
                If xMass IsNot Nothing Then
                    xMass.mHalt = True
                End If
            End If
        End Set
    End Property

    Public Property mLoaded As Boolean


    ''' <summary>
    ''' Records the unselected background, binds the child displays, subscribes to events, shows
    ''' base info through _Tank_ConfigChanged with a Nothing argument, then draws the values. The
    ''' Nothing argument makes that handler return before it calls refreshMe, so refreshMe runs only
    ''' once here.
    ''' </summary>
    Public Sub run()
        If Not _isSelected Then _defaultBackColor = BackColor
        bindControl()
        bindEvent()
        _Tank_ConfigChanged(Me, Nothing)
        refreshMe()
    End Sub
#End Region
    Private Sub refreshMe()
        showValue()
        _Tank_CalcEnd(Me, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Requires mTank and its mData to be set, because it reads them without a null check.
    ''' </summary>
    Private Sub bindControl()
        xLevel.setGlobalBase(MyHub.mModuleMain)
        xTem.setGlobalBase(MyHub.mModuleMain)
        xVolumn.setGlobalBase(MyHub.mModuleMain)
        xMass.setGlobalBase(MyHub.mModuleMain)
        With mTank.mData
            xLevel.bindStatusX(mTank.mData.fLevelStatusX, True)
            xTem.bindStatusX(mTank.mData.fTemperatureStatusX, True)
            xVolumn.bindStatusX(.fGSVStatusX, True)
            ' The mass display uses the total weight or the weight in air, depending on the same
            ' setting that _Tank_CalcEnd reads, so the status and the value always come from one
            ' source.
            If MyHub.mModuleMain.mProperty.mVacuumMassIsMain Then
                xMass.bindStatusX(.fTotalWeightStatusX, False)
            Else
                xMass.bindStatusX(.fWeightInAirStatusX, False)
            End If
        End With
    End Sub
    Private Sub _Tank_CalcEnd(sender As Object, e As EventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse IsDisposed OrElse Not Visible OrElse _disposed Then _
            Return
        If Me.InvokeRequired Then
            ' Unlike the data handler, this uses Invoke, which waits, and it first checks
            ' IsHandleCreated because Invoke needs a window handle.
            If Not mHalt AndAlso Not IsDisposed AndAlso IsHandleCreated Then
                Dim d As New EventHandler(AddressOf _Tank_CalcEnd)
                Invoke(d, New Object() {sender, e})
            End If
        Else
            If mTank Is Nothing OrElse mTank.mData Is Nothing Then Return
            With mTank.mData
                If MyHub.mModuleMain.mProperty.mVacuumMassIsMain Then
                    xMass.setValue(.fTotalWeight, .fCalcTime)
                Else
                    xMass.setValue(.fWeightInAir, .fCalcTime)
                End If
            End With
        End If
    End Sub
    Private Sub _Tank_ConfigChanged(ByVal sender As Object, ByVal e As TankBaseChangedEventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse IsDisposed OrElse Not Visible OrElse _disposed Then _
            Return
        If Me.InvokeRequired Then
            Dim d As New TankConfigChangeEventHandler(AddressOf _Tank_ConfigChanged)
            Me.Invoke(d, New Object() {sender, e})
        Else
            showBaseInfo()
            ' A Nothing argument, as passed by run, shows only the base info. A real config change
            ' also refreshes the values.
            If e Is Nothing Then Return
            refreshMe()
        End If
    End Sub

End Class

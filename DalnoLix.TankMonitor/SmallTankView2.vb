' Shows one tank as a vertical gauge picture with a main bar pair and an optional assistant bar
' pair, each pair a water bar under a product bar. Assigning mTank reads the gauges, sets the
' scale from the tank height and subscribes to the tank's data-changed event. That event calls
' showValue, which moves itself onto the UI thread and then copies levels, colours and the in/out
' indicator onto the bars. Click, double-click and hover change the background colour and raise
' selection events. Only the owner clears the selected state, through lostSelected.
Imports Lorvinix.VProgressBar
Public Class SmallTankView2
    Private WithEvents _GlobalEvent As GlobalEvent
    Private _TankName As String
    Public ReadOnly Property mVTank() As VTankProgressBar
        Get
            Return xVTank
        End Get
    End Property
    ''' <summary>
    ''' 罐容器
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mVBarContainer() As VProgressBar
        Get
            Return xVTank.mVProgressBar
        End Get
    End Property

    Public ReadOnly Property mAssistantBarContainer() As VProgressBar
        Get
            Return xVTank.mVAssistantBar
        End Get
    End Property
    Private _TankLocation As Point
    ''' <summary>
    ''' 原位置
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mTankLocation() As Point
        Get
            Return _TankLocation
        End Get
        Set(ByVal value As Point)
            ' Repeated equal assignments leave the inner gauge control untouched; a new value
            ' moves the inner gauge control, not this control.
            If _TankLocation = value Then Return
            _TankLocation = value
            xVTank.Location = value
        End Set
    End Property

    Private _TankSize As Size
    ''' <summary>
    ''' 原尺寸
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mTankSize() As Size
        Get
            Return _TankSize
        End Get
        Set(ByVal value As Size)
            If _TankSize = value Then Return
            _TankSize = value
            xVTank.Size = value
        End Set
    End Property
    ''' <summary>
    ''' 最大值-判断罐最大高度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mMaxValue() As Double
        Get
            ' The getter reads only the main bar, and the setter keeps the assistant bar on the
            ' same scale so both pairs of bars are comparable.
            Return Me.mVBarContainer.mMaxValue
        End Get
        Set(ByVal value As Double)
            Me.mVBarContainer.mMaxValue = value
            Me.mAssistantBarContainer.mMaxValue = value
        End Set
    End Property

    ''' <summary>
    ''' 最小值-罐液位最小值
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mMinValue() As Double
        Get
            Return Me.mVBarContainer.mMinValue
        End Get
        Set(ByVal value As Double)
            ' The early return compares only the main bar, relying on the setter keeping both bars
            ' equal.
            If Me.mVBarContainer.mMinValue = value Then Return
            Me.mVBarContainer.mMinValue = value
            Me.mAssistantBarContainer.mMinValue = value
        End Set
    End Property
    Public Event eTankSelected As TankSelectedEventHandler
    Public Event eTankDoubleSelected As TankSelectedEventHandler

    ''' <summary>
    ''' 罐体类
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents _Tank As TankBase
    Private _AssistantGauge As GaugeBase
    Public Property mTank() As TankBase
        Get
            Return _Tank
        End Get
        Set(ByVal value As TankBase)
            ' Assigning Nothing is ignored, so the previous tank and its display stay in place.
            If value Is Nothing Then Return
            _Tank = value
            If MyBase.DesignMode Then Return
            showTank() '用数据库中罐模型的指定值
        End Set
    End Property
    Private Sub showTank()
        If MyBase.DesignMode Then Return
        ' The main bar is only ever made visible here, never hidden, even when the tank has no
        ' main gauge.
        If _Tank.mMainGauge IsNot Nothing Then
            Me.mVBarContainer.Visible = True
        End If
        ' With more than one gauge, the assistant gauge is the last non-main gauge met while
        ' enumerating the dictionary. With three gauges the assistant bar shows only one of the
        ' other two.
        If _Tank.mGaugeList.Count > 1 Then '有娈超过一个表，不加最小值，最大高度
            Me.mAssistantBarContainer.Visible = True
            For Each mGauge As GaugeBase In _Tank.mGaugeList.Values
                If Not mGauge.Equals(_Tank.mMainGauge) Then
                    _AssistantGauge = mGauge
                End If
            Next
        Else
            Me.mAssistantBarContainer.Visible = False
            _AssistantGauge = Nothing
        End If
        ' The Handles clause has already moved the handler to this tank: it is added once only.
        RemoveHandler _Tank.eDataChanged, AddressOf _Tank_eDataChange
        AddHandler _Tank.eDataChanged, AddressOf _Tank_eDataChange
        '隐藏入库混合数据
        xImgIn.Visible = False
        Me.xVTank.BackgroundImage = Me._Tank.mTankTypeSmallImage 'get the different type of the tank
        ' The bars scale from 0 up to the tank height, so a level equal to the tank height fills
        ' the bar.
        Me.mMaxValue = Me.mTank.mTankHeight
        Me.mMinValue = 0
        showValue()
    End Sub

    ''' <summary>
    ''' 唯一刷新入口
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub refreshValue()
        Call showValue()
    End Sub
    ''' <summary>
    ''' 显示罐值
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub showValue()
        If MyBase.DesignMode Then Return
        ' BeginInvoke posts the call without waiting, so callers on other threads return before
        ' the bars change; the posted call re-enters this method on the UI thread.
        If MyBase.InvokeRequired Then
            Dim df As New showValueHandler(AddressOf showValue)
            MyBase.BeginInvoke(df)
        Else
            Try

                If mTank IsNot Nothing Then
                    ' The bars are stacked, so the product bar gets the layer above the water. For
                    ' example, Level 5000 and WaterLevel 300 give product 4700 and water 300.
                    Me.mProductBar.mValue = mTank.mData.Level - mTank.mData.WaterLevel
                    Me.mWaterBar.mValue = mTank.mData.WaterLevel
                End If
                ' The assistant gauge uses its own fLevel and fWaterLevel fields and is skipped
                ' until that gauge has data.
                If _AssistantGauge IsNot Nothing AndAlso _AssistantGauge.mData IsNot Nothing Then
                    Me.mAssistantProductBar.mValue = _AssistantGauge.mData.fLevel - _AssistantGauge.mData.fWaterLevel
                    Me.mAssistantWaterBar.mValue = _AssistantGauge.mData.fWaterLevel
                End If

                '标准外颜色
                mVBarContainer.mBorderColor = _Tank.mStatusColor
                mVTank.mVProgressBar.mBars("Product").mBarColor = _Tank.mProductBarColor

                ' The assistant border and product colour follow the tank's status only while the
                ' assistant container is shown.
                If Me.mAssistantBarContainer.Visible Then
                    mAssistantBarContainer.mBorderColor = _Tank.mStatusColor
                    mVTank.mVAssistantBar.mBars("Product").mBarColor = _Tank.mProductBarColor
                End If

                ' The input arrow shows for the input state, the output arrow for the output
                ' state, and any other state hides both.
                If _Tank.getTankFettleTruly = EnumCommon.EnumTankRunState.input Then
                    xImgIn.Show()
                    xImgOut.Hide()
                ElseIf _Tank.getTankFettleTruly = EnumCommon.EnumTankRunState.output Then
                    xImgIn.Hide()
                    xImgOut.Show()
                Else
                    xImgIn.Hide()
                    xImgOut.Hide()
                End If

                Me.xVTank.refreshBar()
            Catch ex As Exception
                ' Any exception during the update is logged and swallowed, so one failed refresh
                ' does not stop later data-change events from redrawing.
                MyHub.mBase.mDebugLog.writerError("SmallTankView.showValue1", ex)
            End Try
        End If
    End Sub
    Public ReadOnly Property mTankName() As String
        Get
            ' An empty name is returned while no tank or tank base is set, and that empty name is
            ' what the selection events carry.
            If _Tank Is Nothing OrElse _Tank.mBase Is Nothing Then Return ""
            Return _Tank.mBase.fTankName
        End Get
    End Property

    Private _OldImage As System.Drawing.Image
    Public Property mAlertImage() As System.Drawing.Image
        Get
            Return Me.xPictureBoxAlert.Image
        End Get
        Set(ByVal value As System.Drawing.Image)
            ' Only the first image replaced is remembered, so repeated alert images never
            ' overwrite the one setDefault restores.
            If _OldImage Is Nothing Then
                _OldImage = Me.xPictureBoxAlert.Image
            End If
            Me.xPictureBoxAlert.Image = value
        End Set
    End Property
    Public Sub setDefault()
        Me.xPictureBoxAlert.Visible = False
        ' Clearing _OldImage lets the next alert image capture the restored image again.
        If _OldImage IsNot Nothing Then
            xPictureBoxAlert.Image = _OldImage
            _OldImage = Nothing
        End If
        Me.mVBarContainer.setDefault()
    End Sub

    Public Property mAlert() As Boolean
        Get
            Return xPictureBoxAlert.Visible
        End Get
        Set(ByVal value As Boolean)
            xPictureBoxAlert.Visible = value
        End Set
    End Property

    Private _isSelected As Boolean = False
    Public ReadOnly Property mIsSelected() As Boolean
        Get
            Return _isSelected
        End Get
    End Property
    Public Sub lostSelected()
        _isSelected = False
        Me.BackColor = _oldBackColor
    End Sub
    ''' <summary>
    ''' Double-click selects and raises its event every time, even if the tank is already selected,
    ''' unlike a single click.
    ''' </summary>
    Private Sub e_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick, xVTank.eDoubleClick, xPictureBoxAlert.DoubleClick
        _isSelected = True
        Me.BackColor = Color.LightBlue
        RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(mTankName, Date.Now, ""))
    End Sub
    ''' <summary>
    ''' 加载控件，做初始化工作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SmallTankView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MyBase.DesignMode Then Return '设计状态，退出

        Me.xPictureBoxAlert.Visible = False
        ' The offset of xVTank is subtracted before re-parenting, so each overlay keeps its
        ' on-screen place. An overlay at (40,20) with xVTank at (10,5) becomes (30,15) inside
        ' xVTank.
        Me.xPictureBoxAlert.Left -= Me.xVTank.Left
        Me.xPictureBoxAlert.Top -= Me.xVTank.Top
        xPictureBoxAlert.Parent = Me.xVTank
        ' This colour is what hover-leave, lost focus and lostSelected restore, so it must be
        ' captured before any highlight changes BackColor.
        _oldBackColor = BackColor


        xImgIn.Left -= Me.xVTank.Left
        xImgIn.Top -= Me.xVTank.Top
        xImgIn.Parent = Me.xVTank

        xImgOut.Left -= Me.xVTank.Left
        xImgOut.Top -= Me.xVTank.Top
        xImgOut.Parent = Me.xVTank

        If Not MyBase.DesignMode Then
            _GlobalEvent = MyHub.mBase.mGlobalEvent
        End If

    End Sub


    ''' <summary>
    ''' 液位显示条
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mProductBar() As VProgressData
        Get
            ' The keys "Product" and "Water" must match the bars added in the constructor.
            Return Me.mVTank.mVProgressBar.mBars("Product")
        End Get
    End Property

    ''' <summary>
    ''' 水位显示条
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mWaterBar() As VProgressData
        Get
            Return Me.mVTank.mVProgressBar.mBars("Water")
        End Get
    End Property

    ''' <summary>
    ''' 液位显示条
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mAssistantProductBar() As VProgressData
        Get
            Return Me.mVTank.mVAssistantBar.mBars("Product")
        End Get
    End Property

    ''' <summary>
    ''' 水位显示条
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mAssistantWaterBar() As VProgressData
        Get
            Return Me.mVTank.mVAssistantBar.mBars("Water")
        End Get
    End Property

    Private _oldBackColor As Color
    Private Sub e_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        ' While selected, the light-blue highlight is kept when focus leaves.
        If _isSelected Then Return
        Me.BackColor = _oldBackColor
    End Sub

    Private Sub e_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, xVTank.eMouseEnter, xPictureBoxAlert.MouseEnter
        If _isSelected Then Return
        Me.BackColor = Color.LightGreen
    End Sub

    Private Sub e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, xVTank.eClick, xPictureBoxAlert.Click
        ' Only the first click raises eTankSelected; later clicks do nothing until lostSelected
        ' clears the flag.
        If _isSelected Then Return
        _isSelected = True
        Me.BackColor = Color.LightBlue
        RaiseEvent eTankSelected(Me, New TankEventArgs(mTankName, Date.Now, ""))
    End Sub

    Private Sub e_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, xVTank.eMouseLeave, xPictureBoxAlert.MouseLeave
        If _isSelected Then Return
        Me.BackColor = _oldBackColor
    End Sub

    Private Sub _Tank_eDataChange(ByVal sender As Object, ByVal e As TankChangedEventArgs) Handles _Tank.eDataChanged
        ' A hidden control skips the refresh and keeps showing old values until refreshValue or
        ' showValue is called again.
        If MyBase.DesignMode OrElse MyBase.IsDisposed Then Return
        If Not MyBase.Visible Then Return
        showValue()
    End Sub

    ''' <summary>
    ''' This delegate lets showValue pass itself to BeginInvoke.
    ''' </summary>
    Private Delegate Sub showValueHandler()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Dim mBar As New VProgressData
        ' Both bar containers get the same two keys, water first and then product, so showValue
        ' and the colour updates find the same bars in each container.
        With mBar
            .mKey = "Water"
            .mValue = 0
            .mBarColor = TankBase.sDefaultWaterBarColor
            .mValueColor = TankBase.sDefaultWaterTextColor
            .mValuePostfix = ""
        End With
        mVTank.mVProgressBar.addBar(mBar)

        mBar = New VProgressData
        With mBar
            .mKey = "Product"
            .mValue = 0
            .mBarColor = TankBase.sDefaultProductBarColor
            .mValueColor = TankBase.sDefaultProductTextColor
            .mValuePostfix = ""
        End With
        mVTank.mVProgressBar.addBar(mBar)

        mBar = New VProgressData
        With mBar
            .mKey = "Water"
            .mValue = 0
            .mBarColor = TankBase.sDefaultWaterBarColor
            .mValueColor = TankBase.sDefaultWaterTextColor
            .mValuePostfix = ""
        End With
        mVTank.mVAssistantBar.addBar(mBar)

        mBar = New VProgressData
        With mBar
            .mKey = "Product"
            .mValue = 0
            .mBarColor = TankBase.sDefaultProductBarColor
            .mValueColor = TankBase.sDefaultProductTextColor
            .mValuePostfix = ""
        End With
        mVTank.mVAssistantBar.addBar(mBar)
    End Sub


End Class

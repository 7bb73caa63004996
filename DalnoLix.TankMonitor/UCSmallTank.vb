' Shows one storage tank as a compact DevComponents gauge. It draws product and water bars on up
' to two level scales, a temperature bar, a safe-height range, level alarm labels, flow arrows
' with a rounded flow figure, alert and lock images, and one connection lamp per gauge. A TankBase
' arrives through mTank. run then fills the font-size table, subscribes through bindEvent to the
' tank, to its main and second GaugeBase objects and to the shared alert and selection hubs, and
' calls refreshMe to paint everything once. Afterwards most handlers check the halt flags, re-post
' themselves to the UI thread and repaint only their own part. breakEvent removes the
' subscriptions before another tank is taken and on dispose.
Imports Lorvinix.DBProxyV402
Imports DalnoLix.Entity
Imports DevComponents.Instrumentation
Imports DalnoLix.HostView
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.Remoting
Imports Lorvinix.RDLFProxy
''' <summary>
''' A host hands the tank over through mTank from ITankContainer. Clicks on the gauge are reported
''' back with the tank's GID through eTankSelected and eTankDoubleSelected.
''' </summary>
Public Class UCSmallTank

    Implements ITankContainer


    ''' <summary>
    ''' Raised on every single click, whether or not mEnableSelectEvent is set.
    ''' </summary>
    Event eTankSelected As TankSelectedEventHandler
    ''' <summary>
    ''' Raised on every double click. The selection flag only changes as well when
    ''' mEnableSelectEvent is True.
    ''' </summary>
    Event eTankDoubleSelected As TankSelectedEventHandler

    ''' <summary>
    ''' The not-hidden gauge whose duty is Main, chosen in bindEvent. While it is Nothing,
    ''' loadTankConfig hides the main scale and its lamp, and mainGaugeValueReceived returns at
    ''' once.
    ''' </summary>
    Private _MainGauge As GaugeBase
    ''' <summary>
    ''' Set in bindEvent to the last not-hidden gauge whose duty is not Main. While it is Nothing,
    ''' the second scale and its lamp are hidden and secondGaugeChanged does nothing.
    ''' </summary>
    Private _SecondGauge As GaugeBase

    ''' <summary>
    ''' Gates setSelected, so with False a click still raises the events but never marks this
    ''' control as selected.
    ''' </summary>
    Public Property mEnableSelectEvent As Boolean

#Region "控件属性"


    ''' <summary>
    ''' Every accessor in these regions looks its item up by its designer name on each call, so the
    ''' names used here must match the items laid out on xGauge.
    ''' </summary>
    Private ReadOnly Property xMainScale As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleMain")
        End Get
    End Property

    Private ReadOnly Property xMainFloatLine As GaugePointer
        Get
            Return xMainScale.Pointers.Item("PointerFloatLine")
        End Get
    End Property

    Private ReadOnly Property xMainFloat As GaugePointer
        Get
            Return xMainScale.Pointers.Item("PointerFloat")
        End Get
    End Property

    Private ReadOnly Property xMainFloatDirection As GaugePointer
        Get
            Return xMainScale.Pointers.Item("PointerFloatDirection")
        End Get
    End Property

    Private ReadOnly Property xMainBGSection As GaugeSection
        Get
            Return xMainScale.Sections("Section1")
        End Get
    End Property

    Private ReadOnly Property xMainWaterBar As GaugePointer
        Get
            Return xMainScale.Pointers.Item("BarWater")
        End Get
    End Property

    Private ReadOnly Property xMainLevelBar As GaugePointer
        Get
            Return xMainScale.Pointers.Item("BarProduct")
        End Get
    End Property

    ''' <summary>
    ''' When mWaterAbove is True, the two bar pointers swap roles: the product level is drawn on
    ''' BarWater and the water level on BarProduct. xProductColor follows the same swap, so the
    ''' colored bar is always the one that carries the product level.
    ''' </summary>
    Public WriteOnly Property xMainLevel() As Double
        Set(ByVal val As Double)
            If Me.mWaterAbove Then
                xMainWaterBar.Value = val
            Else
                xMainLevelBar.Value = val
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mirror of xMainLevel. The water level goes to whichever bar xMainLevel does not use.
    ''' </summary>
    Public WriteOnly Property xMainWaterLevel() As Double
        Set(ByVal val As Double)
            If Me.mWaterAbove Then
                xMainLevelBar.Value = val
            Else
                xMainWaterBar.Value = val
            End If
        End Set
    End Property
#End Region

#Region "控件属性二"
    Private ReadOnly Property xSecondScale As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleSecond")
        End Get
    End Property

    Private ReadOnly Property xSecondFloatLine As GaugePointer
        Get
            Return xSecondScale.Pointers.Item("PointerFloatLine")
        End Get
    End Property

    Private ReadOnly Property xSecondFloat As GaugePointer
        Get
            Return xSecondScale.Pointers.Item("PointerFloat")
        End Get
    End Property
    Private ReadOnly Property xSecondFloatDirection As GaugePointer
        Get
            Return xSecondScale.Pointers.Item("PointerFloatDirection")
        End Get
    End Property

    Private ReadOnly Property mSecondBGSection As GaugeSection
        Get
            Return xSecondScale.Sections("Section1")
        End Get
    End Property

    Private ReadOnly Property xSecondWaterBar As GaugePointer
        Get
            Return xSecondScale.Pointers.Item("BarWater")
        End Get
    End Property

    Private ReadOnly Property xSecondLevelBar As GaugePointer
        Get
            Return xSecondScale.Pointers.Item("BarProduct")
        End Get
    End Property

    ''' <summary>
    ''' Same pointer swap as xMainLevel, applied to the second scale.
    ''' </summary>
    Public WriteOnly Property xSecondLevel() As Double
        Set(ByVal val As Double)
            If Me.mWaterAbove Then
                xSecondWaterBar.Value = val
            Else
                xSecondLevelBar.Value = val
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mirror of xSecondLevel for the water level on the second scale.
    ''' </summary>
    Public WriteOnly Property xSecondWaterLevel() As Double
        Set(ByVal val As Double)
            If Me.mWaterAbove Then
                xSecondLevelBar.Value = val
            Else
                xSecondWaterBar.Value = val
            End If
        End Set
    End Property
#End Region

#Region "控件共用属性-液位"
    ''' <summary>
    ''' The common scale spans the full tank height and carries the major ticks and the safe range.
    ''' It shares its min and max with the main and second scales.
    ''' </summary>
    Private ReadOnly Property xSafeScale As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleCommon")
        End Get
    End Property

    ''' <summary>
    ''' Shown by _Tank_LevelStatusChanged. Both mouse handlers hit-test it by the item name xLock.
    ''' </summary>
    Private ReadOnly Property xLock As GaugeImage
        Get
            Return Me.xGauge.GaugeItems.Item("xLock")
        End Get
    End Property

    ''' <summary>
    ''' Its start and end are the safe minimum and maximum heights taken from the tank
    ''' configuration.
    ''' </summary>
    Private ReadOnly Property xLevelSafeRange As GaugeRange
        Get
            Return xSafeScale.Ranges.Item("RangeSafe")
        End Get
    End Property

#End Region
#Region "控件温度属性"
    '温度
    Private ReadOnly Property xTemScale() As GaugeScale
        Get
            Return Me.xGauge.LinearScales.Item("ScaleTem")
        End Get
    End Property

    Private ReadOnly Property xTemBar() As GaugePointer
        Get
            ' The temperature bar pointer. Its scale range comes from fMinTemperature and
            ' fMaxTemperature in loadTankConfig.
            Return Me.xTemScale.Pointers.Item("Pointer1")
        End Get
    End Property

    ''' <summary>
    ''' Writes straight to the pointer. The value is not clamped here against the range set in
    ''' loadTankConfig.
    ''' </summary>
    Public WriteOnly Property xTemperature() As Double
        Set(ByVal val As Double)
            xTemBar.Value = val
        End Set
    End Property

#End Region

#Region "相同属性"
    ''' <summary>
    ''' This flag must be set before any level or color is written. Values already written stay on
    ''' the other pointer until they are written again.
    ''' </summary>
    Public Property mWaterAbove As Boolean

    ''' <summary>
    ''' Color1 and Color2 get the same value, so the bar is filled in one solid color. The same
    ''' color goes to both the main and the second scale.
    ''' </summary>
    Public WriteOnly Property xProductColor() As System.Drawing.Color
        Set(ByVal val As System.Drawing.Color)
            If Me.mWaterAbove Then
                xMainWaterBar.FillColor.Color1 = val
                xMainWaterBar.FillColor.Color2 = val
                xSecondWaterBar.FillColor.Color1 = val
                xSecondWaterBar.FillColor.Color2 = val
            Else
                xMainLevelBar.FillColor.Color1 = val
                xMainLevelBar.FillColor.Color2 = val
                xSecondLevelBar.FillColor.Color1 = val
                xSecondLevelBar.FillColor.Color2 = val
            End If

        End Set
    End Property


    ''' <summary>
    ''' One height drives the common, main and second scales and the background sections of both
    ''' level scales, so all three scales line up.
    ''' </summary>
    Public WriteOnly Property mHeightMaxValue() As Double


        Set(ByVal val As Double)
            xSafeScale.MaxValue = val


            ' Example: a height of 12000 gives an interval of 600, that is 20 major ticks over the
            ' height. A height of 0 falls back to 1000, so the interval never becomes 0.
            xSafeScale.MajorTickMarks.Interval = IIf(val <> 0, val / 20, 1000)

            xMainScale.MaxValue = val
            xMainBGSection.EndValue = val

            xSecondScale.MaxValue = val
            mSecondBGSection.EndValue = val
        End Set
    End Property
    ''' <summary>
    ''' Sets the start of the same three scales and of both background sections. loadTankConfig
    ''' always passes 0.
    ''' </summary>
    Public WriteOnly Property mHeightMinValue() As Double
        Set(ByVal val As Double)
            xSafeScale.MinValue = val
            xMainScale.MinValue = val
            xMainBGSection.StartValue = val

            xSecondScale.MinValue = val
            mSecondBGSection.StartValue = val

        End Set
    End Property
    ''' <summary>
    ''' Only moves the highlighted safe band on the common scale. Level alarms are drawn separately
    ''' as custom labels.
    ''' </summary>
    Public WriteOnly Property mHeightSafeMaxValue() As Double
        Set(ByVal val As Double)

            xLevelSafeRange.EndValue = val

        End Set
    End Property

    Public WriteOnly Property mHeightSafeMinValue() As Double
        Set(ByVal val As Double)
            xLevelSafeRange.StartValue = val
        End Set
    End Property

    ''' <summary>
    ''' showBaseInfo sets the font size before it writes this text.
    ''' </summary>
    Public WriteOnly Property xTankName() As String
        Set(ByVal val As String)
            xTankNameItem.Text = val
        End Set
    End Property
    Public WriteOnly Property xProduct() As String
        Set(ByVal val As String)
            xProductItem.Text = val
        End Set
    End Property
    Private ReadOnly Property xTankNameItem As GaugeText
        Get
            Return Me.xGauge.GaugeItems.Item("xLabTankName")
        End Get
    End Property
    Private ReadOnly Property xProductItem As GaugeText
        Get
            Return Me.xGauge.GaugeItems.Item("xProduct")
        End Get
    End Property
    ''' <summary>
    ''' Public so callers can show task text. gauge_eMissionExecute and showGaugeAccessMessage
    ''' toggle its visibility.
    ''' </summary>
    Public ReadOnly Property xGaugeAccessMessage As GaugeText
        Get
            Return Me.xGauge.GaugeItems.Item("xGaugeAccess")
        End Get
    End Property
    Private ReadOnly Property xAlertImageItem As GaugeImage
        Get
            Return Me.xGauge.GaugeItems.Item("xImageAlert")
        End Get
    End Property
    Private ReadOnly Property xFlowImageInItem As GaugeImage
        Get
            Return Me.xGauge.GaugeItems.Item("xFlowDirectionIn")
        End Get
    End Property
    Private ReadOnly Property xFlowImageOutItem As GaugeImage
        Get
            Return Me.xGauge.GaugeItems.Item("xFlowDirectionOut")
        End Get
    End Property
    ''' <summary>
    ''' The numeric flow figure. Its MinValue and MaxValue come from the tank's volume-flow limits
    ''' in loadTankConfig.
    ''' </summary>
    Private ReadOnly Property mFlowNumber As GaugeIndicator
        Get
            Return Me.xGauge.GaugeItems.Item("xFlowNumber")
        End Get
    End Property
    ''' <summary>
    ''' The connection lamp for the main gauge. showMainGaugeStatus colors it from the disconnection
    ''' flag, and _gauge_eCommunication colors it by communication phase.
    ''' </summary>
    Private ReadOnly Property mMainGaugeConnectionState As DevComponents.Instrumentation.StateIndicator
        Get
            Return Me.xGauge.GaugeItems.Item("xMainGaugeState")
        End Get
    End Property
    Private ReadOnly Property mSecondGaugeConnectionState As DevComponents.Instrumentation.StateIndicator
        Get
            Return Me.xGauge.GaugeItems.Item("xSecondGaugeState")
        End Get
    End Property

    Private ReadOnly Property mBgFrame As DevComponents.Instrumentation.GaugeFrame
        Get
            Return xGauge.Frame
        End Get
    End Property
    Private ReadOnly Property mTankImage As GaugeImage
        Get
            Return Me.xGauge.GaugeItems.Item("xTankImage")
        End Get
    End Property


    ''' <summary>
    ''' Uses the rIn_48_2 image while the tank reports an invalid status, otherwise the regular
    ''' input arrow. The output arrow is hidden, so only one direction shows at a time.
    ''' </summary>
    Public Sub showIn()
        If (_Tank.isInvalidStatus) Then

            xFlowImageInItem.Image = My.Resources.rIn_48_2
        Else

            xFlowImageInItem.Image = My.Resources.rArrow_48px_Input
        End If
        Me.xFlowImageInItem.Visible = True
        Me.xFlowImageOutItem.Visible = False

        ' The sign is dropped because the arrow already shows the direction. Example: a flow of
        ' -12.34 shows 12.3, and a missing flow shows 0.
        mFlowNumber.Value = Math.Round(Math.Abs(_Tank.mData.fVolumeFlow.GetValueOrDefault), 1)


        ' Places the figure at the lower left under the input arrow. showOut moves the same
        ' indicator to the lower right at 0.83.
        mFlowNumber.Location = New PointF(0.18, 0.92)
        ' A figure at or below fMinVolumeFlow stays hidden. Example: with a minimum of 0.5, a flow
        ' of 0.4 hides it and 0.6 shows it.
        If (mFlowNumber.Value > _Tank.mConfig.fMinVolumeFlow) Then
            mFlowNumber.Visible = True
        Else
            mFlowNumber.Visible = False
        End If


    End Sub


    ''' <summary>
    ''' Mirror of showIn for outflow. It uses rOut_48_2 while the status is invalid and hides the
    ''' input arrow.
    ''' </summary>
    Public Sub showOut()

        If (_Tank.isInvalidStatus) Then

            xFlowImageOutItem.Image = My.Resources.rOut_48_2
        Else

            xFlowImageOutItem.Image = My.Resources.rArrow_48px_Output
        End If

        Me.xFlowImageOutItem.Visible = True
        Me.xFlowImageInItem.Visible = False


        mFlowNumber.Value = Math.Round(Math.Abs(_Tank.mData.fVolumeFlow.GetValueOrDefault), 1)


        mFlowNumber.Location = New PointF(0.83, 0.92)
        If (mFlowNumber.Value > _Tank.mConfig.fMinVolumeFlow) Then
            mFlowNumber.Visible = True
        Else
            mFlowNumber.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Hides both arrows and the figure and resets the value to 0, so no stale number remains when
    ''' the figure is shown again.
    ''' </summary>
    Public Sub hideFlow()
        Me.xFlowImageInItem.Visible = False
        Me.xFlowImageOutItem.Visible = False
        mFlowNumber.Visible = False
        mFlowNumber.Value = 0
    End Sub

    ''' <summary>
    ''' The tank being shown. The mTank setter replaces it, and disposeMe sets it back to Nothing.
    ''' </summary>
    Private _Tank As TankBase


    ''' <summary>
    ''' Nothing and design-time assignments are ignored, so this setter cannot clear the tank. The
    ''' old tank's handlers go through breakEvent before the swap. After Load, run rebinds and
    ''' repaints at once; before Load, the Load handler does it.
    ''' </summary>
    Public Property mTank As TankBase Implements ITankContainer.mTank
        Set(ByVal pTank As TankBase)
            If Not Me.DesignMode AndAlso pTank IsNot Nothing Then

                If (_Tank IsNot Nothing) Then
                    Me.breakEvent()
                End If
                _Tank = pTank
                If mLoaded Then run()

            End If
        End Set
        Get
            Return _Tank
        End Get
    End Property

    ''' <summary>
    ''' A plain flag. Nothing in this class redraws when it changes.
    ''' </summary>
    Private _isSelected As Boolean = False


    Public ReadOnly Property mIsSelected As Boolean
        Get
            Return _isSelected
        End Get
    End Property

    ''' <summary>
    ''' Clears the flag unconditionally, even when mEnableSelectEvent is False.
    ''' </summary>
    Public Sub lostSelected()
        _isSelected = False
    End Sub

    ''' <summary>
    ''' Sets the flag only when mEnableSelectEvent is True. Repeated calls leave it True.
    ''' </summary>
    Public Sub setSelected()
        If Me.mEnableSelectEvent Then
            If Not _isSelected Then
                _isSelected = True

            End If
        End If
    End Sub


#End Region

#Region "显示属性"

    ''' <summary>
    ''' Needs _Tank and its config. It must run after bindEvent, because the visibility of both
    ''' scales and lamps depends on _MainGauge and _SecondGauge chosen there.
    ''' </summary>
    Private Sub loadTankConfig()
        If Not Me.DesignMode Then
            Me.showBaseInfo()
            If (_MainGauge Is Nothing) Then
                Me.xMainScale.Visible = False
                Me.mMainGaugeConnectionState.Visible = False
            Else
                Me.xMainScale.Visible = True
                Me.mMainGaugeConnectionState.Visible = True
            End If

            If (_SecondGauge Is Nothing) Then
                Me.xSecondScale.Visible = False
                Me.mSecondGaugeConnectionState.Visible = False
            Else
                Me.xSecondScale.Visible = True
                Me.mSecondGaugeConnectionState.Visible = True
            End If
            ' Clears any old flow display first. refreshMe then repaints the flow through
            ' _Tank_FlowChanged.
            Me.hideFlow()
            Me.mTankImage.Image = _Tank.mTankTypeSmallImage
            mHeightMaxValue = Me.mTank.mConfig.fHeight
            ' The level scales always start at 0. Only the height maximum comes from the
            ' configuration.
            mHeightMinValue = 0
            mHeightSafeMaxValue = Me.mTank.mConfig.fMaxSafeHeight
            mHeightSafeMinValue = Me.mTank.mConfig.fMinSafeHeight


            Me.xTemScale.MinValue = Me.mTank.mConfig.fMinTemperature
            Me.xTemScale.MaxValue = Me.mTank.mConfig.fMaxTemperature

            ' Sets the indicator's range from the same fMinVolumeFlow and fMaxVolumeFlow that
            ' showIn and showOut use for visibility.
            Me.mFlowNumber.MaxValue = _Tank.mConfig.fMaxVolumeFlow
            Me.mFlowNumber.MinValue = _Tank.mConfig.fMinVolumeFlow

            ' The hidden LabelTemplate on the main scale is only a pattern. Every visible alarm
            ' label is a clone of it.
            Me._LevelAlertTemplate = xMainScale.CustomLabels.Item("LabelTemplate")
            _LevelAlertTemplate.Visible = False

            Me.showLevelAlertConfig()
        End If
    End Sub


#Region "报警显示"
    ''' <summary>
    ''' Fetched again on every loadTankConfig. addLevelAlert needs it to be set before it runs.
    ''' </summary>
    Private _LevelAlertTemplate As GaugeCustomLabel
    ''' <summary>
    ''' Holds the clones currently added to the main scale, so a rebuild can remove exactly those
    ''' labels.
    ''' </summary>
    Private _LevelAlertList As List(Of GaugeCustomLabel)
    ''' <summary>
    ''' Rebuilds the alarm marks. It removes the previous clones, then adds one clone per alarm the
    ''' tank returns for the property fLevel. Because of this, repeated calls from loadTankConfig
    ''' and alertConfigChanged never stack duplicate labels.
    ''' </summary>
    Private Sub showLevelAlertConfig()
        If _LevelAlertList IsNot Nothing AndAlso _LevelAlertList.Count > 0 Then
            For Each mScale As GaugeCustomLabel In _LevelAlertList
                xMainScale.CustomLabels.Remove(mScale)
            Next
            _LevelAlertList.Clear()

        Else
            ' Reached on the first call, or when the list is empty. In both cases a fresh list is
            ' created.
            _LevelAlertList = New List(Of GaugeCustomLabel)
        End If

        Dim pAlertList As List(Of Base_Alarm) = _Tank.getBaseAlertByProperty("fLevel")
        If pAlertList IsNot Nothing AndAlso pAlertList.Count > 0 Then
            For i As Integer = 0 To pAlertList.Count - 1
                addLevelAlert(pAlertList(i), i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Positions one alarm mark on the main scale. While the alarm is in its temporary state, the
    ''' temporary value is used instead of the configured one.
    ''' </summary>
    Private Sub addLevelAlert(ByVal pAlert As Base_Alarm, ByVal pAlertIndex As Integer)

        Dim xCustomLable = DirectCast(_LevelAlertTemplate.Clone, GaugeCustomLabel)
        If pAlert.inTempAlert Then
            xCustomLable.Value = pAlert.tempAlertValue
        Else
            xCustomLable.Value = pAlert.fAlertValue
        End If
        ' The index is appended so two alarms with the same entity, value and type still get
        ' distinct names, for example the same text ending in 0 and in 1.
        xCustomLable.Name = pAlert.fAlertEntity & pAlert.fAlertValue & pAlert.fAlertType & pAlertIndex
        xCustomLable.Visible = True

        xMainScale.CustomLabels.Add(xCustomLable)

        _LevelAlertList.Add(xCustomLable)
    End Sub

#End Region

    ''' <summary>
    ''' Re-applies the product color through xProductColor, so the mWaterAbove pointer swap is
    ''' respected.
    ''' </summary>
    Private Sub showColor()
        Me.xProductColor = _Tank.mProductBarColor
    End Sub
    ''' <summary>
    ''' Updates only the labels that are visible, so after hideForCalcultor the name and product
    ''' texts and fonts no longer change.
    ''' </summary>
    Private Sub showBaseInfo()
        Dim defaultFont As Font
        Dim xBase As DalnoLix.Entity.Config_Tank = Me.mTank.mConfig
        If Me.xProductItem.Visible Then

            defaultFont = Me.xProductItem.Font

            Dim xproductName As String
            ' An empty product name falls back to the tank's show name.
            Dim pTemp As String = Me.mTank.mData.fProductName
            If String.IsNullOrEmpty(Me.mTank.mData.fProductName) Then
                pTemp = xBase.fTankShowName
            End If

            ' The font size comes from _FontSize, keyed by text length clamped to 4..12. "ABC"
            ' uses key 4 and size 15, seven characters give 14, twenty characters use key 12 and
            ' size 10. The lookups rely on run having filled the table.
            If (pTemp.Length <= 4) Then

                xproductName = pTemp
                ' Only the size changes. The family, style and unit come from the label's current
                ' font.
                Me.xProductItem.Font = New Font(defaultFont.FontFamily, _FontSize(4), defaultFont.Style, defaultFont.Unit)
            Else
                If (pTemp.Length >= 12) Then
                    xproductName = pTemp
                    Me.xProductItem.Font = New Font(defaultFont.FontFamily, _FontSize(12), defaultFont.Style, defaultFont.Unit)
                Else
                    xproductName = pTemp
                    Me.xProductItem.Font = New Font(defaultFont.FontFamily, _FontSize(pTemp.Length), defaultFont.Style, defaultFont.Unit)


                End If
            End If
            xProduct = xproductName
        End If
        If Me.xTankNameItem.Visible Then

            defaultFont = Me.xTankNameItem.Font
            Dim xTankNameText As String
            Dim pTemp As String = xBase.fTankName
            ' The show name is used only when both it and the product name are present. When the
            ' product label has fallen back to the show name, this label therefore shows fTankName
            ' instead.
            If (Not String.IsNullOrEmpty(xBase.fTankShowName)) AndAlso Not String.IsNullOrEmpty(_Tank.mData.fProductName) Then

                pTemp = xBase.fTankShowName
            Else
                pTemp = xBase.fTankName
            End If
            ' The same clamped length-to-size lookup as for the product label.
            If pTemp.Length <= 4 Then

                xTankNameText = pTemp
                Me.xTankNameItem.Font = New Font(defaultFont.FontFamily, _FontSize(4), defaultFont.Style, defaultFont.Unit)

            Else
                If pTemp.Length >= 12 Then

                    xTankNameText = pTemp

                    Me.xTankNameItem.Font = New Font(defaultFont.FontFamily, _FontSize(12), defaultFont.Style, defaultFont.Unit)
                Else
                    xTankNameText = pTemp

                    Me.xTankNameItem.Font = New Font(defaultFont.FontFamily, _FontSize(pTemp.Length), defaultFont.Style, defaultFont.Unit)

                End If
            End If
            ' pTemp and xTankNameText always hold the same text at this point.
            Me.xTankName = pTemp
        End If
    End Sub


    ''' <summary>
    ''' Guards return on halt, design mode, a disposed or hidden control, or no mBase. Calls from
    ''' other threads are re-posted to the UI thread before the mission is read.
    ''' </summary>
    Private Sub gauge_eMissionExecute(sender As Object, e As GaugeMissionEventArgs)
        If mBase Is Nothing OrElse mBase.mHalt Then Exit Sub
        If mHalt Then Exit Sub
        If Me.DesignMode Then Exit Sub
        If Me.IsDisposed OrElse Not Me.Visible Then Exit Sub

        If Me.InvokeRequired Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf gauge_eMissionExecute)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        Select Case e.mGaugeMission
            ' Calibration missions leave the display unchanged.
            Case DalnoLix.ShareModule.EnumGaugeMission.BeginCalibrate, DalnoLix.ShareModule.EnumGaugeMission.BeginCalibrateReal

            Case DalnoLix.ShareModule.EnumGaugeMission.BeginMeasure
                ' The access message appears when a measure or set mission starts. The Busy and
                ' HaveResponse cases hide it later.
                Me.xGaugeAccessMessage.Visible = True
            Case DalnoLix.ShareModule.EnumGaugeMission.Busy
                ' Pending window messages are processed first, then a timer thread hides the
                ' message three seconds later.
                System.Windows.Forms.Application.DoEvents()
                delayCloseMessage(3)

            Case DalnoLix.ShareModule.EnumGaugeMission.BeginSet
                Me.xGaugeAccessMessage.Visible = True
            Case DalnoLix.ShareModule.EnumGaugeMission.HaveResponse
                System.Windows.Forms.Application.DoEvents()
                delayCloseMessage(3)

        End Select
    End Sub

    ''' <summary>
    ''' Starts a new thread for each call, and each thread sleeps on its own. A timer started
    ''' earlier still hides the message even if a later mission has shown it again.
    ''' </summary>
    Private Sub delayCloseMessage(ByVal pDelaySecond As Integer)
        Dim delay As New System.Threading.Thread(New System.Threading.ParameterizedThreadStart(AddressOf Me.delayCloseMessageSecond))
        delay.Start(pDelaySecond)
    End Sub

    ''' <summary>
    ''' The argument is the delay in seconds, boxed by ParameterizedThreadStart. The hide is posted
    ''' back with BeginInvoke. If InvokeRequired is False at that point, nothing is hidden.
    ''' Exceptions are only written to the debug log.
    ''' </summary>
    Private Sub delayCloseMessageSecond(ByVal pDelaySecond As Object)
        Try
            System.Threading.Thread.Sleep(CInt(pDelaySecond) * 1000)
            If Me.InvokeRequired Then
                Dim action As New Action(Sub()
                                             Me.xGaugeAccessMessage.Visible = False
                                         End Sub)
                Me.BeginInvoke(action)
            End If

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError("delayCloseMessageSecond error:" & ex.Message, "UCSmallTank.delayCloseMessageSecond")
        End Try


    End Sub

    ''' <summary>
    ''' Colors the main lamp by communication phase. It is green on begin and on response end,
    ''' hidden during a request, yellow on a delayed response and red on no response. Other phases
    ''' leave it as it is.
    ''' </summary>
    Private Sub _gauge_eCommunication(ByVal sender As Object, ByVal e As GaugeCommEventArgs)
        Select Case True
            Case Me.DesignMode, Me.IsDisposed, Not Me.Visible
                Exit Sub
        End Select

        If Me.InvokeRequired Then
            Dim d As New GaugeCommEventHandler(AddressOf _gauge_eCommunication)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        Select Case e.mGaugeComm
            Case EMGaugeCommunication.beginCommunication
                Me.mMainGaugeConnectionState.Visible = True
                Me.mMainGaugeConnectionState.BackColor.Color1 = Color.PaleGreen
                Me.mMainGaugeConnectionState.BackColor.Color2 = Color.DarkGreen
            Case EMGaugeCommunication.beginRequest
                Me.mMainGaugeConnectionState.Visible = False

            Case EMGaugeCommunication.responseEndRequest
                Me.mMainGaugeConnectionState.Visible = True
                Me.mMainGaugeConnectionState.BackColor.Color1 = Color.PaleGreen
                Me.mMainGaugeConnectionState.BackColor.Color2 = Color.DarkGreen
            Case EMGaugeCommunication.responseDelay

                Me.mMainGaugeConnectionState.Visible = True
                Me.mMainGaugeConnectionState.BackColor.Color1 = Color.GreenYellow
                Me.mMainGaugeConnectionState.BackColor.Color2 = Color.Yellow
            Case EMGaugeCommunication.noResponse
                Me.mMainGaugeConnectionState.Visible = True
                Me.mMainGaugeConnectionState.BackColor.Color1 = Color.OrangeRed
                Me.mMainGaugeConnectionState.BackColor.Color2 = Color.DarkRed
            Case Else

        End Select
    End Sub

#End Region
    ''' <summary>
    ''' mHalt is set first, so handlers already queued through BeginInvoke return early instead of
    ''' touching released references.
    ''' </summary>
    Private Sub disposeMe()
        Me.mHalt = True
        Me.breakEvent()
        If _FontSize IsNot Nothing Then _FontSize.Clear()
        _FontSize = Nothing
        _Tank = Nothing

        _MainGauge = Nothing
        _SecondGauge = Nothing


    End Sub

    ''' <summary>
    ''' Runs the cleanup in disposeMe whenever the control is disposed.
    ''' </summary>
    Private Sub UCSmallTank_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        Me.disposeMe()
    End Sub
    ''' <summary>
    ''' run executes before _loaded is set. The mTank setter therefore calls run itself only for
    ''' tanks assigned after loading.
    ''' </summary>
    Private Sub UCSmallTank_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            Me.run()
            _loaded = True
        End If

    End Sub

    ''' <summary>
    ''' Fires when alarm configuration changes on the shared alert module. It rebuilds the level
    ''' alarm labels on the UI thread.
    ''' </summary>
    Private Sub alertConfigChanged(sender As Object, e As System.EventArgs)
        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt, mHalt
                Exit Sub
            Case Me.InvokeRequired
                Dim d As New EventHandler(AddressOf alertConfigChanged)
                Me.BeginInvoke(d, New Object() {sender, e})
                Exit Sub
        End Select

        Me.showLevelAlertConfig()
    End Sub

    ''' <summary>
    ''' Both branches raise the event. The branch only decides whether setSelected is called first.
    ''' </summary>
    Private Sub xGauge_DoubleClick(ByVal sender As Object, _
       ByVal e As System.EventArgs) Handles xGauge.DoubleClick
        If Me.mEnableSelectEvent Then
            Me.setSelected()
            RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(_Tank.mGID))
        Else
            RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(_Tank.mGID))
        End If

    End Sub

    ''' <summary>
    ''' setSelected checks mEnableSelectEvent itself, so the event is raised even when the selection
    ''' does not change.
    ''' </summary>
    Private Sub xGauge_Click(ByVal sender As Object, _
       ByVal e As System.EventArgs) Handles xGauge.Click
        Me.setSelected()
        RaiseEvent eTankSelected(Me, New TankEventArgs(_Tank.mGID))
    End Sub

    ''' <summary>
    ''' Only a logged-in user can release the empty-tank lock. They must click the xLock image while
    ''' the tank config has emptyLock set, then confirm a yes/no prompt titled with the application
    ''' title.
    ''' </summary>
    Private Sub xGauge_MouseClick(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.MouseEventArgs) Handles xGauge.MouseClick
        If mBase.mUserManager IsNot Nothing AndAlso mBase.mUserManager.isLogin Then
            Dim pItem As GaugeItem = Me.xGauge.GetGaugeItemFromPoint(e.Location)
            If pItem IsNot Nothing AndAlso TypeOf pItem Is GaugeImage AndAlso pItem.Name = "xLock" Then

                If _Tank IsNot Nothing AndAlso _Tank.mConfig IsNot Nothing AndAlso _Tank.mConfig.emptyLock Then
                    If MsgBox("是否要取消空罐锁定?", vbYesNo, mBase.appTitle) = MsgBoxResult.Yes Then
                        _Tank.cancelEmtpyFixed(True)
                    End If
                End If
            End If


        End If

    End Sub
    ''' <summary>
    ''' Shows a hand cursor over the lock image for logged-in users. The cursor returns to Default
    ''' only if it is currently Hand, so other cursors are left alone.
    ''' </summary>
    Private Sub xGauge_MouseMove(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles xGauge.MouseMove
        If mBase.mUserManager IsNot Nothing AndAlso mBase.mUserManager.isLogin Then
            Dim pItem As GaugeItem = Me.xGauge.GetGaugeItemFromPoint(e.Location)
            If pItem IsNot Nothing AndAlso TypeOf pItem Is GaugeImage AndAlso pItem.Name = "xLock" Then

                Me.xGauge.Cursor = Cursors.Hand
            Else
                If Me.xGauge.Cursor = Cursors.Hand Then
                    Me.xGauge.Cursor = Cursors.Default
                End If
            End If
        End If

    End Sub
#Region "Event"
    ''' <summary>
    ''' These delegate types let handlers re-post themselves to the UI thread with BeginInvoke using
    ''' their own signatures.
    ''' </summary>
    Private Delegate Sub _Tank_eBaseChangedCaller(ByVal sender As Object, e As TankBaseChangedEventArgs)
    Private Delegate Sub _Tank_eDataChangeCaller(ByVal sender As Object, e As TankChangedEventArgs)
    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, e As GaugeMissionEventArgs)



    ''' <summary>
    ''' run passes Nothing for e, which skips refreshMe because run calls refreshMe right
    ''' afterwards. A real config event redraws the whole control.
    ''' </summary>
    Private Sub _Tank_eConfigChanged(ByVal sender As Object, e As TankBaseChangedEventArgs)
        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt, mHalt, Me.IsDisposed, Not Me.Visible
                Exit Sub

            Case Me.InvokeRequired
                Dim d As New _Tank_eBaseChangedCaller(AddressOf _Tank_eConfigChanged)
                Me.BeginInvoke(d, New Object() {sender, e})
                Exit Sub
        End Select


        showBaseInfo()
        showColor()

        If e IsNot Nothing Then
            Me.refreshMe()
        End If


    End Sub

    ''' <summary>
    ''' Only re-posts itself to the UI thread. There, Not InvokeRequired matches the first case, so
    ''' the call ends with no visible change. Gauge values reach the display through
    ''' mainGaugeValueReceived and secondGaugeChanged.
    ''' </summary>
    Private Sub _Tank_eDataReceived(ByVal sender As Object, e As TankChangedEventArgs)
        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt, mHalt, Me.IsDisposed, Not Me.Visible, Not Me.InvokeRequired
            Case Else
                Dim d As New _Tank_eDataChangeCaller(AddressOf _Tank_eDataReceived)
                Me.BeginInvoke(d, New Object() {sender, e})
        End Select
    End Sub


    ''' <summary>
    ''' The arguments are not read. refreshMe passes Nothing for e, and the image simply follows
    ''' _Tank.mHasAlert.
    ''' </summary>
    Private Sub showAlertStatus(ByVal sender As Object, ByVal e As AlertEventArgs)
        If mBase Is Nothing OrElse mBase.mHalt OrElse mHalt Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of Object, AlertEventArgs)(AddressOf showAlertStatus), New Object() {sender, e})
            Return
        End If
        If _Tank.mHasAlert Then
            Me.xAlertImageItem.Visible = True
        Else
            Me.xAlertImageItem.Visible = False
        End If
    End Sub
#Region "myEvent"
    ''' <summary>
    ''' Declared WithEvents, so assigning the shared hub in bindEvent attaches the Handles clause
    ''' below, and setting it to Nothing in breakEvent detaches it.
    ''' </summary>
    Private WithEvents _myEvent As MyEvent
    ''' <summary>
    ''' A selection broadcast from the shared hub. Broadcasts sent by this control itself are
    ''' ignored. Otherwise the control selects itself when e.m1 equals its tank's GID and deselects
    ''' itself for any other tank.
    ''' </summary>
    Private Sub _myEvent_eSelectTank(sender As Object, e As TwoEventArgs(Of Guid, String)) Handles _myEvent.eSelectTank
        If sender IsNot Nothing AndAlso Not Me.Equals(sender) AndAlso Not Me.IsDisposed AndAlso Me.Visible Then
            If Me.InvokeRequired Then
                If Me.Visible AndAlso Not Me.IsDisposed Then

                    Dim pDelegate As New EventHandler(Of TwoEventArgs(Of Guid, String))(AddressOf _myEvent_eSelectTank)
                    Me.BeginInvoke(pDelegate, New Object() {sender, e})

                End If

            Else
                If e IsNot Nothing Then
                    If e.m1 = mTank.mGID Then
                        Me.setSelected()

                    Else
                        Me.lostSelected()
                    End If
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' After BeginInvoke the Select ends without reaching Case Else, so the color and labels are
    ''' only updated on the UI thread.
    ''' </summary>
    Private Sub _Tank_ProductChanged(ByVal sender As Object, e As EventArgs)
        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt OrElse mHalt, Me.IsDisposed
                Exit Sub
            Case Me.InvokeRequired
                Dim d As New EventHandler(AddressOf _Tank_ProductChanged)
                Me.BeginInvoke(d, New Object() {sender, e})

            Case Else

                xProductColor = _Tank.mProductBarColor
                Me.showBaseInfo()
        End Select


    End Sub

    ''' <summary>
    ''' The first gauge with mShowTaskInfo set wins, and its measure info is shown after a prefix.
    ''' With no such gauge, the message is hidden and its text cleared.
    ''' </summary>
    Private Sub showGaugeAccessMessage()
        If _Tank IsNot Nothing Then

            For Each pGauge As GaugeBase In _Tank.getGaugeList()
                If pGauge.mShowTaskInfo Then
                    xGaugeAccessMessage.Visible = True
                    xGaugeAccessMessage.Text = "正在执行" & pGauge.getMeasureInfo
                    Exit Sub
                End If
            Next
            xGaugeAccessMessage.Visible = False
            xGaugeAccessMessage.Text = String.Empty

        End If
    End Sub

    ''' <summary>
    ''' Bound to both the main gauge's eReceiveEnd and its level status value changes, so either one
    ''' repaints the level, water and temperature. Missing readings show as 0.
    ''' </summary>
    Private Sub mainGaugeValueReceived(ByVal sender As Object, ByVal e As EventArgs)

        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt OrElse mHalt, Me.IsDisposed, Me.DesignMode, _MainGauge Is Nothing
                Exit Sub
            Case Me.InvokeRequired
                Dim d As New EventHandler(AddressOf mainGaugeValueReceived)
                Me.BeginInvoke(d, New Object() {sender, e})
                Exit Sub
        End Select
        Dim tGauge As GaugeBase = _MainGauge
        Me.xMainLevel = tGauge.mData.fLevel.GetValueOrDefault(0)
        ' For tanks configured without water, the water bar is held at 0 whatever the gauge
        ' reports.
        If _Tank.mConfig.fHaveWater Then
            Me.xMainWaterLevel = tGauge.mData.fWaterLevel.GetValueOrDefault(0)
        Else
            Me.xMainWaterLevel = 0
        End If

        Me.xTemperature = tGauge.mData.fTemperature.GetValueOrDefault(0)
        ' An empty lock skips all float handling and falls through to hiding the float pointers.
        If mTank.mConfig.emptyLock Then
        ElseIf tGauge.mData.fLevelStatusX.notContainStatus(DalnoLix.Contracts.Base.EMDataStatus.Fixed) Then


            ' Only float-type gauges get the float pointer, line and direction arrow. Every other
            ' type falls through to hiding them.
            If tGauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.UCFloat OrElse tGauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.PrimaryFloatDobber Then

                ' The three pointers show only while the float is moving and hideForCalcultor has
                ' not been called.
                Me.xMainFloat.Visible = tGauge.mData.mFloatMoving AndAlso Not _HideFloat
                Me.xMainFloatLine.Visible = tGauge.mData.mFloatMoving AndAlso Not _HideFloat
                Me.xMainFloatDirection.Visible = tGauge.mData.mFloatMoving AndAlso Not _HideFloat
                ' Without a dobber level, the pointers keep their previous positions and arrow
                ' image.
                If tGauge.mData.fDobberLevel.HasValue Then

                    Me.xMainFloat.Value = tGauge.mData.fDobberLevel.Value
                    Me.xMainFloatLine.Value = tGauge.mData.fDobberLevel.Value
                    Me.xMainFloatDirection.Value = tGauge.mData.fDobberLevel.Value

                    ' The arrow points right when moving up and left otherwise, and the speed
                    ' picks the image. Example: moving up at speed 2 shows the Right2 arrow.
                    ' Speeds outside 1..3 keep the previous image.
                    If tGauge.mData.mFloatMoveUp Then
                        Select Case tGauge.mData.mFloatMoveSpeed
                            Case 1
                                Me.xMainFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                            Case 2
                                Me.xMainFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                            Case 3
                                Me.xMainFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                        End Select
                    Else
                        Select Case tGauge.mData.mFloatMoveSpeed
                            Case 1
                                Me.xMainFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                            Case 2
                                Me.xMainFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                            Case 3
                                Me.xMainFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                        End Select
                    End If
                End If

                ' Leaves the float pointers as set above, skipping the hiding at the end.
                Exit Sub
            End If
        End If
        ' Reached for an empty lock, a level status containing Fixed, or a non-float gauge.
        Me.xMainFloat.Visible = False
        Me.xMainFloatLine.Visible = False
        Me.xMainFloatDirection.Visible = False
    End Sub

    ''' <summary>
    ''' Same display logic as mainGaugeValueReceived for the second scale, with two differences. It
    ''' also returns while the control is hidden, and it marshals with a blocking Invoke. Calls from
    ''' other threads before the window handle exists are dropped.
    ''' </summary>
    Private Sub secondGaugeChanged(ByVal sender As Object, e As EventArgs)
        If mBase Is Nothing OrElse mBase.mHalt OrElse mHalt Then Exit Sub
        If Me.IsDisposed Then Exit Sub
        If Not Me.Visible Then Exit Sub
        If Me.DesignMode Then Exit Sub
        If _SecondGauge Is Nothing Then Exit Sub

        If Me.InvokeRequired Then
            If Me.IsHandleCreated Then
                Dim mDelegate As New EventHandler(AddressOf secondGaugeChanged)
                Me.Invoke(mDelegate, New Object() {sender, e})
            End If
        Else
            Dim t As GaugeBase = _SecondGauge
            Me.xSecondLevel = t.mData.fLevel.GetValueOrDefault(0)
            If _Tank.mConfig.fHaveWater Then
                Me.xSecondWaterLevel = t.mData.fWaterLevel.GetValueOrDefault(0)
            Else
                Me.xSecondWaterLevel = 0
            End If

            If mTank.mConfig.emptyLock Then
            ElseIf t.mData.fLevelStatusX.notContainStatus(DalnoLix.Contracts.Base.EMDataStatus.Fixed) Then
                If t.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.UCFloat OrElse t.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.PrimaryFloatDobber Then

                    Me.xSecondFloat.Visible = t.mData.mFloatMoving AndAlso Not _HideFloat
                    Me.xSecondFloatLine.Visible = t.mData.mFloatMoving AndAlso Not _HideFloat
                    Me.xSecondFloatDirection.Visible = t.mData.mFloatMoving AndAlso Not _HideFloat
                    If t.mData.fDobberLevel.HasValue Then

                        Me.xSecondFloat.Value = t.mData.fDobberLevel.Value

                        Me.xSecondFloatLine.Value = t.mData.fDobberLevel.Value
                        Me.xSecondFloatDirection.Value = t.mData.fDobberLevel.Value
                        If t.mData.mFloatMoveUp Then
                            Select Case t.mData.mFloatMoveSpeed
                                Case 1
                                    Me.xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                                Case 2
                                    Me.xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                                Case 3
                                    Me.xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                            End Select
                        Else
                            Select Case t.mData.mFloatMoveSpeed
                                Case 1
                                    Me.xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                                Case 2
                                    Me.xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                                Case 3
                                    Me.xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                            End Select
                        End If


                    End If
                    Exit Sub
                End If
            End If
            Me.xSecondFloat.Visible = False
            Me.xSecondFloatLine.Visible = False
            Me.xSecondFloatDirection.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The tank's true run state picks the input arrow, the output arrow, or no flow display. The
    ''' product color is re-applied on every call.
    ''' </summary>
    Private Sub _Tank_FlowChanged(ByVal sender As Object, e As EventArgs)
        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt OrElse mHalt, Me.IsDisposed
                Exit Sub
            Case Me.InvokeRequired
                Dim d As New EventHandler(AddressOf _Tank_FlowChanged)
                Me.BeginInvoke(d, New Object() {sender, e})
                Exit Sub
        End Select

        Dim xTankWorkState As DalnoLix.ShareModule.EnumTankWorkState = _Tank.getRunStatusTruly
        Select Case xTankWorkState
            Case DalnoLix.ShareModule.EnumTankWorkState.input
                Me.showIn()
            Case DalnoLix.ShareModule.EnumTankWorkState.output
                Me.showOut()
            Case Else
                Me.hideFlow()
        End Select
        Me.showColor()


    End Sub
    ''' <summary>
    ''' Bound to both the run-state and the run-state-config events of the tank. After moving to the
    ''' UI thread, it repaints through _Tank_FlowChanged.
    ''' </summary>
    Private Sub _Tank_RunStateChanged(ByVal sender As Object, e As EventArgs)
        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt OrElse mHalt
                Exit Sub
            Case Me.InvokeRequired
                Dim d As New EventHandler(AddressOf _Tank_RunStateChanged)
                Me.BeginInvoke(d, New Object() {sender, e})
                Exit Sub
        End Select
        _Tank_FlowChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Only the halt flags are checked here before the main lamp is recolored.
    ''' </summary>
    Private Sub mainGauge_eStatusChanged(sender As GaugeBase, e As GaugeStatusChangedEventArgs)
        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt OrElse mHalt
                Exit Sub
        End Select

        showMainGaugeStatus()
    End Sub
    Private Sub _SecondGauge_eStatusChanged(sender As GaugeBase, e As GaugeStatusChangedEventArgs)
        Select Case True
            Case mBase Is Nothing OrElse mBase.mHalt OrElse mHalt
                Exit Sub
        End Select

        showSecondGaugeStatus()
    End Sub


    ''' <summary>
    ''' Subscribes everything the control listens to. The tank itself must already be set, because
    ''' the gauge list is read from it. Before switching to another second gauge, the old second
    ''' gauge's handlers are removed. With several non-main gauges, the last one in the list becomes
    ''' _SecondGauge.
    ''' </summary>
    Public Sub bindEvent()
        _myEvent = MyHub.mModuleMain.mEvent
        If MyHub.mModuleMain.mAlert IsNot Nothing Then
            AddHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertConfigChanged
        End If

        If _Tank IsNot Nothing Then
            AddHandler _Tank.eAlertChanged, AddressOf showAlertStatus

            AddHandler _Tank.eReceiveData, AddressOf _Tank_eDataReceived

            AddHandler _Tank.eConfigChanged, AddressOf _Tank_eConfigChanged


            AddHandler _Tank.eFlowChanged, AddressOf _Tank_FlowChanged

            AddHandler _Tank.eRunStateChanged, AddressOf _Tank_RunStateChanged
            AddHandler _Tank.eRunStateConfigChanged, AddressOf _Tank_RunStateChanged

            AddHandler _Tank.eProductChanged, AddressOf _Tank_ProductChanged

            ' Lets the lock image follow changes to the tank's level status.
            AddHandler _Tank.mData.fLevelStatusX.eStatusChanged, AddressOf _Tank_LevelStatusChanged

        End If

        ' Only gauges that are not hidden can become the main or second gauge.
        Dim pList As List(Of GaugeBase) = _Tank.getNotHideGaugeList
        For Each pGauge As GaugeBase In pList
            If pGauge.mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.Main Then
                If _MainGauge Is Nothing OrElse Not _MainGauge.Equals(pGauge) Then
                    _MainGauge = pGauge

                    AddHandler _MainGauge.eReceiveEnd, AddressOf mainGaugeValueReceived

                    AddHandler _MainGauge.eMissionExecute, AddressOf gauge_eMissionExecute

                    AddHandler _MainGauge.eStatusChanged, AddressOf mainGauge_eStatusChanged
                    If _MainGauge.mData.fGaugeStatusX IsNot Nothing Then
                        AddHandler _MainGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _MainGaugeStatusChanged
                    End If
                    AddHandler _MainGauge.mData.fLevelStatusX.eValueChanged, AddressOf mainGaugeValueReceived

                End If
            Else
                If _SecondGauge Is Nothing OrElse Not _SecondGauge.Equals(pGauge) Then
                    If _SecondGauge IsNot Nothing Then
                        RemoveHandler _SecondGauge.eReceiveEnd, AddressOf secondGaugeChanged
                        RemoveHandler _SecondGauge.eStatusChanged, AddressOf _SecondGauge_eStatusChanged
                        If _SecondGauge.mData.fGaugeStatusX IsNot Nothing Then
                            RemoveHandler _SecondGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _SecondGaugeStatusChanged
                        End If
                        RemoveHandler _SecondGauge.mData.fLevelStatusX.eValueChanged, AddressOf secondGaugeChanged
                    End If
                    _SecondGauge = pGauge

                    AddHandler _SecondGauge.eReceiveEnd, AddressOf secondGaugeChanged

                    AddHandler _SecondGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                    AddHandler _SecondGauge.eStatusChanged, AddressOf _SecondGauge_eStatusChanged
                    If _SecondGauge.mData.fGaugeStatusX IsNot Nothing Then
                        AddHandler _SecondGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _SecondGaugeStatusChanged
                    End If
                    AddHandler _SecondGauge.mData.fLevelStatusX.eValueChanged, AddressOf secondGaugeChanged
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Called before a new tank is taken and on dispose. Both gauge references end as Nothing, so
    ''' the next bindEvent picks them again. Tank handlers are removed only while the tank is not
    ''' halted. Mission handlers are removed from every gauge in getGaugeList, including hidden
    ''' ones.
    ''' </summary>
    Public Sub breakEvent()
        _myEvent = Nothing
        If MyHub.mModuleMain.mAlert IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertConfigChanged
        End If
        If _MainGauge IsNot Nothing AndAlso _MainGauge.mData IsNot Nothing Then
            RemoveHandler _MainGauge.eReceiveEnd, AddressOf mainGaugeValueReceived
            RemoveHandler _MainGauge.eStatusChanged, AddressOf mainGauge_eStatusChanged
            If _MainGauge.mData.fGaugeStatusX IsNot Nothing Then
                RemoveHandler _MainGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _MainGaugeStatusChanged
            End If

            RemoveHandler _MainGauge.mData.fLevelStatusX.eValueChanged, AddressOf mainGaugeValueReceived

        End If
        _MainGauge = Nothing
        If _SecondGauge IsNot Nothing AndAlso _SecondGauge.mData IsNot Nothing Then
            RemoveHandler _SecondGauge.eReceiveEnd, AddressOf secondGaugeChanged
            RemoveHandler _SecondGauge.eStatusChanged, AddressOf _SecondGauge_eStatusChanged
            If _SecondGauge.mData.fGaugeStatusX IsNot Nothing Then
                RemoveHandler _SecondGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _SecondGaugeStatusChanged
            End If

            RemoveHandler _SecondGauge.mData.fLevelStatusX.eValueChanged, AddressOf secondGaugeChanged
        End If
        _SecondGauge = Nothing


        If _Tank IsNot Nothing AndAlso Not _Tank.mHalt Then
            RemoveHandler _Tank.eAlertChanged, AddressOf showAlertStatus
            RemoveHandler _Tank.eReceiveData, AddressOf _Tank_eDataReceived

            RemoveHandler _Tank.eConfigChanged, AddressOf _Tank_eConfigChanged

            RemoveHandler _Tank.eFlowChanged, AddressOf _Tank_FlowChanged
            RemoveHandler _Tank.eRunStateChanged, AddressOf _Tank_RunStateChanged
            RemoveHandler _Tank.eRunStateConfigChanged, AddressOf _Tank_RunStateChanged

            RemoveHandler _Tank.eProductChanged, AddressOf _Tank_ProductChanged

            If _Tank.mData IsNot Nothing Then

                RemoveHandler _Tank.mData.fLevelStatusX.eStatusChanged, AddressOf _Tank_LevelStatusChanged

            End If

            If _Tank.gaugeCount > 0 Then
                Dim pGaugeList As List(Of GaugeBase) = _Tank.getGaugeList
                For Each pGauge As GaugeBase In pGaugeList
                    RemoveHandler pGauge.eMissionExecute, AddressOf gauge_eMissionExecute

                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' When True, most handlers return at once. disposeMe sets it before it releases anything.
    ''' </summary>
    Public Property mHalt As Boolean

#End Region

    Private _loaded As Boolean = False
    ''' <summary>
    ''' Tells the mTank setter whether it may call run immediately. The Load handler sets it after
    ''' its own run.
    ''' </summary>
    Public Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property
    ''' <summary>
    ''' Maps text length, 4 to 12, to a font size. showBaseInfo clamps its lookup keys into that
    ''' range.
    ''' </summary>
    Private _FontSize As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Does nothing without a tank. The table is cleared first because Dictionary.Add throws on a
    ''' duplicate key when run is repeated for a new tank. The order is: table, then event binding,
    ''' then the labels and color, then the full refresh.
    ''' </summary>
    Public Sub run()
        If _Tank IsNot Nothing Then
            If _FontSize IsNot Nothing Then
                _FontSize.Clear()
            End If
            _FontSize.Add(4, 15)
            _FontSize.Add(5, 15)
            _FontSize.Add(6, 14)
            _FontSize.Add(7, 14)
            _FontSize.Add(8, 13)
            _FontSize.Add(9, 12)
            _FontSize.Add(10, 11)
            _FontSize.Add(11, 10)
            _FontSize.Add(12, 10)
            Me.bindEvent()
            Me._Tank_eConfigChanged(Me, Nothing)

            Me.refreshMe()
        End If


    End Sub

    ''' <summary>
    ''' loadTankConfig runs first, so scale ranges, alarm labels and gauge-dependent visibility are
    ''' in place. Then every partial handler is called once, as if its event had just arrived, which
    ''' repaints flow, product, gauge values, alert, access message, lamps and lock.
    ''' </summary>
    Public Sub refreshMe()
        Me.loadTankConfig()
        Me._Tank_FlowChanged(Me, EventArgs.Empty)
        Me._Tank_ProductChanged(Me, EventArgs.Empty)
        If _MainGauge IsNot Nothing Then
            Me.mainGaugeValueReceived(Me, EventArgs.Empty)
        End If
        If _SecondGauge IsNot Nothing Then
            Me.secondGaugeChanged(Me, EventArgs.Empty)
        End If
        Me.showAlertStatus(Me, Nothing)

        Me.showGaugeAccessMessage()

        Me._MainGaugeStatusChanged(Me, EventArgs.Empty)
        Me._SecondGaugeStatusChanged(Me, EventArgs.Empty)
        Me._Tank_LevelStatusChanged(Me, EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Checks both the gauge and its data, because showMainGaugeStatus reads _MainGauge.mData
    ''' without any check of its own.
    ''' </summary>
    Private Sub _MainGaugeStatusChanged(sender As Object, e As EventArgs)
        If mBase Is Nothing OrElse mBase.mHalt OrElse mHalt OrElse _MainGauge Is Nothing OrElse _MainGauge.mData Is Nothing Then Exit Sub

        showMainGaugeStatus()
    End Sub

    ''' <summary>
    ''' The lamp is gray while the gauge reports a disconnection and light green otherwise. Calls
    ''' from other threads are re-posted with BeginInvoke.
    ''' </summary>
    Private Sub showMainGaugeStatus()
        If Me.InvokeRequired Then
            Dim pDelegage As New Action(AddressOf showMainGaugeStatus)
            Me.BeginInvoke(pDelegage)

        Else
            If _MainGauge.mData.fDisconnection Then
                Me.mMainGaugeConnectionState.BackColor.Color1 = Color.Gray
                Me.mMainGaugeConnectionState.BackColor.Color2 = Color.Gray
            Else
                Me.mMainGaugeConnectionState.BackColor.Color1 = Color.LightGreen
                Me.mMainGaugeConnectionState.BackColor.Color2 = Color.LightGreen
            End If
        End If
    End Sub


    ''' <summary>
    ''' The same guard as _MainGaugeStatusChanged, applied to the second gauge.
    ''' </summary>
    Private Sub _SecondGaugeStatusChanged(sender As Object, e As EventArgs)
        If mBase Is Nothing OrElse mBase.mHalt OrElse mHalt OrElse _SecondGauge Is Nothing OrElse _SecondGauge.mData Is Nothing Then Exit Sub

        showSecondGaugeStatus()
    End Sub


    ''' <summary>
    ''' Colors the second lamp the same way as showMainGaugeStatus colors the main one.
    ''' </summary>
    Private Sub showSecondGaugeStatus()
        If Me.InvokeRequired Then
            Dim pDelegage As Action = AddressOf showSecondGaugeStatus
            Me.BeginInvoke(pDelegage)
        Else

            If _SecondGauge.mData.fDisconnection Then
                Me.mSecondGaugeConnectionState.BackColor.Color1 = Color.Gray
                Me.mSecondGaugeConnectionState.BackColor.Color2 = Color.Gray
            Else
                Me.mSecondGaugeConnectionState.BackColor.Color1 = Color.LightGreen
                Me.mSecondGaugeConnectionState.BackColor.Color2 = Color.LightGreen
            End If
        End If

    End Sub
    ''' <summary>
    ''' Once set by hideForCalcultor, it is never cleared in this class, so the float pointers stay
    ''' hidden on every later update.
    ''' </summary>
    Private _HideFloat As Boolean = False
    ''' <summary>
    ''' Hides the name, product, temperature bar and alert image, and suppresses the float pointers.
    ''' Because showBaseInfo skips hidden labels, their texts are no longer refreshed afterwards.
    ''' </summary>
    Public Sub hideForCalcultor()
        Me.xTankNameItem.Visible = False
        Me.xProductItem.Visible = False
        _HideFloat = True
        Me.xTemBar.Visible = False
        Me.xAlertImageItem.Visible = False
    End Sub

    ''' <summary>
    ''' The lock image shows while the tank is empty-locked or its level status contains Fixed, and
    ''' is hidden otherwise.
    ''' </summary>
    Private Sub _Tank_LevelStatusChanged(sender As Object, e As EventArgs)
        If mBase Is Nothing OrElse mBase.mHalt OrElse mHalt OrElse _Tank.mData Is Nothing Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New EventHandler(AddressOf _Tank_LevelStatusChanged), New Object() {sender, e})
            Return
        End If
        If _Tank.mConfig.emptyLock OrElse _Tank.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed) Then
            Me.xLock.Visible = True
        Else
            Me.xLock.Visible = False
        End If
    End Sub

End Class

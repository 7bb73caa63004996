' Draws one tank as a large instrument gauge. It shows product and water level bars for a
' main-duty level gauge and one other gauge, a temperature bar, a safe-height range, level alarm
' labels, a flow arrow with its figure, gauge connection lights and a lock icon. The tank is
' assigned through mTank. run is called at Load, or by the mTank setter once the control has
' loaded; it fills a font-size table, subscribes to tank and gauge events in bindEvent, then
' refreshMe lays out the scales from the tank config and pulls every current value once. After
' that, each handler reacts to one tank or gauge event, re-posting itself to the UI thread when
' called from another thread, and most of them return early once mHalt or the hub's halt flag is
' set. breakEvent undoes bindEvent; it runs before a new tank is taken and when the control is
' disposed.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200

Public Class UCBigTank

    Implements ITankContainer
    ''' <summary>
    ''' Raised from xGauge_DoubleClick with the GID of the current tank.
    ''' </summary>
    Public Event eTankDoubleSelected As TankSelectedEventHandler

    ''' <summary>
    ''' Signature used by gauge_eMissionExecute to re-post itself to the UI thread through
    ''' BeginInvoke.
    ''' </summary>
    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    ''' <summary>
    ''' Holds the module-wide event object from the moment bindEvent runs until breakEvent or
    ''' disposeMe clears it.
    ''' </summary>
    Private WithEvents _myEvent As MyEvent
    ''' <summary>
    ''' The gauge whose configured duty is main, picked in bindEvent from the tank's non-hidden
    ''' gauges; Nothing hides the main scale and its connection light in loadTankConfig.
    ''' </summary>
    Private _MainGauge As GaugeBase
    ''' <summary>
    ''' The last non-main gauge found in bindEvent. When there are several non-main gauges, each
    ''' later one replaces the earlier one here.
    ''' </summary>
    Private _SecondGauge As GaugeBase
    Private _Tank As TankBase
    ''' <summary>
    ''' Each accessor from here on looks up an item on xGauge by its designer name every time it is
    ''' read, so these string names must match the items defined on the gauge.
    ''' </summary>
    Private ReadOnly Property xMainScale As DevComponents.Instrumentation.GaugeScale
        Get
            Return xGauge.LinearScales("ScaleMain")
        End Get
    End Property
    Private ReadOnly Property xMainFloatLine As DevComponents.Instrumentation.GaugePointer
        Get
            Return xMainScale.Pointers("PointerFloatLine")
        End Get
    End Property
    Private ReadOnly Property xMainFloat As DevComponents.Instrumentation.GaugePointer
        Get
            Return xMainScale.Pointers("PointerFloat")
        End Get
    End Property
    Private ReadOnly Property xMainFloatDirection As DevComponents.Instrumentation.GaugePointer
        Get
            Return xMainScale.Pointers("PointerFloatDirection")
        End Get
    End Property
    Private ReadOnly Property xMainBGSection As DevComponents.Instrumentation.GaugeSection
        Get
            Return xMainScale.Sections("Section1")
        End Get
    End Property
    Private ReadOnly Property xMainWaterBar As DevComponents.Instrumentation.GaugePointer
        Get
            Return xMainScale.Pointers("BarWater")
        End Get
    End Property
    Private ReadOnly Property xMainLevelBar As DevComponents.Instrumentation.GaugePointer
        Get
            Return xMainScale.Pointers("BarProduct")
        End Get
    End Property
    ''' <summary>
    ''' Which pointer receives the product level depends on mWaterAbove. When it is True, the
    ''' product level goes to the BarWater pointer and the water level goes to BarProduct, so the
    ''' two bars swap roles. This keeps the product level on whichever bar is drawn in the product
    ''' colour.
    ''' </summary>
    Public WriteOnly Property xMainLevel As Double
        Set(ByVal value As Double)
            If mWaterAbove Then
                xMainWaterBar.Value = value
            Else
                xMainLevelBar.Value = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mirror of xMainLevel: it writes to the opposite bar, so the pair of setters always fills
    ''' both pointers with different values.
    ''' </summary>
    Public WriteOnly Property xMainWaterLevel As Double
        Set(ByVal value As Double)
            If mWaterAbove Then
                xMainLevelBar.Value = value
            Else
                xMainWaterBar.Value = value
            End If
        End Set
    End Property

    Private ReadOnly Property xSecondScale As DevComponents.Instrumentation.GaugeScale
        Get
            Return xGauge.LinearScales("ScaleSecond")
        End Get
    End Property
    Private ReadOnly Property xSecondFloatLine As DevComponents.Instrumentation.GaugePointer
        Get
            Return xSecondScale.Pointers("PointerFloatLine")
        End Get
    End Property
    Private ReadOnly Property xSecondFloat As DevComponents.Instrumentation.GaugePointer
        Get
            Return xSecondScale.Pointers("PointerFloat")
        End Get
    End Property
    Private ReadOnly Property xSecondFloatDirection As DevComponents.Instrumentation.GaugePointer
        Get
            Return xSecondScale.Pointers("PointerFloatDirection")
        End Get
    End Property
    Private ReadOnly Property mSecondBGSection As DevComponents.Instrumentation.GaugeSection
        Get
            Return xSecondScale.Sections("Section1")
        End Get
    End Property
    Private ReadOnly Property xSecondWaterBar As DevComponents.Instrumentation.GaugePointer
        Get
            Return xSecondScale.Pointers("BarWater")
        End Get
    End Property
    Private ReadOnly Property xSecondLevelBar As DevComponents.Instrumentation.GaugePointer
        Get
            Return xSecondScale.Pointers("BarProduct")
        End Get
    End Property
    ''' <summary>
    ''' The same bar swap as xMainLevel, applied to the second gauge's scale.
    ''' </summary>
    Public WriteOnly Property xSecondLevel As Double
        Set(ByVal value As Double)
            If mWaterAbove Then
                xSecondWaterBar.Value = value
            Else
                xSecondLevelBar.Value = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The same bar swap as xMainWaterLevel, applied to the second gauge's scale.
    ''' </summary>
    Public WriteOnly Property xSecondWaterLevel As Double
        Set(ByVal value As Double)
            If mWaterAbove Then
                xSecondLevelBar.Value = value
            Else
                xSecondWaterBar.Value = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The common scale carries the tank height axis and the safe-height range, independent of
    ''' which gauges are present.
    ''' </summary>
    Private ReadOnly Property xSafeScale As DevComponents.Instrumentation.GaugeScale
        Get
            Return xGauge.LinearScales("ScaleCommon")
        End Get
    End Property
    Private ReadOnly Property mLevelSafeRange As DevComponents.Instrumentation.GaugeRange
        Get
            Return xSafeScale.Ranges("RangeSafe")
        End Get
    End Property

    Private ReadOnly Property mTemScale As DevComponents.Instrumentation.GaugeScale
        Get
            Return xGauge.LinearScales("ScaleTem")
        End Get
    End Property
    Private ReadOnly Property mTemBar As DevComponents.Instrumentation.GaugePointer
        Get
            Return mTemScale.Pointers("Pointer1")
        End Get
    End Property
    ''' <summary>
    ''' Moves the single temperature bar. Its scale bounds come from the tank config in
    ''' loadTankConfig.
    ''' </summary>
    Public WriteOnly Property mTemperature As Double

        Set(ByVal value As Double)
            If Not DesignMode Then
                mTemBar.Value = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Lock image that _Tank_LevelStatusChanged shows or hides; the mouse handlers find it by the
    ''' name xLock.
    ''' </summary>
    Private ReadOnly Property xLock As DevComponents.Instrumentation.GaugeImage
        Get
            Return xGauge.GaugeItems("xLock")
        End Get
    End Property
    Private _mWaterAbove As Boolean
    ''' <summary>
    ''' Must be set before the level, water and colour setters are used, because they read it to
    ''' decide which pointer gets which value. Changing it later does not move values that were
    ''' already written.
    ''' </summary>
    Public Property mWaterAbove As Boolean
        Get
            Return _mWaterAbove
        End Get
        Set(value As Boolean)
            _mWaterAbove = value
        End Set
    End Property
    ''' <summary>
    ''' Paints both the main and second bars that hold the product level, following the same
    ''' mWaterAbove swap as the level setters, and uses a flat fill (both gradient colours equal).
    ''' </summary>
    Public WriteOnly Property xProductColor As Color
        Set(value As Color)
            If mWaterAbove Then
                xMainWaterBar.FillColor.Color1 = value
                xMainWaterBar.FillColor.Color2 = value

                xSecondWaterBar.FillColor.Color1 = value
                xSecondWaterBar.FillColor.Color2 = value
            Else
                xMainLevelBar.FillColor.Color1 = value
                xMainLevelBar.FillColor.Color2 = value

                xSecondLevelBar.FillColor.Color1 = value
                xSecondLevelBar.FillColor.Color2 = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Sets the tank height as the maximum of the common scale, both level scales and both
    ''' background sections, so all level bars share one axis. Tick intervals are tenths and
    ''' fiftieths of the height.
    ''' </summary>
    Public WriteOnly Property mHeightMaxValue As Double

        Set(value As Double)
            If Not DesignMode Then
                xSafeScale.MaxValue = value
                ' Example: a height of 12000 gives major ticks every 1200 and minor ticks every
                ' 240. A height of 0 falls back to 1000 for both, which avoids a zero interval.
                xSafeScale.MajorTickMarks.Interval = IIf(value <> 0, value / 10, 1000)
                xSafeScale.MinorTickMarks.Interval = IIf(value <> 0, value / 50, 1000)

                xMainBGSection.EndValue = value
                xMainScale.MaxValue = value
                xSecondScale.MaxValue = value

                mSecondBGSection.EndValue = value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Counterpart of mHeightMaxValue for the bottom of every level axis; loadTankConfig always
    ''' passes 0.
    ''' </summary>
    Public WriteOnly Property mHeightMinValue As Double
        Set(value As Double)
            If Not DesignMode Then
                xSafeScale.MinValue = value
                xMainBGSection.StartValue = value
                xMainScale.MinValue = value
                xSecondScale.MinValue = value

                mSecondBGSection.StartValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Upper end of the safe band drawn on the common scale.
    ''' </summary>
    Public WriteOnly Property mHeightSafeMaxValue As Double
        Set(value As Double)
            If Not DesignMode Then
                mLevelSafeRange.EndValue = value
            End If
        End Set
    End Property

    Public WriteOnly Property mHeightSafeMinValue As Double
        Set(value As Double)
            If Not DesignMode Then
                mLevelSafeRange.StartValue = value
            End If
        End Set
    End Property

    Private ReadOnly Property xTankNameItem As DevComponents.Instrumentation.GaugeText
        Get
            Return xGauge.GaugeItems("xLabTankName")
        End Get
    End Property
    ''' <summary>
    ''' Text shown as the tank title. showBaseInfo chooses this text and sizes its font first.
    ''' </summary>
    Public WriteOnly Property mTankName As String
        Set(value As String)
            If Not DesignMode Then
                xTankNameItem.Text = value
            End If
        End Set
    End Property
    Private ReadOnly Property xProductItem As DevComponents.Instrumentation.GaugeText
        Get
            Return xGauge.GaugeItems("xLabProduct")
        End Get
    End Property
    Public WriteOnly Property xProduct As String
        Set(value As String)
            If Not DesignMode Then
                xProductItem.Text = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Public so other code can reach the message label. gauge_eMissionExecute and
    ''' showGaugeAccessMessage both write its text and visibility.
    ''' </summary>
    Public ReadOnly Property xGaugeAccessMessage As DevComponents.Instrumentation.GaugeText
        Get
            Return xGauge.GaugeItems("xLabGaugeAccess")
        End Get
    End Property
    Private ReadOnly Property mAlertImageItem As DevComponents.Instrumentation.GaugeImage
        Get
            Return xGauge.GaugeItems("xImageAlert")
        End Get
    End Property
    Private ReadOnly Property mFlowInImageItem As DevComponents.Instrumentation.GaugeImage
        Get
            Return xGauge.GaugeItems("xFlowDirectionIn")
        End Get
    End Property
    Private ReadOnly Property mFlowOutImageItem As DevComponents.Instrumentation.GaugeImage
        Get
            Return xGauge.GaugeItems("xFlowDirectionOut")
        End Get
    End Property
    Private ReadOnly Property mFlowNumber As DevComponents.Instrumentation.GaugeIndicator
        Get
            Return xGauge.GaugeItems("xFlowNumber")
        End Get
    End Property
    Private ReadOnly Property mMainGaugeConnectionState As DevComponents.Instrumentation.StateIndicator
        Get
            Return xGauge.GaugeItems("xMainGaugeState")
        End Get
    End Property
    Private ReadOnly Property mSecondGaugeConnectionState As DevComponents.Instrumentation.StateIndicator
        Get
            Return xGauge.GaugeItems("xSecondGaugeState")
        End Get
    End Property
    Private ReadOnly Property mBgFrame As DevComponents.Instrumentation.GaugeFrame
        Get
            Return xGauge.Frame
        End Get
    End Property
    Private ReadOnly Property mTankImage As DevComponents.Instrumentation.GaugeImage

        Get
            Return (xGauge.GaugeItems("xImageTank"))
        End Get
    End Property
    ''' <summary>
    ''' Shows the inbound arrow and hides the outbound one. The icon variant depends on whether the
    ''' tank reports an invalid status.
    ''' </summary>
    Public Sub showIn()
        If _Tank.isInvalidStatus Then
            mFlowInImageItem.Image = My.Resources.rIn_48_2
        Else
            mFlowInImageItem.Image = My.Resources.rArrow_48px_Input
        End If
        mFlowInImageItem.Visible = True
        mFlowOutImageItem.Visible = False

        ' The flow figure is the absolute volume flow rounded to one decimal, with 0 when no value
        ' is present. For example, -12.34 is shown as 12.3.
        mFlowNumber.Value = Math.Round(Math.Abs(_Tank.mData.fVolumeFlow.GetValueOrDefault), 1)
        ' Moves the figure to the X position of the arrow being shown, keeping its current Y, so
        ' one indicator serves both directions.
        mFlowNumber.Location = New PointF(mFlowInImageItem.Location.X, mFlowNumber.Location.Y)
        ' The figure is hidden unless it exceeds the configured minimum flow. A value equal to the
        ' minimum is also hidden.
        If mFlowNumber.Value > _Tank.mConfig.fMinVolumeFlow Then
            mFlowNumber.Visible = True
        Else
            mFlowNumber.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Outbound mirror of showIn. It uses the same rounding, threshold and repositioning, but under
    ''' the outbound arrow.
    ''' </summary>
    Public Sub showOut()
        If _Tank.isInvalidStatus Then
            mFlowOutImageItem.Image = My.Resources.rOut_48_2
        Else
            mFlowOutImageItem.Image = My.Resources.rArrow_48px_Output
        End If

        mFlowOutImageItem.Visible = True
        mFlowInImageItem.Visible = False

        mFlowNumber.Value = Math.Round(Math.Abs(_Tank.mData.fVolumeFlow.GetValueOrDefault), 1)
        mFlowNumber.Location = New PointF(mFlowOutImageItem.Location.X, mFlowNumber.Location.Y)
        If mFlowNumber.Value > _Tank.mConfig.fMinVolumeFlow Then
            mFlowNumber.Visible = True
        Else
            mFlowNumber.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hides both arrows and the figure, and zeroes the figure so a stale value cannot reappear
    ''' when it is shown again.
    ''' </summary>
    Public Sub hideFlow()
        mFlowInImageItem.Visible = False
        mFlowOutImageItem.Visible = False
        mFlowNumber.Visible = False
        mFlowNumber.Value = 0
    End Sub
    ''' <summary>
    ''' Assigning Nothing is ignored, so the current tank is kept. A new tank first has the old
    ''' tank's handlers removed. If the control has not loaded yet, only the field is stored, and
    ''' the Load handler renders it later.
    ''' </summary>
    Public Property mTank As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(value As TankBase)
            If Not DesignMode AndAlso value IsNot Nothing Then
                If _Tank IsNot Nothing Then
                    breakEvent()
                End If
                _Tank = value
                ' mLoaded is set only after the first run at Load, so assigning a tank before Load
                ' does not run twice.
                If mLoaded Then
                    run()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Lays out everything that depends on the tank config rather than live data. refreshMe calls
    ''' it before any values are pushed.
    ''' </summary>
    Private Sub loadTankConfig()
        If DesignMode Then Return
        showBaseInfo()
        ' Scale visibility reads _MainGauge and _SecondGauge, so bindEvent must already have
        ' assigned them. run calls bindEvent before refreshMe for this reason.
        If _MainGauge Is Nothing Then
            xMainScale.Visible = False
            mMainGaugeConnectionState.Visible = False
        Else
            xMainScale.Visible = True
            mMainGaugeConnectionState.Visible = True
        End If
        If _SecondGauge Is Nothing Then
            xSecondScale.Visible = False
            mSecondGaugeConnectionState.Visible = False
        Else
            xSecondScale.Visible = True
            mSecondGaugeConnectionState.Visible = True
        End If

        hideFlow()

        mTankImage.Image = _Tank.mTankTypeBigImage
        ' The level axis spans from 0 up to the configured tank height. The safe band limits come
        ' from the tank's own safe-height values.
        mHeightMaxValue = mTank.mConfig.fHeight
        mHeightMinValue = 0
        mHeightSafeMaxValue = mTank.mTankMaxSafeHeight
        mHeightSafeMinValue = mTank.mTankMinSafeHeight

        ' Each temperature bound from the config is applied only if it passes the numeric check;
        ' otherwise the scale keeps its previous bound.
        If Lorvinix.Helper.NumericHelper.isRationalNumeric(mTank.mConfig.fMinTemperature) Then
            mTemScale.MinValue = mTank.mConfig.fMinTemperature
        End If
        If Lorvinix.Helper.NumericHelper.isRationalNumeric(mTank.mConfig.fMaxTemperature) Then
            mTemScale.MaxValue = mTank.mConfig.fMaxTemperature
        End If
        ' Intervals are recomputed only when both bounds are usable and max is above min. For
        ' example, -20 to 80 gives a span of 100, so labels and major ticks fall every 25 and
        ' minor ticks every 5.
        If Lorvinix.Helper.NumericHelper.isRationalNumeric(mTemScale.MinValue) AndAlso _
                Lorvinix.Helper.NumericHelper.isRationalNumeric(mTemScale.MaxValue) AndAlso mTemScale.MaxValue > mTemScale.MinValue Then
            Dim pD As Double = (mTemScale.MaxValue - mTemScale.MinValue)
            mTemScale.Labels.Interval = pD / 4
            mTemScale.MajorTickMarks.Interval = pD / 4
            mTemScale.MinorTickMarks.Interval = pD / 20
        End If
        ' Gives the flow indicator the configured flow range. showIn and showOut compare against
        ' the same minimum.
        mFlowNumber.MaxValue = _Tank.mConfig.fMaxVolumeFlow
        mFlowNumber.MinValue = _Tank.mConfig.fMinVolumeFlow
        ' The designer label named LabelTemplate is kept hidden and only cloned.
        ' showLevelAlertConfig needs this field set before it runs, including when it is called
        ' from alertConfigChanged.
        _LevelAlertTemplate = xMainScale.CustomLabels("LabelTemplate")
        _LevelAlertTemplate.Visible = False
        showLevelAlertConfig()
    End Sub
    ''' <summary>
    ''' Hidden designer label that addLevelAlert clones for each level alarm.
    ''' </summary>
    Private _LevelAlertTemplate As DevComponents.Instrumentation.GaugeCustomLabel
    ''' <summary>
    ''' Every alarm label currently added to the main scale, so the next rebuild can remove exactly
    ''' those labels.
    ''' </summary>
    Private _LevelAlertList As List(Of DevComponents.Instrumentation.GaugeCustomLabel)
    ''' <summary>
    ''' Maps a name length from 10 to 15 characters to a font size. run fills it, and showBaseInfo
    ''' reads it.
    ''' </summary>
    Private _FontSize As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Rebuilds the alarm markers on the main level scale. It first removes the clones added last
    ''' time, then adds one clone for each level alarm the tank reports.
    ''' </summary>
    Private Sub showLevelAlertConfig()
        ' On the first call the list does not exist yet, so it is created. On later calls it is
        ' emptied after its labels are taken off the scale.
        If _LevelAlertList IsNot Nothing AndAlso _
                _LevelAlertList.Count > 0 Then
            For Each pCustomLabel As DevComponents.Instrumentation.GaugeCustomLabel In _LevelAlertList
                xMainScale.CustomLabels.Remove(pCustomLabel)
            Next
            _LevelAlertList.Clear()
        Else
            _LevelAlertList = New List(Of DevComponents.Instrumentation.GaugeCustomLabel)
        End If

        ' Only alarms tied to the tank's fLevel property get a marker. A null or empty result
        ' leaves the scale with no alarm labels.
        Dim pAlertList As List(Of Base_Alarm) = _Tank.getBaseAlertByProperty("fLevel")
        If pAlertList IsNot Nothing AndAlso pAlertList.Count > 0 Then
            For pIndex As Integer = 0 To pAlertList.Count - 1
                addLevelAlert(pAlertList(pIndex), pIndex)
            Next
        End If


    End Sub
    ''' <summary>
    ''' Creates one visible marker at the alarm's threshold, labelled with the alarm type text, and
    ''' records it so the next rebuild can remove it.
    ''' </summary>
    Private Sub addLevelAlert(ByVal pAlert As Base_Alarm, ByVal pAlertIndex As Integer)
        Dim pCustomLabel As DevComponents.Instrumentation.GaugeCustomLabel = _LevelAlertTemplate.Clone
        ' While a temporary alarm value is active, the marker sits at that temporary value instead
        ' of the configured threshold.
        If pAlert.inTempAlert Then
            pCustomLabel.Value = pAlert.tempAlertValue.Value
        Else
            pCustomLabel.Value = pAlert.fAlertValue
        End If
        ' The name combines entity, configured value, type and list index. The index keeps two
        ' alarms with the same entity, value and type from getting the same name.
        pCustomLabel.Name = pAlert.fAlertEntity & pAlert.fAlertValue & pAlert.fAlertType & pAlertIndex
        pCustomLabel.Visible = True
        pCustomLabel.Text = pAlert.mAlertTypeText
        xMainScale.CustomLabels.Add(pCustomLabel)
        _LevelAlertList.Add(pCustomLabel)
    End Sub
    ''' <summary>
    ''' Reapplies the tank's current product bar colour through xProductColor, so the mWaterAbove
    ''' swap is respected.
    ''' </summary>
    Private Sub showColor()
        xProductColor = _Tank.mProductBarColor

    End Sub
    ''' <summary>
    ''' Sets the product and title texts and scales each font down as the text gets longer, using
    ''' the _FontSize table.
    ''' </summary>
    Private Sub showBaseInfo()
        Dim pFontBase As Font = xTankNameItem.Font
        Dim pConfig As DalnoLix.Entity.Config_Tank = mTank.mConfig

        ' The base font is replaced by the product label's font before use, so both the product
        ' and the title fonts take their family, style and unit from the product label.
        pFontBase = xProductItem.Font
        Dim pProduct As String = mTank.mData.fProductName

        ' When no product name is present, the tank's display name is used instead, and then an
        ' empty string. This keeps Length from being read on Nothing.
        If String.IsNullOrEmpty(pProduct) Then pProduct = pConfig.fTankShowName
        If pProduct Is Nothing Then pProduct = String.Empty
        ' Lengths up to 10 use the size for 10, lengths of 15 or more use the size for 15, and
        ' lengths in between use their own entry. For example, 3 characters gives 15, 12 gives 13,
        ' and 20 gives 10.
        If pProduct.Length <= 10 Then
            xProductItem.Font = New Font(pFontBase.FontFamily, _FontSize(10), pFontBase.Style, pFontBase.Unit)
        ElseIf pProduct.Length >= 15 Then
            xProductItem.Font = New Font(pFontBase.FontFamily, _FontSize(15), pFontBase.Style, pFontBase.Unit)
        Else
            xProductItem.Font = New Font(pFontBase.FontFamily, _FontSize(pProduct.Length), pFontBase.Style, pFontBase.Unit)
        End If
        xProduct = pProduct

        Dim pName As String = pConfig.fTankName
        ' The display name is used as the title only when both it and the product name are
        ' present; otherwise the plain tank name is shown.
        If String.IsNullOrEmpty(pConfig.fTankShowName) OrElse String.IsNullOrEmpty(mTank.mData.fProductName) Then
            pName = pConfig.fTankName
        Else
            pName = pConfig.fTankShowName
        End If
        If pName.Length <= 10 Then
            xTankNameItem.Font = New Font(pFontBase.FontFamily, _FontSize(10), pFontBase.Style, pFontBase.Unit)
        ElseIf pName.Length >= 15 Then
            xTankNameItem.Font = New Font(pFontBase.FontFamily, _FontSize(15), pFontBase.Style, pFontBase.Unit)
        Else
            xTankNameItem.Font = New Font(pFontBase.FontFamily, _FontSize(pName.Length), pFontBase.Style, pFontBase.Unit)
        End If
        Me.mTankName = pName
    End Sub
    ''' <summary>
    ''' Shows what a gauge is currently doing in the access message label. The message stays visible
    ''' while a query or parameter write runs and disappears three seconds after the mission
    ''' succeeds or fails.
    ''' </summary>
    Private Sub gauge_eMissionExecute(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
        ' Drops the event once the hub or this control has halted, after disposal, or while the
        ' control is hidden, so no UI work is queued on a control that will not be drawn.
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse DesignMode OrElse Me.IsDisposed OrElse (Not Me.Visible) Then Return
        ' Gauge events may arrive on another thread, so the handler re-posts itself to the UI
        ' thread without waiting and then returns.
        If Me.InvokeRequired Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf gauge_eMissionExecute)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If
        Me.xGaugeAccessMessage.Text = e.mInfo
        ' Any other mission value only updates the text and leaves the label's visibility as it
        ' was.
        Select Case e.mGaugeMission
            Case DalnoLix.ShareModule.EnumGaugeMission.queryRealData, _
                DalnoLix.ShareModule.EnumGaugeMission.writeParameter
                Me.xGaugeAccessMessage.Visible = True
            Case DalnoLix.ShareModule.EnumGaugeMission.missionFail, DalnoLix.ShareModule.EnumGaugeMission.missionSuccess
                ' Lets the message repaint with its final text before the timer that hides it
                ' starts.
                Application.DoEvents()
                delayCloseMessage(3)
        End Select
    End Sub
    ''' <summary>
    ''' Uses a separate thread for the wait so the UI thread is not blocked during the delay.
    ''' </summary>
    Private Sub delayCloseMessage(ByVal pDelaySecond As Integer)
        Dim pCloseThread As New Threading.Thread(AddressOf delayCloseMessageSecond)
        pCloseThread.Start(pDelaySecond)
    End Sub
    ''' <summary>
    ''' Runs on the worker thread, sleeps for the given number of seconds, then posts the hide back
    ''' to the UI thread. A failure is written to the hub's debug log instead of being thrown from
    ''' the thread.
    ''' </summary>
    Private Sub delayCloseMessageSecond(ByVal pDelaySecond As Object)
        Try
            Threading.Thread.Sleep(CInt(pDelaySecond) * 1000)
            ' The hide is only posted when invocation is required, which is the normal case on
            ' this worker thread.
            If Me.InvokeRequired Then
                Me.BeginInvoke(New Action(Sub()
                                              Me.xGaugeAccessMessage.Visible = False
                                          End Sub))
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError("delayCloseMessageSecond error:" & ex.Message, "UCBigTank.delayCloseMessageSecond")
        End Try
    End Sub
    Private Sub _gauge_eCommunication(ByVal sender As Object, ByVal e As GaugeCommEventArgs)
        If DesignMode Then Return
        If Me.IsDisposed OrElse Me.Visible = False Then Return
        If Me.InvokeRequired Then
            Dim d As New GaugeCommEventHandler(AddressOf _gauge_eCommunication)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If
        Select Case e.mGaugeComm
            Case EMGaugeCommunication.beginCommunication
                mMainGaugeConnectionState.Visible = True
                mMainGaugeConnectionState.BackColor.Color1 = Color.PaleGreen
                mMainGaugeConnectionState.BackColor.Color2 = Color.DarkGreen
            Case EMGaugeCommunication.beginRequest
                mMainGaugeConnectionState.Visible = False
            Case EMGaugeCommunication.responseEndRequest
                mMainGaugeConnectionState.Visible = True
                mMainGaugeConnectionState.BackColor.Color1 = Color.PaleGreen
                mMainGaugeConnectionState.BackColor.Color2 = Color.DarkGreen

            Case EMGaugeCommunication.responseDelay
                mMainGaugeConnectionState.Visible = True
                mMainGaugeConnectionState.BackColor.Color1 = Color.GreenYellow
                mMainGaugeConnectionState.BackColor.Color2 = Color.Yellow
            Case EMGaugeCommunication.noResponse
                mMainGaugeConnectionState.Visible = True
                mMainGaugeConnectionState.BackColor.Color1 = Color.OrangeRed
                mMainGaugeConnectionState.BackColor.Color2 = Color.DarkRed
        End Select
    End Sub
    ''' <summary>
    ''' Disposal routes through disposeMe, which unhooks every event and clears the references.
    ''' </summary>
    Private Sub UCBigTank_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If DesignMode Then Return
        disposeMe()
    End Sub

    ''' <summary>
    ''' First rendering happens here. _loaded is set after run, so from then on a new mTank renders
    ''' immediately.
    ''' </summary>
    Private Sub UCSmallTank_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If DesignMode Then Return
        run()
        _loaded = True
    End Sub
    ''' <summary>
    ''' Rebuilds the level alarm markers when the alert module's configuration changes, after moving
    ''' to the UI thread.
    ''' </summary>
    Private Sub alertConfigChanged(sender As Object, e As EventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt Then Return

        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf alertConfigChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If

        showLevelAlertConfig()
    End Sub
    ''' <summary>
    ''' Refreshes the texts and colour. A real event argument also triggers a full refreshMe; run
    ''' passes Nothing because it calls refreshMe itself right afterwards.
    ''' </summary>
    Private Sub _Tank_eConfigChanged(sender As Object, e As TankBaseChangedEventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse Me.IsDisposed OrElse (Not Visible) Then Return

        If InvokeRequired Then
            Dim d As New _Tank_eBaseChangedCaller(AddressOf _Tank_eConfigChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If
        showBaseInfo()
        showColor()
        If e IsNot Nothing Then
            refreshMe()
        End If

    End Sub
    ''' <summary>
    ''' Signature used by _Tank_eConfigChanged to re-post itself through BeginInvoke.
    ''' </summary>
    Private Delegate Sub _Tank_eBaseChangedCaller(sender As Object, e As TankBaseChangedEventArgs)
    ''' <summary>
    ''' Shows the alert image when the tank reports any alert and hides it otherwise. The event
    ''' arguments are not read, so refreshMe can pass Nothing.
    ''' </summary>
    Private Sub showAlertStatus(ByVal sender As Object, ByVal e As AlertEventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt Then Return
        If Me.InvokeRequired Then
            Dim d As New Action(Of Object, AlertEventArgs)(AddressOf showAlertStatus)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If

        If _Tank.mHasAlert Then
            mAlertImageItem.Visible = True
        Else
            mAlertImageItem.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Recolours the product bars and redraws the product and title texts when the tank's product
    ''' changes, because the title choice also depends on the product name.
    ''' </summary>
    Private Sub _Tank_ProductChanged(sender As Object, e As EventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _Tank_ProductChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If
        xProductColor = _Tank.mProductBarColor
        showBaseInfo()
    End Sub
    ''' <summary>
    ''' Shows a running-task message for the first of the tank's gauges that asks for task info,
    ''' using that gauge's measure info. If no gauge asks, the label is hidden and emptied.
    ''' </summary>
    Private Sub showGaugeAccessMessage()
        If _Tank Is Nothing Then Return
        For Each pGauge As GaugeBase In _Tank.getGaugeList
            If pGauge.mShowTaskInfo Then
                xGaugeAccessMessage.Visible = True
                xGaugeAccessMessage.Text = "正在执行" & pGauge.getMeasureInfo
                Return
            End If
        Next
        xGaugeAccessMessage.Visible = False
        xGaugeAccessMessage.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Pushes the main gauge's latest level, water level and temperature onto the main scale, then
    ''' updates the float pointers. It is wired to the gauge's receive-end event and to value
    ''' changes of its level and temperature status objects.
    ''' </summary>
    Private Sub mainGaugeValueReceived(ByVal sender As Object, ByVal e As EventArgs)
        If Me.IsDisposed OrElse DesignMode Then Return
        If _MainGauge Is Nothing OrElse mTank Is Nothing OrElse _
          MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt Then Return
        ' Re-posts without waiting. The second gauge handler uses the blocking Invoke instead.
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf mainGaugeValueReceived)

            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If

        With _MainGauge
            xMainLevel = .mData.fLevel.GetValueOrDefault(0)
            ' Tanks configured without water always show a water bar of 0, whatever the gauge
            ' reports.
            If _Tank.mConfig.fHaveWater Then
                xMainWaterLevel = .mData.fWaterLevel.GetValueOrDefault(0)
            Else
                xMainWaterLevel = 0
            End If
            mTemperature = .mData.fTemperature.GetValueOrDefault(0)
            ' The float pointers are considered only when the tank is not empty-locked and the
            ' level status is not flagged as an exception value. Otherwise all three pointers are
            ' hidden.
            If Not mTank.mConfig.emptyLock AndAlso
                .mData.fLevelStatusX.notContainStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue) Then
                ' Only the floatSingle and tokyo gauge types report a float position; every other
                ' type hides the float pointers.
                If .mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.floatSingle OrElse _
                        .mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.tokyo Then
                    ' The pointers are visible only while the gauge reports the float as moving.
                    xMainFloat.Visible = .mData.mFloatMoving
                    xMainFloatLine.Visible = .mData.mFloatMoving
                    xMainFloatDirection.Visible = .mData.mFloatMoving
                    ' Without a float level, the pointers keep their previous position and arrow
                    ' image.
                    If .mData.fDobberLevel.HasValue Then
                        xMainFloat.Value = .mData.fDobberLevel.Value
                        xMainFloatLine.Value = .mData.fDobberLevel.Value
                        xMainFloatDirection.Value = .mData.fDobberLevel.Value
                        ' Upward movement uses the right-pointing arrows and downward movement
                        ' uses the left-pointing ones. Speeds 1 to 3 pick the arrow variant, and
                        ' any other speed leaves the current image in place.
                        If .mData.mFloatMoveUp Then
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    xMainFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                                Case 2
                                    xMainFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                                Case 3
                                    xMainFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                            End Select
                        Else
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    xMainFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                                Case 2
                                    xMainFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                                Case 3
                                    xMainFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                            End Select
                        End If
                    End If
                Else
                    xMainFloat.Visible = False
                    xMainFloatLine.Visible = False
                    xMainFloatDirection.Visible = False
                End If

            Else
                xMainFloat.Visible = False
                xMainFloatLine.Visible = False
                xMainFloatDirection.Visible = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Second-gauge version of mainGaugeValueReceived. It uses the same water, lock, exception and
    ''' gauge-type rules but leaves the temperature bar alone, so temperature always comes from the
    ''' main gauge.
    ''' </summary>
    Private Sub secondGaugeValueReceived(ByVal sender As Object, ByVal e As EventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse Me.IsDisposed OrElse DesignMode Then Return
        If _SecondGauge Is Nothing Then
            Return
        End If
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf secondGaugeValueReceived)
            ' This handler blocks the calling thread with Invoke until the UI thread has applied
            ' the values.
            Me.Invoke(d, New Object() {sender, e})
            Return
        End If
        ' Checked again on the UI thread, because breakEvent may have cleared the field while the
        ' call was waiting to be marshalled.
        If _SecondGauge Is Nothing Then Return
        With _SecondGauge
            xSecondLevel = .mData.fLevel.GetValueOrDefault(0)
            If _Tank.mConfig.fHaveWater Then
                xSecondWaterLevel = .mData.fWaterLevel.GetValueOrDefault(0)
            Else
                xSecondWaterLevel = 0
            End If
            If Not mTank.mConfig.emptyLock AndAlso
                .mData.fLevelStatusX.notContainStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue) Then
                If .mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.floatSingle OrElse _
                        .mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.tokyo Then
                    xSecondFloat.Visible = .mData.mFloatMoving
                    xSecondFloatLine.Visible = .mData.mFloatMoving
                    xSecondFloatDirection.Visible = .mData.mFloatMoving
                    If .mData.fDobberLevel.HasValue Then
                        xSecondFloat.Value = .mData.fDobberLevel.Value
                        xSecondFloatLine.Value = .mData.fDobberLevel.Value
                        xSecondFloatDirection.Value = .mData.fDobberLevel.Value
                        If .mData.mFloatMoveUp Then
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                                Case 2
                                    xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                                Case 3
                                    xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                            End Select
                        Else
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                                Case 2
                                    xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                                Case 3
                                    xSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                            End Select
                        End If
                    End If
                Else
                    xSecondFloat.Visible = False
                    xSecondFloatLine.Visible = False
                    xSecondFloatDirection.Visible = False
                End If

            Else
                xSecondFloat.Visible = False
                xSecondFloatLine.Visible = False
                xSecondFloatDirection.Visible = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Chooses the flow display from the tank's run state, then reapplies the product colour.
    ''' </summary>
    Private Sub _Tank_FlowChanged(ByVal sender As Object, ByVal e As EventArgs)

        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _Tank_FlowChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If
        ' Only input and output show an arrow and flow number. Every other state hides them.
        Dim pStatus As DalnoLix.ShareModule.EnumTankWorkState = _Tank.getRunStatusTruly()
        If pStatus = DalnoLix.ShareModule.EnumTankWorkState.input Then
            showIn()
        ElseIf pStatus = DalnoLix.ShareModule.EnumTankWorkState.output Then
            showOut()
        Else
            hideFlow()
        End If
        ' The colour is refreshed on every flow or run-state change, since the tank may return a
        ' different product bar colour for each state.
        showColor()
    End Sub

    ''' <summary>
    ''' Both run-state events are bound here, and each is forwarded to _Tank_FlowChanged after
    ''' moving to the UI thread.
    ''' </summary>
    Private Sub _Tank_RunStateChanged(sender As Object, e As TankWorkStateChangedEventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt Then Return
        If Me.InvokeRequired Then
            Dim d As New EventHandler(Of TankWorkStateChangedEventArgs)(AddressOf _Tank_RunStateChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return

        End If

        _Tank_FlowChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Repaints the main connection light when the gauge's status changes. It relies on _MainGauge
    ''' still being set when the call runs.
    ''' </summary>
    Private Sub mainGauge_eStatusChanged(sender As GaugeBase, e As GaugeStatusChangedEventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt Then Return
        showMainGaugeStatus()
    End Sub

    Private Sub _SecondGauge_eStatusChanged(sender As GaugeBase, e As GaugeStatusChangedEventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt Then Return
        showSecondGaugeStatus()
    End Sub
    ''' <summary>
    ''' Subscribes to the alert module, the tank and its level status, and then to the tank's
    ''' non-hidden gauges. One gauge with the main duty becomes _MainGauge; any other duty becomes
    ''' _SecondGauge. A gauge already held is not subscribed a second time.
    ''' </summary>
    Public Sub bindEvent()
        ' Reads the module event object from the hub. breakEvent clears it again.
        _myEvent = MyHub.mModuleMain.mEvent

        If MyHub.mModuleMain.mAlert IsNot Nothing Then
            AddHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertConfigChanged
        End If
        If _Tank IsNot Nothing Then
            AddHandler _Tank.eAlertChanged, AddressOf showAlertStatus

            AddHandler _Tank.eConfigChanged, AddressOf _Tank_eConfigChanged

            AddHandler _Tank.eFlowChanged, AddressOf _Tank_FlowChanged
            AddHandler _Tank.eRunStateChanged, AddressOf _Tank_RunStateChanged
            AddHandler _Tank.eRunStateConfigChanged, AddressOf _Tank_RunStateChanged
            AddHandler _Tank.eProductChanged, AddressOf _Tank_ProductChanged
            ' The tank's level status drives the lock image through _Tank_LevelStatusChanged.
            AddHandler _Tank.mData.fLevelStatusX.eStatusChanged, AddressOf _Tank_LevelStatusChanged
        End If

        ' The gauge loop runs even when there is no tank; run only calls bindEvent after checking
        ' for a tank.
        For Each pGauge As GaugeBase In _Tank.getNotHideGaugeList
            ' Each gauge's duty decides which handlers it gets. The main gauge's data also updates
            ' the temperature bar.
            If pGauge.mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.main Then
                If _MainGauge Is Nothing _
                        OrElse Not _MainGauge.Equals(pGauge) Then
                    _MainGauge = pGauge
                    AddHandler _MainGauge.eReceiveEnd, AddressOf mainGaugeValueReceived
                    AddHandler _MainGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                    AddHandler _MainGauge.eStatusChanged, AddressOf mainGauge_eStatusChanged
                    If _MainGauge.mData.fGaugeStatusX IsNot Nothing Then
                        AddHandler _MainGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _MainGaugeStatusChanged
                    End If
                    AddHandler _MainGauge.mData.fLevelStatusX.eValueChanged, AddressOf mainGaugeValueReceived
                    AddHandler _MainGauge.mData.fTemperatureStatusX.eValueChanged, AddressOf mainGaugeValueReceived
                End If
            Else
                If _SecondGauge Is Nothing _
                     OrElse Not _SecondGauge.Equals(pGauge) Then
                    _SecondGauge = pGauge
                    AddHandler _SecondGauge.eReceiveEnd, AddressOf secondGaugeValueReceived
                    AddHandler _SecondGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                    AddHandler _SecondGauge.eStatusChanged, AddressOf _SecondGauge_eStatusChanged
                    If _SecondGauge.mData.fGaugeStatusX IsNot Nothing Then
                        AddHandler _SecondGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _SecondGaugeStatusChanged
                    End If
                    AddHandler _SecondGauge.mData.fLevelStatusX.eValueChanged, AddressOf secondGaugeValueReceived
                    AddHandler _SecondGauge.mData.fTemperatureStatusX.eValueChanged, AddressOf secondGaugeValueReceived
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes every subscription that bindEvent added and clears both gauge fields, so the next
    ''' bindEvent starts over with the gauges of whatever tank is then assigned.
    ''' </summary>
    Public Sub breakEvent()
        _myEvent = Nothing
        If MyHub.mModuleMain.mAlert IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertConfigChanged
        End If
        ' Gauge handlers are removed only while the gauge and its data still exist; the field is
        ' cleared in either case.
        If _MainGauge IsNot Nothing AndAlso _MainGauge.mData IsNot Nothing Then
            RemoveHandler _MainGauge.eReceiveEnd, AddressOf mainGaugeValueReceived
            RemoveHandler _MainGauge.eStatusChanged, AddressOf mainGauge_eStatusChanged
            If _MainGauge.mData.fGaugeStatusX IsNot Nothing Then
                RemoveHandler _MainGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _MainGaugeStatusChanged
            End If
            RemoveHandler _MainGauge.mData.fLevelStatusX.eValueChanged, AddressOf mainGaugeValueReceived
            RemoveHandler _MainGauge.mData.fTemperatureStatusX.eValueChanged, AddressOf mainGaugeValueReceived
        End If
        _MainGauge = Nothing
        If _SecondGauge IsNot Nothing AndAlso _SecondGauge.mData IsNot Nothing Then
            RemoveHandler _SecondGauge.eReceiveEnd, AddressOf secondGaugeValueReceived
            RemoveHandler _SecondGauge.eStatusChanged, AddressOf _SecondGauge_eStatusChanged
            If _SecondGauge.mData.fGaugeStatusX IsNot Nothing Then
                RemoveHandler _SecondGauge.mData.fGaugeStatusX.eStatusChanged, AddressOf _SecondGaugeStatusChanged

            End If
            RemoveHandler _SecondGauge.mData.fLevelStatusX.eValueChanged, AddressOf secondGaugeValueReceived
            RemoveHandler _SecondGauge.mData.fTemperatureStatusX.eValueChanged, AddressOf secondGaugeValueReceived

        End If
        _SecondGauge = Nothing
        If _Tank IsNot Nothing Then
            RemoveHandler _Tank.eAlertChanged, AddressOf showAlertStatus
            RemoveHandler _Tank.eConfigChanged, AddressOf _Tank_eConfigChanged
            RemoveHandler _Tank.eFlowChanged, AddressOf _Tank_FlowChanged
            RemoveHandler _Tank.eRunStateChanged, AddressOf _Tank_RunStateChanged
            RemoveHandler _Tank.eRunStateConfigChanged, AddressOf _Tank_RunStateChanged

            RemoveHandler _Tank.eProductChanged, AddressOf _Tank_ProductChanged

            RemoveHandler _Tank.mData.fLevelStatusX.eStatusChanged, AddressOf _Tank_LevelStatusChanged
            ' The mission handlers are removed through the tank's full gauge list rather than
            ' through the two gauge fields, which are already cleared at this point.
            If _Tank.gaugeCount > 0 Then
                Dim pGauges As List(Of GaugeBase) = _Tank.getGaugeList
                For Each pGauge As GaugeBase In pGauges
                    RemoveHandler pGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Final cleanup on disposal. It unhooks all events and drops every reference, including the
    ''' font table, so the control cannot be run again afterwards.
    ''' </summary>
    Private Sub disposeMe()
        ' mHalt is set before anything else, so callbacks that are already queued with BeginInvoke
        ' return early when they run.
        mHalt = True
        If IsDisposed Then Return
        breakEvent()
        If _FontSize IsNot Nothing Then
            _FontSize.Clear()
        End If
        _FontSize = Nothing
        _MainGauge = Nothing
        _SecondGauge = Nothing
        _LevelAlertList = Nothing

        _LevelAlertTemplate = Nothing
        _myEvent = Nothing
        _Tank = Nothing
    End Sub
    ''' <summary>
    ''' When True, most handlers and refreshMe return without touching the gauge. Only disposeMe
    ''' sets it in this class.
    ''' </summary>
    Public Property mHalt As Boolean
    Private _loaded As Boolean
    ''' <summary>
    ''' True once the Load handler has completed its first run. The mTank setter checks it to decide
    ''' whether to render right away.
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
    ''' Rendering entry point. It does nothing without a tank. It rebuilds the font table,
    ''' subscribes to events, redraws the texts and colour, and then performs a full refresh.
    ''' </summary>
    Public Sub run()
        If _Tank Is Nothing Then Return
        ' The table is cleared before it is refilled, because Dictionary.Add throws on a duplicate
        ' key and run is called again for each new tank.
        If _FontSize IsNot Nothing Then _FontSize.Clear()
        ' Shorter names get larger fonts, one point less per extra character: a length of 10 maps
        ' to 15 and a length of 15 maps to 10.
        _FontSize.Add(10, 15)
        _FontSize.Add(11, 14)
        _FontSize.Add(12, 13)
        _FontSize.Add(13, 12)
        _FontSize.Add(14, 11)
        _FontSize.Add(15, 10)
        ' The events must be bound before refreshMe, because the scale layout and value pulls
        ' depend on the gauge fields that binding assigns.
        bindEvent()

        ' Passing Nothing updates only the texts and colour. It also avoids a second refreshMe,
        ' which comes next.
        _Tank_eConfigChanged(Me, Nothing)
        refreshMe()

    End Sub
    ''' <summary>
    ''' Rebuilds the whole display from current state. The config layout comes first so that scales,
    ''' ranges and the alarm template exist before any values are placed on them.
    ''' </summary>
    Private Sub refreshMe()
        If mHalt Then Return
        ' Every later step assumes the scale bounds and the alarm template are already in place.
        loadTankConfig()
        _Tank_FlowChanged(Me, EventArgs.Empty)
        _Tank_ProductChanged(Me, EventArgs.Empty)
        ' Pulls the current values once, so the gauge is filled before the next data event
        ' arrives.
        If _MainGauge IsNot Nothing Then
            mainGaugeValueReceived(Me, EventArgs.Empty)
        End If
        If _SecondGauge IsNot Nothing Then
            secondGaugeValueReceived(Me, EventArgs.Empty)
        End If
        showAlertStatus(Me, Nothing)
        showGaugeAccessMessage()
        ' These status handlers return early when their gauge is missing, so they are safe to call
        ' for a tank with only one gauge.
        _MainGaugeStatusChanged(Me, EventArgs.Empty)
        _SecondGaugeStatusChanged(Me, EventArgs.Empty)
        _Tank_LevelStatusChanged(Me, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Reacts to the main gauge's status object and checks that the gauge and its data still exist
    ''' before repainting.
    ''' </summary>
    Private Sub _MainGaugeStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse _MainGauge Is Nothing OrElse _MainGauge.mData Is Nothing Then Return
        showMainGaugeStatus()
    End Sub
    ''' <summary>
    ''' Grey means the gauge reports a disconnection; light green means it is connected. The method
    ''' re-posts itself to the UI thread when needed.
    ''' </summary>
    Private Sub showMainGaugeStatus()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf showMainGaugeStatus))
            Return
        End If
        ' Relies on _MainGauge and its data being set, which its callers check before calling.
        If _MainGauge.mData.fDisconnection Then
            mMainGaugeConnectionState.BackColor.Color1 = Color.Gray
            mMainGaugeConnectionState.BackColor.Color2 = Color.Gray
        Else
            mMainGaugeConnectionState.BackColor.Color1 = Color.LightGreen
            mMainGaugeConnectionState.BackColor.Color2 = Color.LightGreen
        End If
    End Sub
    ''' <summary>
    ''' Second-gauge counterpart of _MainGaugeStatusChanged, with the same guard on the gauge and
    ''' its data.
    ''' </summary>
    Private Sub _SecondGaugeStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse _SecondGauge Is Nothing OrElse _SecondGauge.mData Is Nothing Then Return
        showSecondGaugeStatus()
    End Sub

    ''' <summary>
    ''' Same grey or green light as showMainGaugeStatus, painted on the second gauge's light.
    ''' </summary>
    Private Sub showSecondGaugeStatus()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf showSecondGaugeStatus))
            Return
        End If
        If _SecondGauge.mData.fDisconnection Then
            mSecondGaugeConnectionState.BackColor.Color1 = Color.Gray
            mSecondGaugeConnectionState.BackColor.Color2 = Color.Gray
        Else
            mSecondGaugeConnectionState.BackColor.Color1 = Color.LightGreen
            mSecondGaugeConnectionState.BackColor.Color2 = Color.LightGreen
        End If
    End Sub




    ''' <summary>
    ''' Double-clicking anywhere on the gauge raises eTankDoubleSelected with the tank's GID.
    ''' </summary>
    Private Sub xGauge_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGauge.DoubleClick
        ' The hidden backing field of the event is checked, so no event arguments are built when
        ' there are no subscribers or no tank.
        If eTankDoubleSelectedEvent IsNot Nothing AndAlso _Tank IsNot Nothing Then
            RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(_Tank.mGID))

        End If
    End Sub

    ''' <summary>
    ''' Shows the lock image while the tank is empty-locked or its level status is marked fixed, and
    ''' hides it otherwise.
    ''' </summary>
    Private Sub _Tank_LevelStatusChanged(sender As Object, e As EventArgs)
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse _Tank Is Nothing OrElse _Tank.mData Is Nothing Then Return
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _Tank_LevelStatusChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If
        If _Tank.mConfig.emptyLock OrElse _
            _Tank.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed) Then

            xLock.Visible = True
        Else
            xLock.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' A logged-in user can click the lock image to release an empty lock. The click does nothing
    ''' when the lock is shown only because the level is fixed.
    ''' </summary>
    Private Sub xGauge_MouseClick(sender As Object, e As MouseEventArgs) Handles xGauge.MouseClick
        If MyHub.mBase.mUserManager IsNot Nothing AndAlso MyHub.mBase.mUserManager.isLogin Then
            Dim pItem As DevComponents.Instrumentation.GaugeItem = Me.xGauge.GetGaugeItemFromPoint(e.Location)
            ' The click must land on a gauge image named xLock; clicks on other items are ignored.
            If pItem IsNot Nothing AndAlso TypeOf pItem Is DevComponents.Instrumentation.GaugeImage AndAlso pItem.Name = "xLock" Then
                If _Tank IsNot Nothing AndAlso _Tank.mConfig IsNot Nothing AndAlso _Tank.mConfig.emptyLock Then
                    ' The release happens only after the user answers Yes in the confirmation box.
                    If MsgBox("是否要取消空罐锁定?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                        _Tank.cancelEmtpyFixed(True)
                    End If
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows a hand cursor over the lock image for logged-in users, as a hint that it can be
    ''' clicked.
    ''' </summary>
    Private Sub xGauge_MouseMove(sender As Object, e As MouseEventArgs) Handles xGauge.MouseMove
        If MyHub.mBase.mUserManager IsNot Nothing AndAlso MyHub.mBase.mUserManager.isLogin Then
            Dim pItem As DevComponents.Instrumentation.GaugeItem = Me.xGauge.GetGaugeItemFromPoint(e.Location)
            If pItem IsNot Nothing AndAlso TypeOf pItem Is DevComponents.Instrumentation.GaugeImage AndAlso pItem.Name = "xLock" Then
                Me.xGauge.Cursor = Cursors.Hand
            Else
                ' The cursor is reset only if this handler set the hand cursor, so any other
                ' cursor on the gauge is left untouched.
                If Me.xGauge.Cursor = Cursors.Hand Then
                    Me.xGauge.Cursor = Cursors.Default
                End If

            End If
        End If
    End Sub
#Region "导航定义的属性"
    ''' <summary>
    ''' Shadows the inherited DesignMode and always returns False, so every DesignMode check in this
    ''' control passes and the guarded code runs in every context.
    ''' </summary>
    Protected Overloads ReadOnly Property DesignMode() As Boolean
        Get
            Return False
        End Get
    End Property
#End Region

End Class

Imports System.Reflection
Imports DalnoLix.TankMonitor
Imports DevComponents.Instrumentation

''' <summary>
''' The live views of the tank monitor (T6): the single-tank view and the multi-tank view draw the
''' tank's gauge from its main gauge's reading.
''' </summary>
<Collection("TankMonitor")>
Public Class TankViewTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    Private ReadOnly Property mTank As TankBase
        Get
            Return _Fixture.mTankMonitor.mTankFarm.getTank(_Fixture.mTankGID)
        End Get
    End Property

    ''' <summary>The main gauge reads a level and a temperature (as its protocol stores them) and ends its receive cycle.</summary>
    Private Sub readGauge(pLevel As Decimal, pTemperature As Decimal)
        Dim lGauge = mTank.mMainGauge
        lGauge.mData.fLevel = pLevel
        lGauge.mData.fTemperature = pTemperature
        lGauge.raiseEventReceiveEnd()
        Application.DoEvents()
    End Sub

    ''' <summary>Each shown scale and text, image or indicator of a gauge lies inside the gauge.</summary>
    Private Shared Sub assertLaidOutInside(pGauge As GaugeControl)
        Dim lInside = Function(pLocation As System.Drawing.PointF, pSize As System.Drawing.SizeF) pLocation.X - pSize.Width / 2 >= 0 AndAlso pLocation.X + pSize.Width / 2 <= 1.001 AndAlso
                                                                   pLocation.Y - pSize.Height / 2 >= 0 AndAlso pLocation.Y + pSize.Height / 2 <= 1.001
        For Each lScale As GaugeLinearScale In pGauge.LinearScales
            If lScale.Visible Then Assert.True(lInside(lScale.Location, lScale.Size), lScale.Name & " at " & lScale.Location.ToString)
        Next
        For Each lItem In pGauge.GaugeItems
            Dim lBox = TryCast(lItem, GaugeBoxItem)
            If lBox IsNot Nothing AndAlso lBox.Visible AndAlso Not (TypeOf lBox Is GaugeImage AndAlso CType(lBox, GaugeImage).AutoFit) Then
                Assert.True(lInside(lBox.Location, lBox.Size), lBox.Name & " at " & lBox.Location.ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' T6 views: the tank's main gauge reads 12345 mm. The single-tank view (ribbon "Single-tank
    ''' view") and the multi-tank view ("Multi-tank view") show the tank's level scale with the level
    ''' bar at that value (the single-tank view also the thermometer), the name, and every shown scale
    ''' and item inside the gauge.
    ''' </summary>
    <Fact>
    Public Sub TankViewsShowTheGaugeLevelOnTheTank()
        ' The views open in the program's main window.
        _Fixture.mMainForm.Show()
        _Fixture.giveTheTankAGauge()
        readGauge(12345D, 25D)
        Dim lViews = _Fixture.mTankMonitor.mTankView
        lViews.showSingleView(mTank)
        Application.DoEvents()
        Dim lSingle = lViews.mSingleTankView
        Assert.NotNull(lSingle)
        Dim lBig As GaugeControl = field(Of GaugeControl)(field(Of UCBigTank)(lSingle, "xBigTankView1"), "xGauge")
        Assert.True(lBig.LinearScales("ScaleMain").Visible)
        Assert.Equal(12345.0, lBig.LinearScales("ScaleMain").Pointers("BarProduct").Value)
        Assert.Equal(mTank.mConfig.fHeight, CDec(lBig.LinearScales("ScaleMain").MaxValue))
        Assert.Equal(25.0, lBig.LinearScales("ScaleTem").Pointers("Pointer1").Value)
        Assert.Equal(TankMonitorFixture.mTankName, CType(lBig.GaugeItems("xLabTankName"), GaugeText).Text)
        assertLaidOutInside(lBig)

        lViews.showMultiView()
        Application.DoEvents()
        Dim lSmall As UCSmallTank = findControls(Of UCSmallTank)(lViews.mMultiTankView).First(Function(p) p.mTank IsNot Nothing AndAlso p.mTank.mGID = _Fixture.mTankGID)
        Dim lSmallGauge As GaugeControl = field(Of GaugeControl)(lSmall, "xGauge")
        Assert.Equal(12345.0, lSmallGauge.LinearScales("ScaleMain").Pointers("BarProduct").Value)
        assertLaidOutInside(lSmallGauge)
        lSingle.Close()
        lViews.mMultiTankView.Close()
    End Sub

    Private Shared Function findControls(Of T As Control)(pParent As Control) As List(Of T)
        Dim lList As New List(Of T)
        For Each lChild As Control In pParent.Controls
            If TypeOf lChild Is T Then lList.Add(CType(lChild, T))
            lList.AddRange(findControls(Of T)(lChild))
        Next
        Return lList
    End Function
End Class

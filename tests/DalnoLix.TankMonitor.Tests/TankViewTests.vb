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

    ''' <summary>A field of an object (the designer's fields are Friend to the module; a WithEvents field is stored as _name).</summary>
    Private Shared Function field(Of T)(pObject As Object, pName As String) As T
        Dim lType As Type = pObject.GetType
        Do While lType IsNot Nothing
            Dim lField As FieldInfo = If(lType.GetField(pName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly),
                                         lType.GetField("_" & pName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly))
            If lField IsNot Nothing Then Return CType(lField.GetValue(pObject), T)
            lType = lType.BaseType
        Loop
        Throw New MissingFieldException(pObject.GetType.Name, pName)
    End Function

    ''' <summary>
    ''' The tank's master gauge as the communication and gauge forms store it (a Modbus TCP channel to
    ''' this machine, where no gauge answers), joined by the module restart, when the tank has none yet.
    ''' </summary>
    Private Sub giveTheTankAGauge()
        If mTank.mMainGauge IsNot Nothing Then Return
        Dim lComm As New DalnoLix.Entity.Config_Communication(ExtendModuleEnum.tankMonitor)
        With lComm
            .mGID = Guid.NewGuid
            .fModule = ExtendModuleEnum.tankMonitor
            .fMediaType = DalnoLix.Entity.EMMediaType.ethernetPort
            .fProtocolType = DalnoLix.Entity.EnumProtocolType.TCP_Modbus
            .fName = "TCP-VIEW"
            .mRemark = String.Empty
            .mLastTime = Date.Now
            .autoChangeRowState()
            Assert.True(TankProtocolFactory.newProtocolExtend(lComm).isTrue)
            .getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend).fRemoteIP = "127.0.0.1"
            .getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend).fRemotePort = 9
            .submitExtend()
        End With
        Using lDA As New Config_CommunicationDA
            lDA.loadAllCommData(ExtendModuleEnum.tankMonitor)
            lDA.mCommunicationList.Add(lComm)
            lDA.saveData()
        End Using
        Dim lGauge As New DalnoLix.Entity.TM_Gauge_Config
        With lGauge
            .mRowState = DataRowState.Detached
            .fGID = Guid.NewGuid
            .fTankGID = _Fixture.mTankGID
            .fCommGID = lComm.mGID
            .fMeterAddress = 1
            .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计
            .fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.dtMaster
            .fState = DalnoLix.Contracts.Base.StatusEnum.PC_Actived
            .fGaugeName = "G-VIEW"
            .fLastTime = Date.Now
            .mRowState = DataRowState.Added
        End With
        Using lDA As New TM_Gauge_ConfigDA(False)
            lDA.submit(lGauge, "")
        End Using
        Using lBoxes As New FormDriver(Of Form)(
            Sub(pForm, pCount)
                If pForm.GetType.Name.Contains("MessageBox") Then pForm.DialogResult = DialogResult.No
            End Sub)
            DalnoLix.MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(ExtendModuleEnum.tankMonitor, String.Empty)
        End Using
        Assert.NotNull(mTank.mMainGauge)
    End Sub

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
        giveTheTankAGauge()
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

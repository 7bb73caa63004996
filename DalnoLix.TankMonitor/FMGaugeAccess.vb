' Hosts a gauge-access view for one tank, with a tree limited to that tank's gauges. The tree
' decides what fills xControlContainer. A gauge selection runs tankTreeSelected, which clears the
' container. It then adds either a UCEnrafGaugeAccess bound to an Enraf gauge or a label naming
' the unsupported gauge type. clearControls stores the Enraf control's tab name in
' _SelectedTabName before disposing it, so the next Enraf panel opens on the same tab. Load sets
' the tank and builds the tree before setting mLoaded, and checkControl does nothing until mLoaded
' is True.
Imports DalnoLix.Entity
Imports Lorvinix.OpcClient
Imports DalnoLix.Base

Public Class FMGaugeAccess
    Implements DalnoLix.Entity.ITankFormPartContainer

    ''' <summary>
    ''' Fixed key passed as the first argument to xTankTree.init in showTree.
    ''' </summary>
    Private _MyClassGID As New Guid("{97AA9E40-2151-47D6-A953-6DF3B8A9D7AF}")
    ''' <summary>
    ''' Guid.Empty means no tank was set through mTankGID before Load; Load then takes the tank open
    ''' in the main tank view.
    ''' </summary>
    Private _CurrentTankGID As Guid = Guid.Empty
    ''' <summary>
    ''' Last gauge selected in the tree; while it is Guid.Empty, showTree selects the tank's first
    ''' gauge.
    ''' </summary>
    Private _CurrentGaugeGID As Guid = Guid.Empty
    Friend WithEvents xNotSupport As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Tab name taken from the outgoing UCEnrafGaugeAccess in clearControls and applied to the next
    ''' one; Nothing until a first Enraf panel has been cleared.
    ''' </summary>
    Private _SelectedTabName As String

    Public Property mTankGID As Guid Implements DalnoLix.Entity.ITankFormPartContainer.mTankGID
        Get
            Return _CurrentTankGID
        End Get
        Set(value As Guid)
            _CurrentTankGID = value
        End Set
    End Property

    '对看源码程序员的告白========================================
    '
    '   接口实现，没办法写注释，请直接看代码吧=_=
    '
    Private Sub FMTankParameter_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub
    Private Sub FMGaugeAccess_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Detaches the handler added in showTree, then disposes whatever panel or label the
        ' container still holds.
        If xTankTree IsNot Nothing Then
            RemoveHandler xTankTree.eSelected, AddressOf tankTreeSelected
        End If
        clearControls()
    End Sub
    Private Sub FMTankParameter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If _CurrentTankGID = Guid.Empty Then
            _CurrentTankGID = MyHub.mModuleMain.mTankView.mCurrentTank.mGID
        End If
        Me.showTree()
        '---> 初始化控件
        Me.checkControl(sender, False)

        mLoaded = True
    End Sub

    Private Sub showTree()
        ' The handler is attached after run and before raiseClickEvent, so a selection raised by
        ' that call reaches tankTreeSelected.
        Me.xTankTree.init(_MyClassGID, _CurrentTankGID, DalnoLix.Entity.EMObjectType.Gauge, DalnoLix.Entity.EMObjectType.otNone)
        Me.xTankTree.run()
        AddHandler Me.xTankTree.eSelected, AddressOf Me.tankTreeSelected

        If _CurrentGaugeGID = Guid.Empty Then
            ' If the tank has no gauge the lookup gives Guid.Empty, nothing is selected and the
            ' container stays empty.
            _CurrentGaugeGID = MyHub.mModuleMain.mTankFarm.getFirstGaugeGIDByTankGID(_CurrentTankGID)
            If _CurrentGaugeGID <> Guid.Empty Then
                Call Me.xTankTree.raiseClickEvent(_CurrentGaugeGID)
            End If
        End If

    End Sub
    Private Sub tankTreeSelected(ByVal sender As Object, ByVal e As TankTreeEventArgs)
        Try
            ' Tree events for other object types are ignored and the current panel stays.
            If e.mObjectType = DalnoLix.Entity.EMObjectType.Gauge Then
                _CurrentGaugeGID = e.mObjectGID
                Dim mGauge As GaugeBase = MyHub.mModuleMain.mTankFarm.getGauge(_CurrentGaugeGID)
                If TypeOf mGauge Is GaugeEnraf Then
                    '可以多种仪表兼容
                    Me.clearControls()
                    Dim xUc As New UCEnrafGaugeAccess()
                    xUc.setGauge(mGauge)
                    xUc.loadData()
                    xUc.selectTabPage(_SelectedTabName)
                    xUc.Dock = DockStyle.Fill
                    Me.xControlContainer.Controls.Add(xUc)
                Else
                    '目前不兼容Enraf外的仪表
                    '此处只显示信息，任何仪表支持请派生修改
                    Me.clearControls()
                    showNotSupportInfo(mGauge)
                End If
            End If
        Catch ex As Exception
            ' Errors from the lookup or panel building are logged against this form, not raised
            ' back to the tree.
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the label in code on each call; hideNotSupportInfo disposes it, so each call adds a
    ''' fresh control.
    ''' </summary>
    Private Sub showNotSupportInfo(pGauge As GaugeBase)
        Me.xNotSupport = New DevComponents.DotNetBar.LabelX
        xNotSupport.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        xNotSupport.Dock = System.Windows.Forms.DockStyle.Fill
        xNotSupport.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        xNotSupport.ForeColor = System.Drawing.Color.Black
        xNotSupport.Location = New System.Drawing.Point(0, 0)
        xNotSupport.Name = "xNotSupport"
        xNotSupport.Size = New System.Drawing.Size(527, 565)
        xNotSupport.TabIndex = 0
        xNotSupport.Text = "不支持的仪表种类:" & DalnoLix.Entity.EnumProvider.getValueDescription(pGauge.mConfig.fGaugeType)
        xNotSupport.TextAlignment = System.Drawing.StringAlignment.Center
        Me.xControlContainer.Controls.Add(xNotSupport)
        xNotSupport.Visible = True
    End Sub
    Private Sub hideNotSupportInfo()
        ' Resetting the field to Nothing makes a later call do nothing until a new label is shown.
        If xNotSupport IsNot Nothing Then
            xNotSupport.Visible = False
            xNotSupport.Dispose()
            xNotSupport = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns at once before Load finishes; with pIsChange True it only calls checkReady, which
    ''' here always returns True.
    ''' </summary>
    Public Sub checkControl(sender As Object, pIsChange As Boolean) Implements DalnoLix.Entity.ITankFormPartContainer.checkControl
        '只检查不保存
        If mLoaded = False Then Exit Sub
        If pIsChange Then
            '对于update操作,检查控件内容与DataRowView,若不一致,提交至DataRowView,底层数据层触发状态更改
            Me.checkReady(False)
        End If
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements DalnoLix.Entity.ITankFormPartContainer.checkReady
        Return True
    End Function

    Public Property mLoaded As Boolean Implements DalnoLix.Entity.ITankFormPartContainer.mLoaded

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements DalnoLix.Entity.ITankFormPartContainer.saveData
        '不支持对内容的保存
    End Sub
    Private Sub controlChanged(sender As Object, e As EventArgs)
        Me.checkControl(sender, True)
    End Sub

    Private Sub clearControls()
        hideNotSupportInfo()
        If Me.xControlContainer.Controls.Count > 0 Then
            For Each xCtl As IDisposable In Me.xControlContainer.Controls
                ' Captures the current tab before the control is disposed, for the next
                ' tankTreeSelected.
                If TypeOf xCtl Is UCEnrafGaugeAccess Then
                    _SelectedTabName = DirectCast(xCtl, UCEnrafGaugeAccess).getTabPageName
                End If
                xCtl.Dispose()
            Next
            Me.xControlContainer.Controls.Clear()
        End If
    End Sub

    Public Sub loadData() Implements DalnoLix.Entity.ITankFormPartContainer.loadData
        '目前不支持外部调用
    End Sub

End Class

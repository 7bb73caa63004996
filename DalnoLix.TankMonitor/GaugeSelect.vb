' A user control that lets the user pick a gauge by narrowing from tank group to tank to gauge
' across three lists, all filled through one TMLoadProxy. On load, loadData fills the groups, then
' the tanks for the selected group, then the gauges only if that list is still empty, and finally
' sets mLoaded. Selection changes cascade downward: a new group reloads tanks and a new tank
' reloads gauges. Each list raises changed only once mLoaded is true, so filling the lists during
' load stays silent. The properties read or set the current selection by GID, tank name or meter
' address.
Imports System.ComponentModel
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200


Public Class GaugeSelect


    Public Event changed As EventHandler

    Public Sub checkControl(sender As Object, pIsChange As Boolean)

    End Sub

    ''' <summary>
    ''' The Try body only assigns True, so the result is True; pThrowException decides whether a
    ''' caught failure would be rethrown or turned into False.
    ''' </summary>
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean

        Try

            checkReady = True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            End If
            Return False
        End Try
    End Function

    Private _LoadProxy As New TMLoadProxy
    Public Sub loadData()
        loadTankGroup()
        loadTank()
        ' Filling the tanks may already have filled the gauge list through
        ' xCmbTank_SelectedIndexChanged, which reloads gauges even before mLoaded is set;
        ' loadGauge2 runs only when that left the list empty.
        If Me.xGaugeList.Items.Count <= 0 Then
            _LoadProxy.loadGauge2(Me.xGaugeList)
        End If
        ' Set only after every list is filled, so the selection events fired while loading do not
        ' raise changed.
        mLoaded = True
        checkControl(Me, False)
    End Sub

    Private Sub loadTankGroup()
        _LoadProxy.loadTankGroup(Me.xCmbTankGroup, True)
    End Sub

 
    Private Sub loadTank()
        ' Index 0 is the all-groups entry and loads every tank by passing Guid.Empty. A negative
        ' index means nothing is selected, and the tank list is left as it was.
        If Me.xCmbTankGroup.SelectedIndex = 0 Then
            '全部
            _LoadProxy.loadTankByGroup(Guid.Empty, Me.xCmbTank)
        ElseIf Me.xCmbTankGroup.SelectedIndex > 0 Then
            '某一个
            _LoadProxy.loadTankByGroup(Me.mTankGroupGID, Me.xCmbTank)
        End If
        
    End Sub

    Private Sub xCmbTankGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xCmbTankGroup.SelectedIndexChanged
        If mLoaded Then
            loadTank()
            RaiseEvent changed(sender, e)
        End If
    End Sub


    Public Property mTankGroupGID As Guid
        Get
            If Me.xCmbTankGroup.SelectedItem Is Nothing Then
                Return Guid.Empty
            End If
            ' This matches loadTank: the all entry at index 0 maps to Guid.Empty. For example,
            ' index 0 gives Empty, while index 2 gives that item's mValue.
            If Me.xCmbTankGroup.SelectedIndex = 0 Then
                Return Guid.Empty
            End If
            Return CType(Me.xCmbTankGroup.SelectedItem, Lorvinix.ShareModule.ValueObject(Of Guid)).mValue
        End Get
        Set(value As Guid)
            For Each lTankG As Lorvinix.ShareModule.ValueObject In Me.xCmbTank.Items
                Dim gid As Guid = CType(lTankG.theValue, Guid)
                If gid = value Then
                    Me.xCmbTank.SelectedItem = lTankG
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' 查询的罐名
    ''' </summary>
    <Browsable(False)> _
    Public Property mTankName As String
        Get

            If Me.xCmbTank.SelectedItem Is Nothing Then
                Return String.Empty
            End If
            Return CType(Me.xCmbTank.SelectedItem, Entity.Config_Tank).fTankName
        End Get
        Set(value As String)
            ' The setter looks up the tank by fTankName in the bound list. If no tank matches,
            ' Find returns Nothing and the selection is cleared.
            If Me.xCmbTank.DataSource IsNot Nothing Then

                Dim pTanks As List(Of DalnoLix.Entity.Config_Tank) = CType(Me.xCmbTank.DataSource, List(Of DalnoLix.Entity.Config_Tank))
                Me.xCmbTank.SelectedItem = pTanks.Find(Function(p As Entity.Config_Tank) p.fTankName = value)

            Else
                Me.xCmbTank.SelectedItem = Nothing
            End If


        End Set
    End Property

    ''' <summary>
    ''' 查询的仪表地址
    ''' </summary>
    <Browsable(False)> _
    Public Property mGaugeAddress As Integer
        Get

            If Me.xGaugeList.SelectedItem Is Nothing Then
                ' In an Integer property, Nothing becomes 0, so having no selection reads the same
                ' as meter address 0.
                Return Nothing
            End If
            Return CType(Me.xGaugeList.SelectedItem, Entity.TM_Gauge_Config).fMeterAddress

        End Get
        Set(value As Integer)
            If Me.xGaugeList.DataSource IsNot Nothing Then
                Dim pGauges As List(Of TM_Gauge_Config) = CType(Me.xGaugeList.DataSource, List(Of Entity.TM_Gauge_Config))
                ' This is the same lookup as the tank name setter. An address with no matching
                ' gauge clears the selection.
                Me.xGaugeList.SelectedItem = pGauges.Find(Function(p As Entity.TM_Gauge_Config) p.fMeterAddress = value)
            Else
                Me.xGaugeList.SelectedItem = Nothing
            End If


        End Set
    End Property

    Public ReadOnly Property mGaugConfig As Entity.TM_Gauge_Config
        Get

            If Me.xGaugeList.SelectedItem Is Nothing Then
                Return Nothing
            End If
            Return CType(Me.xGaugeList.SelectedItem, Entity.TM_Gauge_Config)
        End Get
    End Property

    Public ReadOnly Property mGaugeGID As Guid
        Get
            If Me.xGaugeList.SelectedItem Is Nothing Then
                Return Guid.Empty
            End If
            Return CType(Me.xGaugeList.SelectedItem, Entity.TM_Gauge_Config).fGID
        End Get
    End Property

    Private _Loaded As Boolean = False
    Public Property mLoaded As Boolean
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean)

    End Sub

    Private Sub xCmbTank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xCmbTank.SelectedIndexChanged
        ' When the selection is cleared, the method returns early and the gauge list keeps its
        ' previous contents.
        If Me.xCmbTank.SelectedItem Is Nothing Then Return
        Dim pTank As DalnoLix.Entity.Config_Tank = CType(xCmbTank.SelectedItem, DalnoLix.Entity.Config_Tank)
        ' The gauge reload is not gated by mLoaded, so during loading it still fills the gauges
        ' for the first selected tank.
        _LoadProxy.loadGaugeByTank(pTank.fGID, Me.xGaugeList)

        If mLoaded Then
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xGaugeList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xGaugeList.SelectedIndexChanged
        If mLoaded Then
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub GaugeSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In the designer, the lists get placeholder items and loading is skipped, so the proxy is
        ' never called at design time.
        If Me.DesignMode Then
            Me.xCmbTankGroup.Items.Add("设计")
            Me.xCmbTank.Items.Add("设计")
            Me.xGaugeList.Items.Add("0")
            Return
        End If
        loadData()

    End Sub
End Class

' Presents a modal picker that lists tanks, or tanks with their gauges, from the configuration
' tables so the user can choose a target other than the object passed in through mObjectGID.
' Loading the form calls run, which reads every tank and gauge configuration, rebuilds the tree
' and leaves out the source object. Clicking OK stores the selected node's DataKey for the caller
' to read back through mObjectGID. The caller must set mObjectType and mObjectGID before showing
' the dialog, because run reads both during Load.
Imports DevComponents.AdvTree
Imports Lorvinix.DBProxy

Public Class DlgObjectSelect
    Implements DalnoLix.Entity.IRunControl

    ''' <summary>
    ''' Chooses the mode: Tank lists selectable tanks only, while any other value lists tanks as
    ''' disabled parents with their gauges beneath them, and those gauges are selectable only for
    ''' Gauge.
    ''' </summary>
    Public Property mObjectType As Entity.EMObjectType
    ''' <summary>
    ''' Assigning stores the source object to exclude in _OldObjectGID, while reading returns
    ''' _NewObjectGID, which stays Guid.Empty unless OK was clicked with a node selected.
    ''' </summary>
    Public Property mObjectGID As Guid  '需要 Add的数据对象
        Set(ByVal value As System.Guid)
            _OldObjectGID = value
        End Set ' 不让读，没用
        Get
            Return _NewObjectGID
        End Get
    End Property

    Dim _NewObjectGID As Guid = Guid.Empty
    Dim _OldObjectGID As Guid = Guid.Empty

    Public Sub run() Implements Entity.IRunControl.run
        '1. 读取配置数据
        bindEvent()
        Dim lAllTanks As DBArmor.DBList(Of Entity.Config_Tank)
        Dim lAllGauge As DBArmor.DBList(Of Entity.TM_Gauge_Config)
        Using DBAccess As New Config_TankDBAccess
            lAllTanks = DBAccess.mFunctions.getAllDBList("")
        End Using
        Using DBA As New TM_Gauge_ConfigDA(False)
            lAllGauge = DBA.mFunctions.getAllDBList("")
        End Using
        ' If lAllTanks is Nothing, the null-conditional Count yields Nothing, the comparison below
        ' is not True, and the cleared tree stays empty.
        Me.xAdvTree.Nodes.Clear()

        '3.生成列表
        If lAllTanks?.Count > 0 Then
            For Each lTankConfig As Entity.Config_Tank In lAllTanks
                Dim lcUsrGID As Guid = lTankConfig.fGID

                ' In Tank mode the source tank is skipped so it cannot be picked as its own
                ' target.
                If mObjectType = Entity.EMObjectType.Tank AndAlso lcUsrGID = _OldObjectGID Then
                    Continue For
                End If

                Dim lNType As New Node(lTankConfig.fTankName)
                lNType.DataKey = lcUsrGID
                If mObjectType = Entity.EMObjectType.Tank Then
                    lNType.Style = Me.xElementStyleGauge
                    lNType.Selectable = True
                Else
                    lNType.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle
                    lNType.Selectable = False
                    '添加罐子下的液位计
                    Dim lNodes As New List(Of Node)
                    '_OldObjectGID  找不到
                    If lAllGauge.Find(Function(p) p.fGID = _OldObjectGID) Is Nothing Then
                        ' Reached for each tank outside Tank mode: if the source GID matches no
                        ' gauge configuration, the dialog sets Cancel and returns before the
                        ' current tank is added.
                        MsgBox("当前对像的配置信息已丢失，无法完成复制",, MyHub.mBase.appTitle)
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Exit Sub
                    End If


                    ' Example: in Gauge mode with source g1 on tank A, which holds g1 and g2, A is
                    ' shown disabled with only g2 beneath it, and a tank with no gauges is shown
                    ' with no children.
                    Dim lData As List(Of Entity.TM_Gauge_Config) = lAllGauge.Where(Function(p) p.fTankGID = lcUsrGID).ToList
                    If lData IsNot Nothing AndAlso lData.Count > 0 Then
                        lNodes = New List(Of Node)
                        For Each lGaugeData As Entity.TM_Gauge_Config In lData
                            If mObjectType = Entity.EMObjectType.Gauge AndAlso lGaugeData.fGID = _OldObjectGID Then
                                Continue For
                            End If

                            Dim lNChild As Node = New Node(lGaugeData.fGaugeName)
                            lNChild.DataKey = lGaugeData.fGID
                            If mObjectType = Entity.EMObjectType.Gauge Then
                                lNChild.Style = Me.xElementStyleGauge
                                lNChild.Selectable = True
                            Else
                                lNChild.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle
                                lNChild.Selectable = False
                            End If
                            lNodes.Add(lNChild)
                        Next
                    End If

                    lNType.Nodes.AddRange(lNodes.ToArray)
                    lNType.Expand()
                End If
                Me.xAdvTree.Nodes.Add(lNType)
            Next
        End If

    End Sub
    <System.ComponentModel.Browsable(False)>
    Public Property mLoaded As Boolean Implements Entity.IRunControl.mLoaded

    Public Sub bindEvent() Implements Entity.IRunControl.bindEvent

    End Sub

    Public Sub breakEvent() Implements Entity.IRunControl.breakEvent
    End Sub

    Public Sub disposeMe() Implements Entity.IRunControl.disposeMe
        breakEvent()
        Me.mHalt = True
    End Sub

    Public Property mHalt As Boolean Implements Entity.IRunControl.mHalt

    Private Sub xAdvTree_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xAdvTree.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' OK is enabled only when the selected node's depth fits the mode: level 1, a gauge under its
    ''' tank, for Gauge, or level 0, a root tank, for Tank.
    ''' </summary>
    Private Sub checkControl()
        xOK.Enabled = False
        If Me.xAdvTree.SelectedNode IsNot Nothing Then
            Dim lSelectNode = Me.xAdvTree.SelectedNode
            If mObjectType = Entity.EMObjectType.Gauge AndAlso lSelectNode.Level = 1 Then
                xOK.Enabled = True
            ElseIf mObjectType = Entity.EMObjectType.Tank AndAlso lSelectNode.Level = 0 Then
                xOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        If xAdvTree.SelectedNode Is Nothing Then
            MsgBox("请选择一个对像",, MyHub.mBase.appTitle)
            Exit Sub
        End If

        Dim lSelectNode As Node = xAdvTree.SelectedNode
        ' DataKey holds the Guid set while building the tree, and setting DialogResult closes the
        ' modal dialog.
        _NewObjectGID = CType(lSelectNode.DataKey, Guid)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DlgObjectSelect_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    Private Sub DlgObjectSelect_Load(sender As Object, e As EventArgs) Handles Me.Load
        run()
    End Sub
End Class

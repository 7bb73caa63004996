' Lets the user pick a different tank or gauge to stand in for a given one, and optionally choose
' an index. The caller must call setObjectInfo before showing the dialog, because the Load handler
' calls run, and run reads that state to fill the tree. The tree holds tanks at level 0 and their
' gauges at level 1. Only nodes at the level that matches the mode can be selected, and
' checkControl enables OK only for such a node. After OK, the choice is read from mObjectGID and
' mNewIndex.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports DalnoLix.Contracts.Base
Imports DalnoLix.TankMonitor


Public Class DlgSelectNewTank
    ''' <summary>
    ''' Holds the index to show at start. It stays 0 when no index was requested, and Load only
    ''' copies it into xIndex when it is above zero.
    ''' </summary>
    Private mOldIndex As Integer
    Property mNewIndex As Integer
#Region "入参"
    Private Property mObjectType As EMObjectType '1,tank,2,gauge
    ''' <summary>
    ''' Must be called before the dialog loads. pNeedIndex shows or hides the index label and input,
    ''' and pOldIndex is stored only when the index is needed.
    ''' </summary>
    Public Sub setObjectInfo(pObjectGID As Guid, pObjectType As EMObjectType, Optional pNeedIndex As Boolean = False, Optional pOldIndex As Integer = 0)
        _OldObjectGID = pObjectGID
        mObjectType = pObjectType
        If pNeedIndex Then
            xLabIndex.Visible = True
            xIndex.Visible = True
            mOldIndex = pOldIndex
        Else
            xLabIndex.Visible = False
            xIndex.Visible = False
        End If
    End Sub
#End Region
#Region "出参"
    Private _NewObjectGID As Guid = Guid.Empty
    ''' <summary>
    ''' Holds the DataKey of the node that was selected the last time OK was pressed with a
    ''' selection, even if validation then rejected it. Read it only when the dialog returns OK.
    ''' </summary>
    ReadOnly Property mObjectGID As Guid
        Get
            Return _NewObjectGID
        End Get
    End Property
#End Region
    Private _OldObjectGID As Guid = Guid.Empty
#Region "接口"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK.Click
        ' Read from xIndex before any check, so it changes even when the selection is then
        ' rejected.
        mNewIndex = Convert.ToInt32(xIndex.Value)
        If xAdvTree.SelectedNode Is Nothing Then
            MsgBox(My.Resources.rNeedSelectTarget, , mBase.appTitle)
            Return
        Else
            _NewObjectGID = xAdvTree.SelectedNode.DataKey
            ' Applies the same level rule as checkControl: level 0 is a tank and level 1 is a
            ' gauge.
            If mObjectType = EMObjectType.tank AndAlso xAdvTree.SelectedNode.Level <> 0 Then
                MsgBox(My.Resources.rNeedSelectTank, , mBase.appTitle)
                Return
            ElseIf mObjectType = EMObjectType.gauge AndAlso xAdvTree.SelectedNode.Level <> 1 Then
                MsgBox(My.Resources.rNeedSelectGauge, , mBase.appTitle)
                Return
            Else
                ' Rejects picking the original object again. This is a second guard, since run
                ' already leaves that object out of the tree.
                If _NewObjectGID = _OldObjectGID Then
                    MsgBox(My.Resources.rNeedSelectAnotherTank, , mBase.appTitle)
                    Return
                End If
            End If
        End If

        ' Setting DialogResult closes the modal dialog and returns OK to the caller of ShowDialog.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

    ''' <summary>
    ''' However the dialog closes, disposeMe runs and sets mHalt.
    ''' </summary>
    Private Sub DlgSelectNewTank_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub
    Private Sub DlgSelectNewTank_Load(sender As Object, e As EventArgs) Handles Me.Load
        run()
        If mOldIndex > 0 Then
            xIndex.Value = mOldIndex
        End If
        ' mLoaded is set only after run has filled the tree and the index has been restored.
        mLoaded = True
        checkControl(True)
    End Sub
    Public Property mLoaded As Boolean Implements ILoadable.mLoaded
    ''' <summary>
    ''' OK stays disabled unless the selected node is at level 1 in gauge mode or at level 0 in tank
    ''' mode.
    ''' </summary>
    Private Sub checkControl(pInit As Boolean)
        xOK.Enabled = False
        If Not xAdvTree.SelectedNode Is Nothing Then
            Dim pNode As DevComponents.AdvTree.Node = xAdvTree.SelectedNode
            If mObjectType = EMObjectType.gauge Then
                If pNode.Level = 1 Then
                    xOK.Enabled = True
                End If
            ElseIf mObjectType = EMObjectType.tank Then
                If pNode.Level = 0 Then
                    xOK.Enabled = True
                End If
            End If
        End If
    End Sub

#Region "IRunControl"
    Public Sub bindEvent() Implements IRunControl.bindEvent

    End Sub

    Public Sub breakEvent() Implements IRunControl.breakEvent

    End Sub

    Public Sub disposeMe() Implements IRunControl.disposeMe
        Call breakEvent()
        mHalt = True
    End Sub

    Public Property mHalt As Boolean Implements IRunControl.mHalt

    ''' <summary>
    ''' Loads every tank and gauge, then rebuilds the tree from scratch. The rows come from two
    ''' separate data-access objects, and each is disposed as soon as its list has been read.
    ''' </summary>
    Public Sub run() Implements IRunControl.run
        bindEvent()
        Dim pTankList As DBList(Of Entity.Config_Tank)
        Using pTankDA As New Config_TankDBAccess()
            pTankList = pTankDA.mFunctions.getAllDBList("")
        End Using
        Dim pGaugeList As DBList(Of TM_Gauge_Config)
        Using pGaugeDA As New TM_Gauge_ConfigDA(False)
            pGaugeList = pGaugeDA.mFunctions.getAllDBList("")
        End Using

        xAdvTree.Nodes.Clear()
        If Not pTankList Is Nothing AndAlso pTankList.Count > 0 Then
            For Each pTank As Entity.Config_Tank In pTankList
                Dim pTankGID As Guid = pTank.fGID
                ' In tank mode the original tank is left out, so it cannot be offered as its own
                ' replacement.
                If mObjectType = EMObjectType.tank AndAlso pTankGID = _OldObjectGID Then
                    Continue For
                End If
                Dim pTankNode As New DevComponents.AdvTree.Node(pTank.fTankName)
                pTankNode.DataKey = pTankGID
                pTankNode.Image = My.Resources.rTank_24
                If mObjectType = EMObjectType.tank Then
                    pTankNode.Style = xElementStyleTank
                    pTankNode.Selectable = True
                Else
                    pTankNode.Style = xElementStyleGauge
                    pTankNode.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle()
                    pTankNode.Selectable = False
                    '寻找所有子计量表
                    Dim pChildGaugeNodeList As New List(Of DevComponents.AdvTree.Node)
                    Dim pAllMatchedTankGauges As List(Of TM_Gauge_Config)
                    ' Looks up the original gauge to learn its gauge type. Each tank then lists
                    ' only gauges of that type. For example, if the original gauge is type 2, tank
                    ' B shows only its type-2 gauges.
                    Dim pOldGauge As TM_Gauge_Config = pGaugeList. _
                        Find(Function(p As TM_Gauge_Config) p.fGID = _OldObjectGID)
                    ' If the original gauge is missing from the configuration, the dialog shows a
                    ' message, cancels and stops building the tree. This check runs on the first
                    ' tank reached, so it only triggers when at least one tank exists.
                    If pOldGauge Is Nothing Then
                        MsgBox(String.Format("{0},{1}.", My.Resources.rCurrentObjectConfigLost, My.Resources.rUnableReplication),
                               vbOKOnly, mBase.appTitle)
                        DialogResult = Windows.Forms.DialogResult.Cancel
                        Return
                    Else
                        pAllMatchedTankGauges = pGaugeList.Where(Function(p As TM_Gauge_Config) p.fTankGID = pTankGID AndAlso p.fGaugeType = pOldGauge.fGaugeType).ToList
                    End If
                    If Not pAllMatchedTankGauges Is Nothing AndAlso pAllMatchedTankGauges.Count > 0 Then
                        pChildGaugeNodeList = New List(Of DevComponents.AdvTree.Node)
                        For Each pGaugeConfig As TM_Gauge_Config In pAllMatchedTankGauges
                            ' Leaves the original gauge out of its tank's list of choices.
                            If mObjectType = EMObjectType.gauge AndAlso pGaugeConfig.fGID = _OldObjectGID Then
                                Continue For
                            End If
                            Dim pGaugeNode As New DevComponents.AdvTree.Node(pGaugeConfig.fGaugeName)
                            pGaugeNode.DataKey = pGaugeConfig.fGID
                            pGaugeNode.Image = My.Resources.rMeter_16
                            If mObjectType = EMObjectType.gauge Then
                                pGaugeNode.Style = xElementStyleGauge
                                pGaugeNode.Selectable = True
                            Else
                                pGaugeNode.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle()
                                pGaugeNode.Selectable = False
                            End If
                            pChildGaugeNodeList.Add(pGaugeNode)
                        Next
                    End If
                    pTankNode.Nodes.AddRange(pChildGaugeNodeList.ToArray)
                    ' Expands each tank so its gauges are visible without a click.
                    pTankNode.Expand()
                End If
                xAdvTree.Nodes.Add(pTankNode)
            Next
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Re-checks whether OK may be enabled whenever the selection changes.
    ''' </summary>
    Private Sub xAdvTree_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xAdvTree.SelectedIndexChanged
        checkControl(False)
    End Sub

    Private Sub xIndex_ValueChanged(sender As Object, e As EventArgs) Handles xIndex.ValueChanged
        checkControl(False)
    End Sub
End Class

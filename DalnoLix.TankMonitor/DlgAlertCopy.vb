''' <summary>
''' 报警拷贝: copies alarm definitions of one tank (mSourceTank, out of mAllTankAlert) to another
''' tank. The operator ticks the alarms and picks the target tank; on OK mSelectedAlert holds the new
''' definitions (new GID, the target tank as object) for the caller to insert, mTargetTank the tank.
''' </summary>
Public Class DlgAlertCopy
    Inherits Form

    Public Property mAllTankAlert As List(Of Base_Alarm)
    Public Property mSourceTank As Guid
    Public Property mTargetTank As Guid
    Public Property mSelectedAlert As List(Of Base_Alarm)

    Private ReadOnly _Alerts As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Private ReadOnly _Target As New ComboBox With {.Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDownList}
    ''' <summary>
    ''' _SourceAlerts is filled in the same order as the _Alerts items, so a checked index in the
    ''' list box picks the matching definition in xOK_Click.
    ''' </summary>
    Private ReadOnly _SourceAlerts As New List(Of Base_Alarm)

    Public Sub New()
        Me.Text = "报警拷贝"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Size = New Size(420, 420)
        Dim lButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
        Dim lCancel As New Button With {.Text = "取消", .DialogResult = DialogResult.Cancel}
        Dim lOK As New Button With {.Text = "确定"}
        AddHandler lOK.Click, AddressOf xOK_Click
        lButtons.Controls.AddRange(New Control() {lCancel, lOK})
        Me.Controls.Add(_Alerts)
        Me.Controls.Add(New Label With {.Text = "拷贝到罐:", .Dock = DockStyle.Top, .AutoSize = True})
        Me.Controls.Add(_Target)
        Me.Controls.Add(lButtons)
        Me.AcceptButton = lOK
        Me.CancelButton = lCancel
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        _SourceAlerts.Clear()
        ' Only definitions whose fObjGID equals mSourceTank are listed, each pre-ticked; if
        ' mAllTankAlert is Nothing the list stays empty and OK yields an empty mSelectedAlert.
        If mAllTankAlert IsNot Nothing Then _SourceAlerts.AddRange(mAllTankAlert.Where(Function(p) p.fObjGID = mSourceTank))
        For Each lAlert In _SourceAlerts
            _Alerts.Items.Add(String.Format("{0} {1} {2}", lAlert.fAlertEntity, lAlert.fAlertType, lAlert.fAlertValue), True)
        Next
        For Each lTank In MyHub.mModuleMain.mTankFarm.getTankList()
            ' The source tank is left out of the targets; with only one tank there is no target,
            ' and OK shows a message instead of closing.
            If lTank.mGID <> mSourceTank Then _Target.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Guid)(lTank.mTankName, lTank.mGID))
        Next
        If _Target.Items.Count > 0 Then _Target.SelectedIndex = 0
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs)
        Dim lTarget = TryCast(_Target.SelectedItem, Lorvinix.ShareModule.ValueObject(Of Guid))
        If lTarget Is Nothing Then
            MsgBox("请选择目标罐。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        mTargetTank = lTarget.mValue
        mSelectedAlert = New List(Of Base_Alarm)
        ' Each ticked definition is copied into a new Base_Alarm with copyTo, then given a fresh
        ' fGID and the target tank's GID, so no copy reuses a source key.
        For Each lIndex As Integer In _Alerts.CheckedIndices
            Dim lNew As New Base_Alarm
            _SourceAlerts(lIndex).copyTo(lNew, GetType(Base_Alarm), True)
            lNew.fGID = Guid.NewGuid
            lNew.fObjGID = mTargetTank
            mSelectedAlert.Add(lNew)
        Next
        ' The OK button has no DialogResult of its own, so the dialog closes only here, after
        ' mTargetTank and mSelectedAlert are filled.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

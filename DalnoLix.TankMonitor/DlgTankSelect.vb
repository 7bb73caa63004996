''' <summary>
''' 选择罐: the operator picks one tank of the tank farm; on OK mTankName is its name.
''' </summary>
Public Class DlgTankSelect
    Inherits Form

    Public Property mTankName As String

    Private ReadOnly _Tanks As New ListBox With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.Text = "选择罐"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Size = New Size(300, 400)
        Dim lButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
        Dim lCancel As New Button With {.Text = "取消", .DialogResult = DialogResult.Cancel}
        Dim lOK As New Button With {.Text = "确定", .DialogResult = DialogResult.OK}
        lButtons.Controls.AddRange(New Control() {lCancel, lOK})
        Me.Controls.Add(_Tanks)
        Me.Controls.Add(lButtons)
        Me.AcceptButton = lOK
        Me.CancelButton = lCancel
        ' Double-click closes with OK only when an item is selected, and the name is then read in
        ' OnFormClosing as for the OK button.
        AddHandler _Tanks.DoubleClick, Sub(sender, e) If _Tanks.SelectedItem IsNot Nothing Then Me.DialogResult = DialogResult.OK
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        For Each lTank In MyHub.mModuleMain.mTankFarm.getTankList()
            _Tanks.Items.Add(lTank.mTankName)
        Next
        ' The first tank is preselected, so OK without a click returns it; with no tanks,
        ' Convert.ToString of Nothing leaves mTankName empty.
        If _Tanks.Items.Count > 0 Then _Tanks.SelectedIndex = 0
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' On Cancel, mTankName keeps its earlier value.
        If Me.DialogResult = DialogResult.OK Then mTankName = Convert.ToString(_Tanks.SelectedItem)
        MyBase.OnFormClosing(e)
    End Sub
End Class

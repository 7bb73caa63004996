' A user control that edits one tank's three offsets and its display name for a tank form. Setting
' mTankGID looks the tank up in the tank farm; loadData copies that tank's config into the inputs
' and sets visibility by a purview check on the control's Tag; saveData writes the inputs back
' inside a beginEdit/endEdit pair. Any edit to an input raises changed, except in design mode.
Imports DalnoLix.Entity

Public Class UCOtherFilterOption
    Implements DalnoLix.ITankFormPart
    Public Event changed As EventHandler Implements DalnoLix.ITankFormPart.changed

#Region "油罐属性"
    Private _TankGID As Guid
    Property mTankGID As Guid Implements DalnoLix.ITankFormPart.mTankGID
        Get
            Return _TankGID
        End Get
        Set(value As Guid)
            _TankGID = value
            ' The lookup is skipped in the designer and for Guid.Empty, so in those cases _Tank
            ' keeps its earlier value.
            If Me.DesignMode = False AndAlso _TankGID <> Guid.Empty Then
                '搜索油罐
                searchTank()
            End If
        End Set
    End Property
    Dim WithEvents _Tank As TankBase
    Private Sub searchTank()
        _Tank = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)        '搜索油罐

    End Sub
#End Region
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements DalnoLix.ITankFormPart.checkReady
        Return True
    End Function
    Public Sub loadData() Implements DalnoLix.ITankFormPart.loadData
        ' The tank is fetched again by mTankGID rather than taken from _Tank; if none is found,
        ' the inputs stay unchanged but the visibility check still runs.
        Dim tTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)
        If tTank IsNot Nothing Then
            Call DalnoLix.ShareModule.NumericUpDownHelper.setValue(xP1, tTank.mConfig.mP1Offset)
            Call DalnoLix.ShareModule.NumericUpDownHelper.setValue(xp2, tTank.mConfig.mP2Offset)
            Call DalnoLix.ShareModule.NumericUpDownHelper.setValue(xp3, tTank.mConfig.mP3Offset)
            Me.xTmpName.Text = tTank.mConfig.fTankShowName
        End If
        If MyHub.mBase.mUserManager.mRightManager.checkPurview(Convert.ToString(Me.Tag)) = True Then
            Me.Visible = True
        Else
            Me.Visible = False
        End If
    End Sub
    Public Property mLoaded As Boolean Implements DalnoLix.ITankFormPart.mLoaded
    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.ITankFormPart.saveData
        Dim xTank = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)
        If xTank IsNot Nothing Then
            xTank.mConfig.beginEdit()
            Try
                xTank.mConfig.mP1Offset = Me.xP1.Value
                ' Each offset write is followed by a change notification named after that offset;
                ' the display name gets none.
                xTank.raiseEventExtendPropertyChanged("mP1Offset")
                xTank.mConfig.mP2Offset = Me.xp2.Value
                xTank.raiseEventExtendPropertyChanged("mP2Offset")
                xTank.mConfig.mP3Offset = Me.xp3.Value
                xTank.raiseEventExtendPropertyChanged("mP3Offset")
                xTank.mConfig.fTankShowName = xTmpName.Text.Trim
            Finally
                xTank.mConfig.endEdit(True)
            End Try
        End If
    End Sub
    Private Sub xP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.DesignMode = False Then
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xp_ValueChanged(sender As Object, e As EventArgs) Handles xP1.ValueChanged, xp3.ValueChanged, xp2.ValueChanged, xTmpName.TextChanged
        If Me.DesignMode = False Then
            RaiseEvent changed(sender, e)
        End If
    End Sub
End Class
